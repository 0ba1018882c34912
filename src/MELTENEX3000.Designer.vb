<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MELTENEX3000
    Inherits EquipInvMgr.MELTENEX0000

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MELTENEX3000))
        Me.btnExport = New System.Windows.Forms.Button()
        Me.btnEdit = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.dgvStock = New System.Windows.Forms.DataGridView()
        Me.col_category = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_device = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_product = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_maker = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_section = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_serial = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_price = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_tag_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_storage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_location = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_location_level = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_status = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_memo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_insert_date = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_update_date = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlFilter = New System.Windows.Forms.Panel()
        Me.cmbLocationLevel = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbStatus = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbLocation = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbStorage = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblRowCount = New System.Windows.Forms.Label()
        Me.cmbMaker = New System.Windows.Forms.ComboBox()
        Me.cmbProduct = New System.Windows.Forms.ComboBox()
        Me.cmbDevice = New System.Windows.Forms.ComboBox()
        Me.cmbCategory = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnFilter = New System.Windows.Forms.Button()
        CType(Me.dgvStock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFilter.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnExport
        '
        Me.btnExport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnExport.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnExport.Location = New System.Drawing.Point(20, 566)
        Me.btnExport.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(300, 60)
        Me.btnExport.TabIndex = 10
        Me.btnExport.Text = "F1：在庫情報出力"
        Me.btnExport.UseVisualStyleBackColor = True
        '
        'btnEdit
        '
        Me.btnEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEdit.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnEdit.Location = New System.Drawing.Point(621, 566)
        Me.btnEdit.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(233, 60)
        Me.btnEdit.TabIndex = 11
        Me.btnEdit.Text = "F2：編集"
        Me.btnEdit.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnClose.Location = New System.Drawing.Point(865, 566)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(233, 60)
        Me.btnClose.TabIndex = 12
        Me.btnClose.Text = "F12：閉じる"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'dgvStock
        '
        Me.dgvStock.AllowUserToAddRows = False
        Me.dgvStock.AllowUserToDeleteRows = False
        Me.dgvStock.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.Padding = New System.Windows.Forms.Padding(8)
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvStock.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvStock.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvStock.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.col_category, Me.col_device, Me.col_product, Me.col_maker, Me.col_section, Me.col_serial, Me.col_price, Me.col_tag_id, Me.col_storage, Me.col_location, Me.col_location_level, Me.col_status, Me.col_memo, Me.col_insert_date, Me.col_update_date})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvStock.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvStock.Location = New System.Drawing.Point(20, 333)
        Me.dgvStock.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.dgvStock.MultiSelect = False
        Me.dgvStock.Name = "dgvStock"
        Me.dgvStock.ReadOnly = True
        Me.dgvStock.RowHeadersVisible = False
        Me.dgvStock.RowTemplate.Height = 30
        Me.dgvStock.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvStock.Size = New System.Drawing.Size(1078, 224)
        Me.dgvStock.TabIndex = 1
        Me.dgvStock.TabStop = False
        '
        'col_category
        '
        Me.col_category.DataPropertyName = "category"
        Me.col_category.HeaderText = "分類"
        Me.col_category.Name = "col_category"
        Me.col_category.ReadOnly = True
        Me.col_category.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col_category.Width = 150
        '
        'col_device
        '
        Me.col_device.DataPropertyName = "device"
        Me.col_device.HeaderText = "装置"
        Me.col_device.Name = "col_device"
        Me.col_device.ReadOnly = True
        Me.col_device.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col_device.Width = 200
        '
        'col_product
        '
        Me.col_product.DataPropertyName = "product"
        Me.col_product.HeaderText = "品名・型式"
        Me.col_product.Name = "col_product"
        Me.col_product.ReadOnly = True
        Me.col_product.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col_product.Width = 350
        '
        'col_maker
        '
        Me.col_maker.DataPropertyName = "maker"
        Me.col_maker.HeaderText = "メーカー"
        Me.col_maker.Name = "col_maker"
        Me.col_maker.ReadOnly = True
        Me.col_maker.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col_maker.Width = 150
        '
        'col_section
        '
        Me.col_section.DataPropertyName = "section"
        Me.col_section.HeaderText = "使用箇所"
        Me.col_section.Name = "col_section"
        Me.col_section.ReadOnly = True
        Me.col_section.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col_section.Width = 150
        '
        'col_serial
        '
        Me.col_serial.DataPropertyName = "serial"
        Me.col_serial.HeaderText = "シリアル"
        Me.col_serial.Name = "col_serial"
        Me.col_serial.ReadOnly = True
        Me.col_serial.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col_serial.Width = 200
        '
        'col_price
        '
        Me.col_price.DataPropertyName = "price"
        Me.col_price.HeaderText = "単価"
        Me.col_price.Name = "col_price"
        Me.col_price.ReadOnly = True
        Me.col_price.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'col_tag_id
        '
        Me.col_tag_id.DataPropertyName = "tag_id"
        Me.col_tag_id.HeaderText = "タグID"
        Me.col_tag_id.Name = "col_tag_id"
        Me.col_tag_id.ReadOnly = True
        Me.col_tag_id.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col_tag_id.Width = 200
        '
        'col_storage
        '
        Me.col_storage.DataPropertyName = "storage"
        Me.col_storage.HeaderText = "置場"
        Me.col_storage.Name = "col_storage"
        Me.col_storage.ReadOnly = True
        Me.col_storage.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col_storage.Width = 150
        '
        'col_location
        '
        Me.col_location.DataPropertyName = "location"
        Me.col_location.HeaderText = "棚"
        Me.col_location.Name = "col_location"
        Me.col_location.ReadOnly = True
        Me.col_location.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col_location.Width = 80
        '
        'col_location_level
        '
        Me.col_location_level.DataPropertyName = "location_level"
        Me.col_location_level.HeaderText = "段"
        Me.col_location_level.Name = "col_location_level"
        Me.col_location_level.ReadOnly = True
        Me.col_location_level.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col_location_level.Width = 80
        '
        'col_status
        '
        Me.col_status.DataPropertyName = "status"
        Me.col_status.HeaderText = "状態"
        Me.col_status.Name = "col_status"
        Me.col_status.ReadOnly = True
        Me.col_status.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'col_memo
        '
        Me.col_memo.DataPropertyName = "memo"
        Me.col_memo.HeaderText = "備考"
        Me.col_memo.Name = "col_memo"
        Me.col_memo.ReadOnly = True
        Me.col_memo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col_memo.Width = 300
        '
        'col_insert_date
        '
        Me.col_insert_date.DataPropertyName = "insert_date"
        Me.col_insert_date.HeaderText = "作成日時"
        Me.col_insert_date.Name = "col_insert_date"
        Me.col_insert_date.ReadOnly = True
        Me.col_insert_date.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col_insert_date.Width = 200
        '
        'col_update_date
        '
        Me.col_update_date.DataPropertyName = "update_date"
        Me.col_update_date.HeaderText = "更新日時"
        Me.col_update_date.Name = "col_update_date"
        Me.col_update_date.ReadOnly = True
        Me.col_update_date.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col_update_date.Width = 200
        '
        'pnlFilter
        '
        Me.pnlFilter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlFilter.Controls.Add(Me.cmbLocationLevel)
        Me.pnlFilter.Controls.Add(Me.Label8)
        Me.pnlFilter.Controls.Add(Me.cmbStatus)
        Me.pnlFilter.Controls.Add(Me.Label7)
        Me.pnlFilter.Controls.Add(Me.cmbLocation)
        Me.pnlFilter.Controls.Add(Me.Label6)
        Me.pnlFilter.Controls.Add(Me.cmbStorage)
        Me.pnlFilter.Controls.Add(Me.Label5)
        Me.pnlFilter.Controls.Add(Me.lblRowCount)
        Me.pnlFilter.Controls.Add(Me.cmbMaker)
        Me.pnlFilter.Controls.Add(Me.cmbProduct)
        Me.pnlFilter.Controls.Add(Me.cmbDevice)
        Me.pnlFilter.Controls.Add(Me.cmbCategory)
        Me.pnlFilter.Controls.Add(Me.Label4)
        Me.pnlFilter.Controls.Add(Me.Label3)
        Me.pnlFilter.Controls.Add(Me.Label2)
        Me.pnlFilter.Controls.Add(Me.Label1)
        Me.pnlFilter.Controls.Add(Me.btnFilter)
        Me.pnlFilter.Location = New System.Drawing.Point(20, 18)
        Me.pnlFilter.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.pnlFilter.Name = "pnlFilter"
        Me.pnlFilter.Size = New System.Drawing.Size(1078, 307)
        Me.pnlFilter.TabIndex = 0
        '
        'cmbLocationLevel
        '
        Me.cmbLocationLevel.DropDownWidth = 215
        Me.cmbLocationLevel.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbLocationLevel.FormattingEnabled = True
        Me.cmbLocationLevel.Location = New System.Drawing.Point(720, 98)
        Me.cmbLocationLevel.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.cmbLocationLevel.Name = "cmbLocationLevel"
        Me.cmbLocationLevel.Size = New System.Drawing.Size(356, 37)
        Me.cmbLocationLevel.TabIndex = 12
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(595, 101)
        Me.Label8.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(36, 29)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "段"
        '
        'cmbStatus
        '
        Me.cmbStatus.DropDownWidth = 215
        Me.cmbStatus.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbStatus.FormattingEnabled = True
        Me.cmbStatus.Location = New System.Drawing.Point(720, 134)
        Me.cmbStatus.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.cmbStatus.Name = "cmbStatus"
        Me.cmbStatus.Size = New System.Drawing.Size(356, 37)
        Me.cmbStatus.TabIndex = 13
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(595, 137)
        Me.Label7.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(105, 29)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "在庫状態"
        '
        'cmbLocation
        '
        Me.cmbLocation.DropDownWidth = 215
        Me.cmbLocation.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbLocation.FormattingEnabled = True
        Me.cmbLocation.Location = New System.Drawing.Point(720, 62)
        Me.cmbLocation.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.cmbLocation.Name = "cmbLocation"
        Me.cmbLocation.Size = New System.Drawing.Size(356, 37)
        Me.cmbLocation.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(595, 65)
        Me.Label6.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(36, 29)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "棚"
        '
        'cmbStorage
        '
        Me.cmbStorage.DropDownWidth = 215
        Me.cmbStorage.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbStorage.FormattingEnabled = True
        Me.cmbStorage.Location = New System.Drawing.Point(720, 26)
        Me.cmbStorage.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.cmbStorage.Name = "cmbStorage"
        Me.cmbStorage.Size = New System.Drawing.Size(356, 37)
        Me.cmbStorage.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(595, 30)
        Me.Label5.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(59, 29)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "置場"
        '
        'lblRowCount
        '
        Me.lblRowCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRowCount.BackColor = System.Drawing.Color.MediumSpringGreen
        Me.lblRowCount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRowCount.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblRowCount.Location = New System.Drawing.Point(878, 263)
        Me.lblRowCount.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblRowCount.Name = "lblRowCount"
        Me.lblRowCount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRowCount.Size = New System.Drawing.Size(200, 45)
        Me.lblRowCount.TabIndex = 9
        Me.lblRowCount.Text = "1,000,000件"
        Me.lblRowCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbMaker
        '
        Me.cmbMaker.DropDownWidth = 215
        Me.cmbMaker.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbMaker.FormattingEnabled = True
        Me.cmbMaker.Location = New System.Drawing.Point(180, 134)
        Me.cmbMaker.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.cmbMaker.Name = "cmbMaker"
        Me.cmbMaker.Size = New System.Drawing.Size(356, 37)
        Me.cmbMaker.TabIndex = 3
        '
        'cmbProduct
        '
        Me.cmbProduct.DropDownWidth = 215
        Me.cmbProduct.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbProduct.FormattingEnabled = True
        Me.cmbProduct.Location = New System.Drawing.Point(180, 98)
        Me.cmbProduct.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.cmbProduct.Name = "cmbProduct"
        Me.cmbProduct.Size = New System.Drawing.Size(356, 37)
        Me.cmbProduct.TabIndex = 2
        '
        'cmbDevice
        '
        Me.cmbDevice.DropDownWidth = 215
        Me.cmbDevice.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbDevice.FormattingEnabled = True
        Me.cmbDevice.Location = New System.Drawing.Point(180, 62)
        Me.cmbDevice.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.cmbDevice.Name = "cmbDevice"
        Me.cmbDevice.Size = New System.Drawing.Size(356, 37)
        Me.cmbDevice.TabIndex = 1
        '
        'cmbCategory
        '
        Me.cmbCategory.DropDownWidth = 215
        Me.cmbCategory.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbCategory.FormattingEnabled = True
        Me.cmbCategory.Location = New System.Drawing.Point(180, 26)
        Me.cmbCategory.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.cmbCategory.Name = "cmbCategory"
        Me.cmbCategory.Size = New System.Drawing.Size(356, 37)
        Me.cmbCategory.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(42, 101)
        Me.Label4.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(117, 29)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "品名・型式"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(42, 137)
        Me.Label3.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(83, 29)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "メーカー"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(42, 65)
        Me.Label2.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 29)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "装置"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(42, 30)
        Me.Label1.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 29)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "分類"
        '
        'btnFilter
        '
        Me.btnFilter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFilter.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnFilter.Location = New System.Drawing.Point(878, 198)
        Me.btnFilter.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.btnFilter.Name = "btnFilter"
        Me.btnFilter.Size = New System.Drawing.Size(200, 60)
        Me.btnFilter.TabIndex = 20
        Me.btnFilter.Text = "F5：検索"
        Me.btnFilter.UseVisualStyleBackColor = True
        '
        'MELTENEX3000
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1118, 644)
        Me.Controls.Add(Me.pnlFilter)
        Me.Controls.Add(Me.dgvStock)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnEdit)
        Me.Controls.Add(Me.btnExport)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(8, 6, 8, 6)
        Me.MinimumSize = New System.Drawing.Size(1140, 700)
        Me.Name = "MELTENEX3000"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "在庫照会"
        CType(Me.dgvStock, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFilter.ResumeLayout(False)
        Me.pnlFilter.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnExport As Button
    Friend WithEvents btnEdit As Button
    Friend WithEvents btnClose As Button
    Friend WithEvents dgvStock As DataGridView
    Friend WithEvents pnlFilter As Panel
    Friend WithEvents cmbMaker As ComboBox
    Friend WithEvents cmbProduct As ComboBox
    Friend WithEvents cmbDevice As ComboBox
    Friend WithEvents cmbCategory As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents btnFilter As Button
    Friend WithEvents lblRowCount As Label
    Friend WithEvents cmbLocation As ComboBox
    Friend WithEvents Label6 As Label
    Friend WithEvents cmbStorage As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents cmbStatus As ComboBox
    Friend WithEvents Label7 As Label
    Friend WithEvents col_category As DataGridViewTextBoxColumn
    Friend WithEvents col_device As DataGridViewTextBoxColumn
    Friend WithEvents col_product As DataGridViewTextBoxColumn
    Friend WithEvents col_maker As DataGridViewTextBoxColumn
    Friend WithEvents col_section As DataGridViewTextBoxColumn
    Friend WithEvents col_serial As DataGridViewTextBoxColumn
    Friend WithEvents col_price As DataGridViewTextBoxColumn
    Friend WithEvents col_tag_id As DataGridViewTextBoxColumn
    Friend WithEvents col_storage As DataGridViewTextBoxColumn
    Friend WithEvents col_location As DataGridViewTextBoxColumn
    Friend WithEvents col_location_level As DataGridViewTextBoxColumn
    Friend WithEvents col_status As DataGridViewTextBoxColumn
    Friend WithEvents col_memo As DataGridViewTextBoxColumn
    Friend WithEvents col_insert_date As DataGridViewTextBoxColumn
    Friend WithEvents col_update_date As DataGridViewTextBoxColumn
    Friend WithEvents cmbLocationLevel As ComboBox
    Friend WithEvents Label8 As Label
End Class
