<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MELTENEX1000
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

        ' NOTE: 以下のプロシージャは Windows Form デザイナーで必要です。
        ' 修正には Windows Form デザイナーを使用してください。  
        ' コード エディタを使って修正しないでください。

        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MELTENEX1000))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnMELTENEX4000 = New System.Windows.Forms.Button()
        Me.btnMELTENEX3000 = New System.Windows.Forms.Button()
        Me.btnMELTENEX2000 = New System.Windows.Forms.Button()
        Me.lblSysVer = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.ImageLocation = ""
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(713, 162)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Font = New System.Drawing.Font("MS UI Gothic", 20.0!)
        Me.btnClose.Location = New System.Drawing.Point(75, 568)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(565, 90)
        Me.btnClose.TabIndex = 3
        Me.btnClose.Text = "システム終了"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnMELTENEX4000
        '
        Me.btnMELTENEX4000.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMELTENEX4000.Font = New System.Drawing.Font("MS UI Gothic", 20.0!)
        Me.btnMELTENEX4000.Location = New System.Drawing.Point(75, 447)
        Me.btnMELTENEX4000.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.btnMELTENEX4000.Name = "btnMELTENEX4000"
        Me.btnMELTENEX4000.Size = New System.Drawing.Size(565, 90)
        Me.btnMELTENEX4000.TabIndex = 2
        Me.btnMELTENEX4000.Text = "棚卸照会"
        Me.btnMELTENEX4000.UseVisualStyleBackColor = True
        '
        'btnMELTENEX3000
        '
        Me.btnMELTENEX3000.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMELTENEX3000.Font = New System.Drawing.Font("MS UI Gothic", 20.0!)
        Me.btnMELTENEX3000.Location = New System.Drawing.Point(75, 326)
        Me.btnMELTENEX3000.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.btnMELTENEX3000.Name = "btnMELTENEX3000"
        Me.btnMELTENEX3000.Size = New System.Drawing.Size(565, 90)
        Me.btnMELTENEX3000.TabIndex = 1
        Me.btnMELTENEX3000.Text = "在庫照会"
        Me.btnMELTENEX3000.UseVisualStyleBackColor = True
        '
        'btnMELTENEX2000
        '
        Me.btnMELTENEX2000.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMELTENEX2000.Font = New System.Drawing.Font("MS UI Gothic", 20.0!)
        Me.btnMELTENEX2000.Location = New System.Drawing.Point(75, 204)
        Me.btnMELTENEX2000.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.btnMELTENEX2000.Name = "btnMELTENEX2000"
        Me.btnMELTENEX2000.Size = New System.Drawing.Size(565, 90)
        Me.btnMELTENEX2000.TabIndex = 0
        Me.btnMELTENEX2000.Text = "品目マスタ"
        Me.btnMELTENEX2000.UseVisualStyleBackColor = True
        '
        'lblSysVer
        '
        Me.lblSysVer.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSysVer.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSysVer.Location = New System.Drawing.Point(555, 15)
        Me.lblSysVer.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblSysVer.Name = "lblSysVer"
        Me.lblSysVer.Size = New System.Drawing.Size(142, 34)
        Me.lblSysVer.TabIndex = 5
        Me.lblSysVer.Text = "Ver.1.00"
        Me.lblSysVer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MELTENEX1000
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(713, 679)
        Me.Controls.Add(Me.lblSysVer)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnMELTENEX4000)
        Me.Controls.Add(Me.btnMELTENEX3000)
        Me.Controls.Add(Me.btnMELTENEX2000)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(8, 6, 8, 6)
        Me.MinimumSize = New System.Drawing.Size(735, 735)
        Me.Name = "MELTENEX1000"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "メインメニュー"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnMELTENEX2000 As System.Windows.Forms.Button
    Friend WithEvents btnMELTENEX3000 As System.Windows.Forms.Button
    Friend WithEvents btnMELTENEX4000 As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblSysVer As System.Windows.Forms.Label
End Class
