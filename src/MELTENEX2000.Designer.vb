<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MELTENEX2000
    Inherits EquipInvMgr.MELTENEX0000

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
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
    'Windows フォーム デザイナーから変更できます。  
    'コードエディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MELTENEX2000))
        Me.btnImport = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnFilter = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlFilter = New System.Windows.Forms.Panel()
        Me.lblRowCount = New System.Windows.Forms.Label()
        Me.cmbMaker = New System.Windows.Forms.ComboBox()
        Me.cmbProduct = New System.Windows.Forms.ComboBox()
        Me.cmbDevice = New System.Windows.Forms.ComboBox()
        Me.cmbCategory = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dgvItem = New System.Windows.Forms.DataGridView()
        Me.col_category = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_device = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_product = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_maker = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_section = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_price = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_storage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_location = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_location_level = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_status = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_memo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmbSelectCategory = New System.Windows.Forms.ComboBox()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.pnlFilter.SuspendLayout()
        CType(Me.dgvItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnImport
        '
        Me.btnImport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnImport.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnImport.Location = New System.Drawing.Point(287, 566)
        Me.btnImport.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(300, 60)
        Me.btnImport.TabIndex = 11
        Me.btnImport.Text = "F1：品目マスタ取込"
        Me.btnImport.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.Location = New System.Drawing.Point(905, 566)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(233, 60)
        Me.btnClose.TabIndex = 20
        Me.btnClose.Text = "F12：閉じる"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnFilter
        '
        Me.btnFilter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFilter.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnFilter.Location = New System.Drawing.Point(918, 84)
        Me.btnFilter.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.btnFilter.Name = "btnFilter"
        Me.btnFilter.Size = New System.Drawing.Size(200, 60)
        Me.btnFilter.TabIndex = 5
        Me.btnFilter.Text = "F5：検索"
        Me.btnFilter.UseVisualStyleBackColor = True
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
        'pnlFilter
        '
        Me.pnlFilter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.pnlFilter.Size = New System.Drawing.Size(1118, 193)
        Me.pnlFilter.TabIndex = 0
        '
        'lblRowCount
        '
        Me.lblRowCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRowCount.BackColor = System.Drawing.Color.MediumSpringGreen
        Me.lblRowCount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRowCount.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblRowCount.Location = New System.Drawing.Point(918, 149)
        Me.lblRowCount.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblRowCount.Name = "lblRowCount"
        Me.lblRowCount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRowCount.Size = New System.Drawing.Size(200, 45)
        Me.lblRowCount.TabIndex = 10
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
        Me.cmbMaker.TabIndex = 4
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
        Me.cmbProduct.TabIndex = 3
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
        Me.cmbDevice.TabIndex = 2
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
        'dgvItem
        '
        Me.dgvItem.AllowUserToAddRows = False
        Me.dgvItem.AllowUserToDeleteRows = False
        Me.dgvItem.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.Padding = New System.Windows.Forms.Padding(8)
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvItem.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvItem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvItem.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.col_category, Me.col_device, Me.col_product, Me.col_maker, Me.col_section, Me.col_price, Me.col_storage, Me.col_location, Me.col_location_level, Me.col_status, Me.col_memo})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvItem.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvItem.Location = New System.Drawing.Point(22, 219)
        Me.dgvItem.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.dgvItem.MultiSelect = False
        Me.dgvItem.Name = "dgvItem"
        Me.dgvItem.ReadOnly = True
        Me.dgvItem.RowHeadersVisible = False
        Me.dgvItem.RowTemplate.Height = 30
        Me.dgvItem.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvItem.Size = New System.Drawing.Size(1116, 338)
        Me.dgvItem.TabIndex = 1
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
        'col_price
        '
        Me.col_price.DataPropertyName = "price"
        DataGridViewCellStyle3.Format = "N0"
        Me.col_price.DefaultCellStyle = DataGridViewCellStyle3
        Me.col_price.HeaderText = "単価"
        Me.col_price.Name = "col_price"
        Me.col_price.ReadOnly = True
        Me.col_price.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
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
        'cmbSelectCategory
        '
        Me.cmbSelectCategory.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbSelectCategory.DropDownWidth = 153
        Me.cmbSelectCategory.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbSelectCategory.FormattingEnabled = True
        Me.cmbSelectCategory.Location = New System.Drawing.Point(22, 578)
        Me.cmbSelectCategory.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.cmbSelectCategory.Name = "cmbSelectCategory"
        Me.cmbSelectCategory.Size = New System.Drawing.Size(252, 37)
        Me.cmbSelectCategory.TabIndex = 10
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDelete.Location = New System.Drawing.Point(597, 566)
        Me.btnDelete.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(300, 60)
        Me.btnDelete.TabIndex = 12
        Me.btnDelete.Text = "F4：品目マスタ削除"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'MELTENEX2000
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1158, 644)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.cmbSelectCategory)
        Me.Controls.Add(Me.dgvItem)
        Me.Controls.Add(Me.pnlFilter)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnImport)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(8, 6, 8, 6)
        Me.MinimumSize = New System.Drawing.Size(1180, 700)
        Me.Name = "MELTENEX2000"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "品目マスタ"
        Me.pnlFilter.ResumeLayout(False)
        Me.pnlFilter.PerformLayout()
        CType(Me.dgvItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnImport As Button
    Friend WithEvents btnClose As Button
    Friend WithEvents btnFilter As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents pnlFilter As Panel
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents cmbMaker As ComboBox
    Friend WithEvents cmbProduct As ComboBox
    Friend WithEvents cmbDevice As ComboBox
    Friend WithEvents cmbCategory As ComboBox
    Friend WithEvents dgvItem As DataGridView
    Friend WithEvents lblRowCount As Label
    Friend WithEvents cmbSelectCategory As ComboBox
    Friend WithEvents col_category As DataGridViewTextBoxColumn
    Friend WithEvents col_device As DataGridViewTextBoxColumn
    Friend WithEvents col_product As DataGridViewTextBoxColumn
    Friend WithEvents col_maker As DataGridViewTextBoxColumn
    Friend WithEvents col_section As DataGridViewTextBoxColumn
    Friend WithEvents col_price As DataGridViewTextBoxColumn
    Friend WithEvents col_storage As DataGridViewTextBoxColumn
    Friend WithEvents col_location As DataGridViewTextBoxColumn
    Friend WithEvents col_location_level As DataGridViewTextBoxColumn
    Friend WithEvents col_status As DataGridViewTextBoxColumn
    Friend WithEvents col_memo As DataGridViewTextBoxColumn
    Friend WithEvents btnDelete As Button
End Class
