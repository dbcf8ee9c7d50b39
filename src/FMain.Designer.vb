<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FMain
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SeatPanel = New System.Windows.Forms.DataGridView()
        Me.Col1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SubMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SubMenuOff = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubMenuOn = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubMenuAbs = New System.Windows.Forms.ToolStripMenuItem()
        Me.BtnSetting = New System.Windows.Forms.Button()
        Me.CmbGrade = New System.Windows.Forms.ComboBox()
        Me.CmbClass = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BtnExec = New System.Windows.Forms.Button()
        Me.MoveTimer = New System.Windows.Forms.Timer(Me.components)
        Me.MissList = New System.Windows.Forms.ListView()
        Me.ColFile = New System.Windows.Forms.ColumnHeader()
        Me.ColError = New System.Windows.Forms.ColumnHeader()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.BtnMissDel = New System.Windows.Forms.Button()
        Me.OKList = New System.Windows.Forms.ListView()
        Me.StatusBar = New System.Windows.Forms.StatusStrip()
        Me.LoopStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.GetStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.BtnOKDel = New System.Windows.Forms.Button()
        Me.BtnConv = New System.Windows.Forms.Button()
        Me.BtnSort = New System.Windows.Forms.Button()
        Me.BtnReset = New System.Windows.Forms.Button()
        Me.BtnClose = New System.Windows.Forms.Button()
        Me.OKListTmp = New System.Windows.Forms.ListView()
        Me.BtnMissDelAll = New System.Windows.Forms.Button()
        Me.TxtExt = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.BtnStatusCopy = New System.Windows.Forms.Button()
        CType(Me.SeatPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SubMenu.SuspendLayout()
        Me.StatusBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'SeatPanel
        '
        Me.SeatPanel.AllowUserToAddRows = False
        Me.SeatPanel.AllowUserToResizeColumns = False
        Me.SeatPanel.AllowUserToResizeRows = False
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.White
        Me.SeatPanel.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.SeatPanel.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.SeatPanel.ColumnHeadersVisible = False
        Me.SeatPanel.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col1, Me.Col2, Me.Col3, Me.Col4, Me.Col5, Me.Col6, Me.Col7, Me.Col8, Me.Col9, Me.Col10, Me.Col11})
        Me.SeatPanel.ContextMenuStrip = Me.SubMenu
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.SeatPanel.DefaultCellStyle = DataGridViewCellStyle2
        Me.SeatPanel.Location = New System.Drawing.Point(12, 329)
        Me.SeatPanel.MultiSelect = False
        Me.SeatPanel.Name = "SeatPanel"
        Me.SeatPanel.ReadOnly = True
        Me.SeatPanel.RowHeadersVisible = False
        Me.SeatPanel.RowHeadersWidth = 88
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.Font = New System.Drawing.Font("MS UI Gothic", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SeatPanel.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.SeatPanel.RowTemplate.Height = 88
        Me.SeatPanel.RowTemplate.ReadOnly = True
        Me.SeatPanel.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.SeatPanel.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.SeatPanel.Size = New System.Drawing.Size(883, 355)
        Me.SeatPanel.TabIndex = 0
        '
        'Col1
        '
        Me.Col1.HeaderText = "Column1"
        Me.Col1.Name = "Col1"
        Me.Col1.ReadOnly = True
        Me.Col1.Width = 80
        '
        'Col2
        '
        Me.Col2.HeaderText = "Column1"
        Me.Col2.Name = "Col2"
        Me.Col2.ReadOnly = True
        Me.Col2.Width = 80
        '
        'Col3
        '
        Me.Col3.HeaderText = "Column1"
        Me.Col3.Name = "Col3"
        Me.Col3.ReadOnly = True
        Me.Col3.Width = 80
        '
        'Col4
        '
        Me.Col4.HeaderText = "Column1"
        Me.Col4.Name = "Col4"
        Me.Col4.ReadOnly = True
        Me.Col4.Width = 80
        '
        'Col5
        '
        Me.Col5.HeaderText = "Column1"
        Me.Col5.Name = "Col5"
        Me.Col5.ReadOnly = True
        Me.Col5.Width = 80
        '
        'Col6
        '
        Me.Col6.HeaderText = "Column1"
        Me.Col6.Name = "Col6"
        Me.Col6.ReadOnly = True
        Me.Col6.Width = 80
        '
        'Col7
        '
        Me.Col7.HeaderText = "Column1"
        Me.Col7.Name = "Col7"
        Me.Col7.ReadOnly = True
        Me.Col7.Width = 80
        '
        'Col8
        '
        Me.Col8.HeaderText = "Column1"
        Me.Col8.Name = "Col8"
        Me.Col8.ReadOnly = True
        Me.Col8.Width = 80
        '
        'Col9
        '
        Me.Col9.HeaderText = "Column1"
        Me.Col9.Name = "Col9"
        Me.Col9.ReadOnly = True
        Me.Col9.Width = 80
        '
        'Col10
        '
        Me.Col10.HeaderText = "Column1"
        Me.Col10.Name = "Col10"
        Me.Col10.ReadOnly = True
        Me.Col10.Width = 80
        '
        'Col11
        '
        Me.Col11.HeaderText = "Column1"
        Me.Col11.Name = "Col11"
        Me.Col11.ReadOnly = True
        Me.Col11.Width = 80
        '
        'SubMenu
        '
        Me.SubMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SubMenuOff, Me.SubMenuOn, Me.SubMenuAbs})
        Me.SubMenu.Name = "SubMenu"
        Me.SubMenu.ShowImageMargin = False
        Me.SubMenu.Size = New System.Drawing.Size(70, 70)
        '
        'SubMenuOff
        '
        Me.SubMenuOff.Name = "SubMenuOff"
        Me.SubMenuOff.Size = New System.Drawing.Size(69, 22)
        Me.SubMenuOff.Text = "消灯"
        '
        'SubMenuOn
        '
        Me.SubMenuOn.Name = "SubMenuOn"
        Me.SubMenuOn.Size = New System.Drawing.Size(69, 22)
        Me.SubMenuOn.Text = "点灯"
        '
        'SubMenuAbs
        '
        Me.SubMenuAbs.Name = "SubMenuAbs"
        Me.SubMenuAbs.Size = New System.Drawing.Size(69, 22)
        Me.SubMenuAbs.Text = "欠席"
        '
        'BtnSetting
        '
        Me.BtnSetting.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnSetting.Location = New System.Drawing.Point(906, 610)
        Me.BtnSetting.Name = "BtnSetting"
        Me.BtnSetting.Size = New System.Drawing.Size(104, 29)
        Me.BtnSetting.TabIndex = 1
        Me.BtnSetting.Text = "設定"
        Me.BtnSetting.UseVisualStyleBackColor = True
        '
        'CmbGrade
        '
        Me.CmbGrade.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbGrade.FormattingEnabled = True
        Me.CmbGrade.Items.AddRange(New Object() {"1", "2", "3"})
        Me.CmbGrade.Location = New System.Drawing.Point(906, 251)
        Me.CmbGrade.Name = "CmbGrade"
        Me.CmbGrade.Size = New System.Drawing.Size(64, 20)
        Me.CmbGrade.TabIndex = 2
        '
        'CmbClass
        '
        Me.CmbClass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbClass.FormattingEnabled = True
        Me.CmbClass.Location = New System.Drawing.Point(906, 303)
        Me.CmbClass.Name = "CmbClass"
        Me.CmbClass.Size = New System.Drawing.Size(64, 20)
        Me.CmbClass.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(906, 232)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 16)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "学年"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(904, 284)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 16)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "クラス"
        '
        'BtnExec
        '
        Me.BtnExec.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnExec.Location = New System.Drawing.Point(906, 404)
        Me.BtnExec.Name = "BtnExec"
        Me.BtnExec.Size = New System.Drawing.Size(104, 29)
        Me.BtnExec.TabIndex = 6
        Me.BtnExec.Text = "実行"
        Me.BtnExec.UseVisualStyleBackColor = True
        '
        'MoveTimer
        '
        '
        'MissList
        '
        Me.MissList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColFile, Me.ColError})
        Me.MissList.FullRowSelect = True
        Me.MissList.Location = New System.Drawing.Point(611, 36)
        Me.MissList.Name = "MissList"
        Me.MissList.Size = New System.Drawing.Size(391, 184)
        Me.MissList.TabIndex = 7
        Me.MissList.UseCompatibleStateImageBehavior = False
        Me.MissList.View = System.Windows.Forms.View.Details
        '
        'ColFile
        '
        Me.ColFile.Text = "ファイル名"
        Me.ColFile.Width = 265
        '
        'ColError
        '
        Me.ColError.Text = "エラー内容"
        Me.ColError.Width = 120
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(611, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(114, 16)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "ファイル名間違い"
        '
        'BtnMissDel
        '
        Me.BtnMissDel.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnMissDel.Location = New System.Drawing.Point(906, 5)
        Me.BtnMissDel.Name = "BtnMissDel"
        Me.BtnMissDel.Size = New System.Drawing.Size(95, 27)
        Me.BtnMissDel.TabIndex = 9
        Me.BtnMissDel.Text = "削除"
        Me.BtnMissDel.UseVisualStyleBackColor = True
        '
        'OKList
        '
        Me.OKList.FullRowSelect = True
        Me.OKList.Location = New System.Drawing.Point(12, 36)
        Me.OKList.Name = "OKList"
        Me.OKList.Size = New System.Drawing.Size(593, 283)
        Me.OKList.TabIndex = 10
        Me.OKList.UseCompatibleStateImageBehavior = False
        Me.OKList.View = System.Windows.Forms.View.List
        '
        'StatusBar
        '
        Me.StatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LoopStatus, Me.GetStatus})
        Me.StatusBar.Location = New System.Drawing.Point(0, 712)
        Me.StatusBar.Name = "StatusBar"
        Me.StatusBar.Size = New System.Drawing.Size(1016, 22)
        Me.StatusBar.TabIndex = 11
        Me.StatusBar.Text = "StatusStrip1"
        '
        'LoopStatus
        '
        Me.LoopStatus.AutoSize = False
        Me.LoopStatus.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.LoopStatus.Name = "LoopStatus"
        Me.LoopStatus.Size = New System.Drawing.Size(150, 17)
        Me.LoopStatus.Text = "ToolStripStatusLabel1"
        Me.LoopStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GetStatus
        '
        Me.GetStatus.AutoSize = False
        Me.GetStatus.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.GetStatus.Name = "GetStatus"
        Me.GetStatus.Size = New System.Drawing.Size(350, 17)
        Me.GetStatus.Text = "ToolStrip"
        Me.GetStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(10, 13)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(115, 16)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "提出済みファイル"
        '
        'BtnOKDel
        '
        Me.BtnOKDel.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnOKDel.Location = New System.Drawing.Point(510, 5)
        Me.BtnOKDel.Name = "BtnOKDel"
        Me.BtnOKDel.Size = New System.Drawing.Size(95, 27)
        Me.BtnOKDel.TabIndex = 13
        Me.BtnOKDel.Text = "削除"
        Me.BtnOKDel.UseVisualStyleBackColor = True
        '
        'BtnConv
        '
        Me.BtnConv.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnConv.Location = New System.Drawing.Point(382, 5)
        Me.BtnConv.Name = "BtnConv"
        Me.BtnConv.Size = New System.Drawing.Size(109, 27)
        Me.BtnConv.TabIndex = 14
        Me.BtnConv.Text = "全角->半角"
        Me.BtnConv.UseVisualStyleBackColor = True
        '
        'BtnSort
        '
        Me.BtnSort.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnSort.Location = New System.Drawing.Point(254, 5)
        Me.BtnSort.Name = "BtnSort"
        Me.BtnSort.Size = New System.Drawing.Size(109, 27)
        Me.BtnSort.TabIndex = 15
        Me.BtnSort.Text = "並び替え"
        Me.BtnSort.UseVisualStyleBackColor = True
        '
        'BtnReset
        '
        Me.BtnReset.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnReset.Location = New System.Drawing.Point(906, 450)
        Me.BtnReset.Name = "BtnReset"
        Me.BtnReset.Size = New System.Drawing.Size(104, 29)
        Me.BtnReset.TabIndex = 16
        Me.BtnReset.Text = "リセット"
        Me.BtnReset.UseVisualStyleBackColor = True
        '
        'BtnClose
        '
        Me.BtnClose.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnClose.Location = New System.Drawing.Point(906, 654)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(104, 29)
        Me.BtnClose.TabIndex = 17
        Me.BtnClose.Text = "終了"
        Me.BtnClose.UseVisualStyleBackColor = True
        '
        'OKListTmp
        '
        Me.OKListTmp.Location = New System.Drawing.Point(665, 226)
        Me.OKListTmp.Name = "OKListTmp"
        Me.OKListTmp.Size = New System.Drawing.Size(121, 97)
        Me.OKListTmp.TabIndex = 18
        Me.OKListTmp.UseCompatibleStateImageBehavior = False
        Me.OKListTmp.Visible = False
        '
        'BtnMissDelAll
        '
        Me.BtnMissDelAll.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnMissDelAll.Location = New System.Drawing.Point(805, 5)
        Me.BtnMissDelAll.Name = "BtnMissDelAll"
        Me.BtnMissDelAll.Size = New System.Drawing.Size(95, 27)
        Me.BtnMissDelAll.TabIndex = 19
        Me.BtnMissDelAll.Text = "全削除"
        Me.BtnMissDelAll.UseVisualStyleBackColor = True
        '
        'TxtExt
        '
        Me.TxtExt.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtExt.Location = New System.Drawing.Point(908, 359)
        Me.TxtExt.Name = "TxtExt"
        Me.TxtExt.Size = New System.Drawing.Size(89, 26)
        Me.TxtExt.TabIndex = 20
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(906, 338)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 16)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "拡張子"
        '
        'BtnStatusCopy
        '
        Me.BtnStatusCopy.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnStatusCopy.Location = New System.Drawing.Point(907, 566)
        Me.BtnStatusCopy.Name = "BtnStatusCopy"
        Me.BtnStatusCopy.Size = New System.Drawing.Size(104, 29)
        Me.BtnStatusCopy.TabIndex = 22
        Me.BtnStatusCopy.Text = "記録"
        Me.BtnStatusCopy.UseVisualStyleBackColor = True
        '
        'FMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1016, 734)
        Me.Controls.Add(Me.BtnStatusCopy)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TxtExt)
        Me.Controls.Add(Me.BtnMissDelAll)
        Me.Controls.Add(Me.OKListTmp)
        Me.Controls.Add(Me.StatusBar)
        Me.Controls.Add(Me.OKList)
        Me.Controls.Add(Me.BtnSort)
        Me.Controls.Add(Me.BtnOKDel)
        Me.Controls.Add(Me.BtnClose)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.BtnReset)
        Me.Controls.Add(Me.BtnExec)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.BtnConv)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.SeatPanel)
        Me.Controls.Add(Me.MissList)
        Me.Controls.Add(Me.BtnMissDel)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CmbGrade)
        Me.Controls.Add(Me.BtnSetting)
        Me.Controls.Add(Me.CmbClass)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "FMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "あなくま v1.0"
        CType(Me.SeatPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SubMenu.ResumeLayout(False)
        Me.StatusBar.ResumeLayout(False)
        Me.StatusBar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SeatPanel As System.Windows.Forms.DataGridView
    Friend WithEvents BtnSetting As System.Windows.Forms.Button
    Friend WithEvents CmbGrade As System.Windows.Forms.ComboBox
    Friend WithEvents CmbClass As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BtnExec As System.Windows.Forms.Button
    Friend WithEvents MoveTimer As System.Windows.Forms.Timer
    Friend WithEvents MissList As System.Windows.Forms.ListView
    Friend WithEvents ColError As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColFile As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents BtnMissDel As System.Windows.Forms.Button
    Friend WithEvents OKList As System.Windows.Forms.ListView
    Friend WithEvents StatusBar As System.Windows.Forms.StatusStrip
    Friend WithEvents LoopStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents GetStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents SubMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SubMenuOff As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SubMenuAbs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents BtnOKDel As System.Windows.Forms.Button
    Friend WithEvents BtnConv As System.Windows.Forms.Button
    Friend WithEvents Col1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BtnSort As System.Windows.Forms.Button
    Friend WithEvents BtnReset As System.Windows.Forms.Button
    Friend WithEvents BtnClose As System.Windows.Forms.Button
    Friend WithEvents SubMenuOn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OKListTmp As System.Windows.Forms.ListView
    Friend WithEvents BtnMissDelAll As System.Windows.Forms.Button
    Friend WithEvents TxtExt As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents BtnStatusCopy As System.Windows.Forms.Button

End Class
