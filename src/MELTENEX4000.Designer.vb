<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MELTENEX4000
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
        Me.btnFilter = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.lblRowCount = New System.Windows.Forms.Label()
        Me.dgvStocktake = New System.Windows.Forms.DataGridView()
        Me.col_category = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_device = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_product = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_maker = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_storage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_location = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_location_level = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_stock_count = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvStocktake, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnFilter
        '
        Me.btnFilter.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFilter.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnFilter.Location = New System.Drawing.Point(865, 18)
        Me.btnFilter.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.btnFilter.Name = "btnFilter"
        Me.btnFilter.Size = New System.Drawing.Size(233, 60)
        Me.btnFilter.TabIndex = 0
        Me.btnFilter.Text = "F5：検索"
        Me.btnFilter.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnClose.Location = New System.Drawing.Point(865, 566)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(233, 60)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "F12：閉じる"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'lblRowCount
        '
        Me.lblRowCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRowCount.BackColor = System.Drawing.Color.MediumSpringGreen
        Me.lblRowCount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRowCount.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblRowCount.Location = New System.Drawing.Point(655, 26)
        Me.lblRowCount.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblRowCount.Name = "lblRowCount"
        Me.lblRowCount.Size = New System.Drawing.Size(200, 45)
        Me.lblRowCount.TabIndex = 3
        Me.lblRowCount.Text = "1,000,000件"
        Me.lblRowCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dgvStocktake
        '
        Me.dgvStocktake.AllowUserToAddRows = False
        Me.dgvStocktake.AllowUserToDeleteRows = False
        Me.dgvStocktake.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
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
        Me.dgvStocktake.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvStocktake.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvStocktake.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.col_category, Me.col_device, Me.col_product, Me.col_maker, Me.col_storage, Me.col_location, Me.col_location_level, Me.col_stock_count})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvStocktake.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvStocktake.Location = New System.Drawing.Point(20, 90)
        Me.dgvStocktake.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.dgvStocktake.MultiSelect = False
        Me.dgvStocktake.Name = "dgvStocktake"
        Me.dgvStocktake.ReadOnly = True
        Me.dgvStocktake.RowHeadersVisible = False
        Me.dgvStocktake.RowTemplate.Height = 30
        Me.dgvStocktake.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvStocktake.Size = New System.Drawing.Size(1078, 467)
        Me.dgvStocktake.TabIndex = 1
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
        Me.col_product.Width = 250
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
        Me.col_location.Width = 100
        '
        'col_location_level
        '
        Me.col_location_level.DataPropertyName = "location_level"
        Me.col_location_level.HeaderText = "段"
        Me.col_location_level.Name = "col_location_level"
        Me.col_location_level.ReadOnly = True
        Me.col_location_level.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col_location_level.Width = 100
        '
        'col_stock_count
        '
        Me.col_stock_count.DataPropertyName = "stock_count"
        Me.col_stock_count.HeaderText = "在庫数"
        Me.col_stock_count.Name = "col_stock_count"
        Me.col_stock_count.ReadOnly = True
        Me.col_stock_count.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col_stock_count.Width = 100
        '
        'MELTENEX4000
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1118, 644)
        Me.Controls.Add(Me.dgvStocktake)
        Me.Controls.Add(Me.lblRowCount)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnFilter)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(8, 6, 8, 6)
        Me.MinimumSize = New System.Drawing.Size(1140, 700)
        Me.Name = "MELTENEX4000"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "棚卸照会"
        CType(Me.dgvStocktake, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnFilter As Button
    Friend WithEvents btnClose As Button
    Friend WithEvents lblRowCount As Label
    Friend WithEvents dgvStocktake As DataGridView
    Friend WithEvents col_category As DataGridViewTextBoxColumn
    Friend WithEvents col_device As DataGridViewTextBoxColumn
    Friend WithEvents col_product As DataGridViewTextBoxColumn
    Friend WithEvents col_maker As DataGridViewTextBoxColumn
    Friend WithEvents col_storage As DataGridViewTextBoxColumn
    Friend WithEvents col_location As DataGridViewTextBoxColumn
    Friend WithEvents col_location_level As DataGridViewTextBoxColumn
    Friend WithEvents col_stock_count As DataGridViewTextBoxColumn
End Class
