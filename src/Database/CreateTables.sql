-- 品目マスタ
CREATE TABLE m_item (
    category NVARCHAR(100) NOT NULL,
    device NVARCHAR(100) NOT NULL,
    product NVARCHAR(100) NOT NULL,
    maker NVARCHAR(100) NOT NULL,
    section NVARCHAR(100) NULL,
    price INT NULL,
    storage NVARCHAR(100) NULL,
    location NVARCHAR(100) NULL,
    location_level NVARCHAR(100) NULL,
    status NVARCHAR(100) NULL,
    memo NVARCHAR(1000) NULL,
    PRIMARY KEY (category, device, product, maker)
);

-- 在庫
CREATE TABLE t_stock (
    tag_id NVARCHAR(100) NOT NULL PRIMARY KEY,
    category NVARCHAR(100) NULL,
    device NVARCHAR(100) NULL,
    product NVARCHAR(100) NULL,
    maker NVARCHAR(100) NULL,
    section NVARCHAR(100) NULL,
    serial NVARCHAR(100) NULL,
    price INT NULL,
    storage NVARCHAR(100) NULL,
    location NVARCHAR(100) NULL,
    location_level NVARCHAR(100) NULL,
    status NVARCHAR(100) NULL,
    memo NVARCHAR(1000) NULL,
    insert_date DATETIME NULL DEFAULT (GETDATE()),
    update_date DATETIME NULL,
    update_user NVARCHAR(100) NULL
);
