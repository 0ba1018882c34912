Module MELTENEXStock
    'CSVファイル 在庫台帳ファイル名
    Public ReadOnly Property CSV_FILE_STOCK_NAME As String
        Get
            Return "stock.csv"
        End Get
    End Property
    'フィルタによって取得可能な在庫データの行数最大
    Public ReadOnly FILTER_STOCK_MAXIMUM_COUNT As Integer = 10000

    ''' <summary>
    ''' Members number 0 to 9 in declaration order, so inserting or reordering a member renumbers every
    ''' member after it.
    ''' </summary>
    Public Enum STOCK_COLUMNS
        CATEGORY    'カテゴリ
        DEVICE      '機器名
        PRODUCT     '製品名
        MAKER       'メーカー名
        SECTION     '配備場所
        PRICE       '単価
        STORAGE     '保管場所
        LOCATION    '設置場所
        STATUS      'ステータス
        MEMO        'メモ
    End Enum

    '在庫の状態
    Public Enum STOCK_STATUS
        新品
        中古
        未修理
    End Enum

End Module
