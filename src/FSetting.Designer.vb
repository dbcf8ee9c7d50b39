<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FSetting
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
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabMain = New System.Windows.Forms.TabPage()
        Me.BtnFolder = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtInterval = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtDstFolder = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtClassNum = New System.Windows.Forms.TextBox()
        Me.TabRelation = New System.Windows.Forms.TabPage()
        Me.BtnLoadExcel = New System.Windows.Forms.Button()
        Me.GridRelation = New System.Windows.Forms.DataGridView()
        Me.ColSPC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDPC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFolder = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabNoMember = New System.Windows.Forms.TabPage()
        Me.BtnLoadExcelNum = New System.Windows.Forms.Button()
        Me.GridNoMember = New System.Windows.Forms.DataGridView()
        Me.ColGrade = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColClass = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.BtnCanc = New System.Windows.Forms.Button()
        Me.FolderDlg = New System.Windows.Forms.FolderBrowserDialog()
        Me.BtnNoClear = New System.Windows.Forms.Button()
        Me.BtnRelClear = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabMain.SuspendLayout()
        Me.TabRelation.SuspendLayout()
        CType(Me.GridRelation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabNoMember.SuspendLayout()
        CType(Me.GridNoMember, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabMain)
        Me.TabControl1.Controls.Add(Me.TabRelation)
        Me.TabControl1.Controls.Add(Me.TabNoMember)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(390, 340)
        Me.TabControl1.TabIndex = 0
        '
        'TabMain
        '
        Me.TabMain.Controls.Add(Me.BtnFolder)
        Me.TabMain.Controls.Add(Me.Label3)
        Me.TabMain.Controls.Add(Me.TxtInterval)
        Me.TabMain.Controls.Add(Me.Label2)
        Me.TabMain.Controls.Add(Me.TxtDstFolder)
        Me.TabMain.Controls.Add(Me.Label1)
        Me.TabMain.Controls.Add(Me.TxtClassNum)
        Me.TabMain.Location = New System.Drawing.Point(4, 21)
        Me.TabMain.Name = "TabMain"
        Me.TabMain.Padding = New System.Windows.Forms.Padding(3)
        Me.TabMain.Size = New System.Drawing.Size(382, 315)
        Me.TabMain.TabIndex = 0
        Me.TabMain.Text = "全般設定"
        Me.TabMain.UseVisualStyleBackColor = True
        '
        'BtnFolder
        '
        Me.BtnFolder.Location = New System.Drawing.Point(241, 41)
        Me.BtnFolder.Name = "BtnFolder"
        Me.BtnFolder.Size = New System.Drawing.Size(75, 23)
        Me.BtnFolder.TabIndex = 6
        Me.BtnFolder.Text = "参照"
        Me.BtnFolder.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(73, 12)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "取得間隔(秒)"
        '
        'TxtInterval
        '
        Me.TxtInterval.Location = New System.Drawing.Point(85, 68)
        Me.TxtInterval.Name = "TxtInterval"
        Me.TxtInterval.Size = New System.Drawing.Size(46, 19)
        Me.TxtInterval.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "保存先"
        '
        'TxtDstFolder
        '
        Me.TxtDstFolder.Location = New System.Drawing.Point(85, 43)
        Me.TxtDstFolder.Name = "TxtDstFolder"
        Me.TxtDstFolder.Size = New System.Drawing.Size(150, 19)
        Me.TxtDstFolder.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "クラス数"
        '
        'TxtClassNum
        '
        Me.TxtClassNum.Location = New System.Drawing.Point(85, 18)
        Me.TxtClassNum.Name = "TxtClassNum"
        Me.TxtClassNum.Size = New System.Drawing.Size(46, 19)
        Me.TxtClassNum.TabIndex = 0
        '
        'TabRelation
        '
        Me.TabRelation.Controls.Add(Me.BtnRelClear)
        Me.TabRelation.Controls.Add(Me.BtnLoadExcel)
        Me.TabRelation.Controls.Add(Me.GridRelation)
        Me.TabRelation.Location = New System.Drawing.Point(4, 21)
        Me.TabRelation.Name = "TabRelation"
        Me.TabRelation.Padding = New System.Windows.Forms.Padding(3)
        Me.TabRelation.Size = New System.Drawing.Size(382, 315)
        Me.TabRelation.TabIndex = 1
        Me.TabRelation.Text = "関連づけ"
        Me.TabRelation.UseVisualStyleBackColor = True
        '
        'BtnLoadExcel
        '
        Me.BtnLoadExcel.Location = New System.Drawing.Point(6, 286)
        Me.BtnLoadExcel.Name = "BtnLoadExcel"
        Me.BtnLoadExcel.Size = New System.Drawing.Size(123, 23)
        Me.BtnLoadExcel.TabIndex = 3
        Me.BtnLoadExcel.Text = "クリップボード取り込み"
        Me.BtnLoadExcel.UseVisualStyleBackColor = True
        '
        'GridRelation
        '
        Me.GridRelation.AllowUserToAddRows = False
        Me.GridRelation.AllowUserToDeleteRows = False
        Me.GridRelation.AllowUserToResizeColumns = False
        Me.GridRelation.AllowUserToResizeRows = False
        Me.GridRelation.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridRelation.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColSPC, Me.ColDPC, Me.ColFolder})
        Me.GridRelation.Location = New System.Drawing.Point(6, 6)
        Me.GridRelation.MultiSelect = False
        Me.GridRelation.Name = "GridRelation"
        Me.GridRelation.RowHeadersWidth = 50
        Me.GridRelation.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.GridRelation.RowTemplate.Height = 20
        Me.GridRelation.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.GridRelation.Size = New System.Drawing.Size(370, 274)
        Me.GridRelation.TabIndex = 0
        '
        'ColSPC
        '
        Me.ColSPC.HeaderText = "提出元PC名"
        Me.ColSPC.Name = "ColSPC"
        Me.ColSPC.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColDPC
        '
        Me.ColDPC.HeaderText = "提出先PC"
        Me.ColDPC.Name = "ColDPC"
        Me.ColDPC.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColFolder
        '
        Me.ColFolder.HeaderText = "提出先フォルダ名"
        Me.ColFolder.Name = "ColFolder"
        Me.ColFolder.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TabNoMember
        '
        Me.TabNoMember.Controls.Add(Me.BtnNoClear)
        Me.TabNoMember.Controls.Add(Me.BtnLoadExcelNum)
        Me.TabNoMember.Controls.Add(Me.GridNoMember)
        Me.TabNoMember.Location = New System.Drawing.Point(4, 21)
        Me.TabNoMember.Name = "TabNoMember"
        Me.TabNoMember.Padding = New System.Windows.Forms.Padding(3)
        Me.TabNoMember.Size = New System.Drawing.Size(382, 315)
        Me.TabNoMember.TabIndex = 2
        Me.TabNoMember.Text = "欠番"
        Me.TabNoMember.UseVisualStyleBackColor = True
        '
        'BtnLoadExcelNum
        '
        Me.BtnLoadExcelNum.Location = New System.Drawing.Point(6, 286)
        Me.BtnLoadExcelNum.Name = "BtnLoadExcelNum"
        Me.BtnLoadExcelNum.Size = New System.Drawing.Size(123, 23)
        Me.BtnLoadExcelNum.TabIndex = 4
        Me.BtnLoadExcelNum.Text = "クリップボード取り込み"
        Me.BtnLoadExcelNum.UseVisualStyleBackColor = True
        '
        'GridNoMember
        '
        Me.GridNoMember.AllowUserToResizeColumns = False
        Me.GridNoMember.AllowUserToResizeRows = False
        Me.GridNoMember.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridNoMember.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColGrade, Me.ColClass, Me.ColNum})
        Me.GridNoMember.Location = New System.Drawing.Point(6, 6)
        Me.GridNoMember.Name = "GridNoMember"
        Me.GridNoMember.RowHeadersWidth = 50
        Me.GridNoMember.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.GridNoMember.RowTemplate.Height = 21
        Me.GridNoMember.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.GridNoMember.Size = New System.Drawing.Size(262, 274)
        Me.GridNoMember.TabIndex = 0
        '
        'ColGrade
        '
        DataGridViewCellStyle1.Format = "N0"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.ColGrade.DefaultCellStyle = DataGridViewCellStyle1
        Me.ColGrade.HeaderText = "学年"
        Me.ColGrade.MaxInputLength = 1
        Me.ColGrade.Name = "ColGrade"
        Me.ColGrade.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColGrade.Width = 70
        '
        'ColClass
        '
        DataGridViewCellStyle2.Format = "N0"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.ColClass.DefaultCellStyle = DataGridViewCellStyle2
        Me.ColClass.HeaderText = "クラス"
        Me.ColClass.MaxInputLength = 2
        Me.ColClass.Name = "ColClass"
        Me.ColClass.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColClass.Width = 70
        '
        'ColNum
        '
        DataGridViewCellStyle3.Format = "N0"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.ColNum.DefaultCellStyle = DataGridViewCellStyle3
        Me.ColNum.HeaderText = "番号"
        Me.ColNum.MaxInputLength = 2
        Me.ColNum.Name = "ColNum"
        Me.ColNum.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColNum.Width = 70
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(16, 358)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(123, 23)
        Me.BtnOK.TabIndex = 1
        Me.BtnOK.Text = "保存して閉じる"
        Me.BtnOK.UseVisualStyleBackColor = True
        '
        'BtnCanc
        '
        Me.BtnCanc.CausesValidation = False
        Me.BtnCanc.Location = New System.Drawing.Point(278, 358)
        Me.BtnCanc.Name = "BtnCanc"
        Me.BtnCanc.Size = New System.Drawing.Size(123, 23)
        Me.BtnCanc.TabIndex = 2
        Me.BtnCanc.Text = "キャンセル"
        Me.BtnCanc.UseVisualStyleBackColor = True
        '
        'FolderDlg
        '
        Me.FolderDlg.Description = "保存先のフォルダを指定してください"
        Me.FolderDlg.RootFolder = System.Environment.SpecialFolder.MyComputer
        '
        'BtnNoClear
        '
        Me.BtnNoClear.Location = New System.Drawing.Point(135, 286)
        Me.BtnNoClear.Name = "BtnNoClear"
        Me.BtnNoClear.Size = New System.Drawing.Size(75, 23)
        Me.BtnNoClear.TabIndex = 5
        Me.BtnNoClear.Text = "クリア"
        Me.BtnNoClear.UseVisualStyleBackColor = True
        '
        'BtnRelClear
        '
        Me.BtnRelClear.Location = New System.Drawing.Point(135, 286)
        Me.BtnRelClear.Name = "BtnRelClear"
        Me.BtnRelClear.Size = New System.Drawing.Size(75, 23)
        Me.BtnRelClear.TabIndex = 6
        Me.BtnRelClear.Text = "クリア"
        Me.BtnRelClear.UseVisualStyleBackColor = True
        '
        'FSetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(412, 391)
        Me.Controls.Add(Me.BtnCanc)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "FSetting"
        Me.Text = "FSetting"
        Me.TabControl1.ResumeLayout(False)
        Me.TabMain.ResumeLayout(False)
        Me.TabMain.PerformLayout()
        Me.TabRelation.ResumeLayout(False)
        CType(Me.GridRelation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabNoMember.ResumeLayout(False)
        CType(Me.GridNoMember, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabMain As System.Windows.Forms.TabPage
    Friend WithEvents TabRelation As System.Windows.Forms.TabPage
    Friend WithEvents TabNoMember As System.Windows.Forms.TabPage
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtClassNum As System.Windows.Forms.TextBox
    Friend WithEvents BtnCanc As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtDstFolder As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtInterval As System.Windows.Forms.TextBox
    Friend WithEvents GridRelation As System.Windows.Forms.DataGridView
    Friend WithEvents ColSPC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDPC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFolder As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridNoMember As System.Windows.Forms.DataGridView
    Friend WithEvents ColGrade As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColClass As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BtnFolder As System.Windows.Forms.Button
    Friend WithEvents FolderDlg As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents BtnLoadExcel As System.Windows.Forms.Button
    Friend WithEvents BtnLoadExcelNum As System.Windows.Forms.Button
    Friend WithEvents BtnRelClear As System.Windows.Forms.Button
    Friend WithEvents BtnNoClear As System.Windows.Forms.Button

End Class
