' Gathers students' files on a timer from a shared folder on each classroom PC into one local
' folder. Each file is renamed after its source PC and sorted into an accepted list or a rejected
' list with a reason. A 4-by-11 seat grid shows each seat's state by cell color, and these colors
' are the state the handlers share: white means nothing received, yellow accepted, gray absent,
' black no such member. The rejection checks read the colors, and CompCheck ends collection once
' no white cell is left. PCN and Setting come from XML at load time and give the source shares and
' the destination folder.
Imports System.IO                    'ファイルの存在確認に使用
Imports System.Xml.Serialization     'Xmlのシリアライズ(保存)に使用

Public Class FMain

#Region "常に触らない変数、メソッド、Enumの定義"

    ''' <summary>
    ''' Only indexes 1 to CLASSMEMBER are read by the loops here, one per student PC, so index 0
    ''' goes unused. ReadXML replaces the whole array with the one stored in pcdata.xml, so that
    ''' file must hold at least 45 entries.
    ''' </summary>
    Public PCN(CLASSMEMBER) As PCName                        '各生徒PCの情報
    Public Setting As Settings
    ''' <summary>
    ''' Matches the seat grid, since 4 rows by 11 columns is 44 seats. The seat-number checks also
    ''' reject 0 and anything from 45 up.
    ''' </summary>
    Const CLASSMEMBER As Integer = 44                           'PC台数を定数化(定数の使い方確認用)

    ''' <summary>
    ''' Clearing both selections means a later delete button finds nothing selected and only shows
    ''' its warning.
    ''' </summary>
    Private Sub FMain_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click
        OKList.SelectedItems.Clear()
        MissList.SelectedItems.Clear()
    End Sub

    Private Sub FMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Pausing the timer stops a tick from collecting files while the confirmation dialog is
        ' open.
        If BtnExec.Text = "停止" Then
            MoveTimer.Enabled = False
        End If
        If MessageBox.Show("終了します。よろしいですか？", _
                           "終了", _
                           MessageBoxButtons.YesNo, _
                           MessageBoxIcon.Question _
            ) = Windows.Forms.DialogResult.No Then
            ' The timer is restarted only if collection was running, which is judged by the button
            ' caption.
            If BtnExec.Text = "停止" Then
                MoveTimer.Enabled = True
            End If
            e.Cancel = True
        Else
            Exit Sub
        End If
    End Sub


    ''' <summary>
    ''' 初期設定
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '座席猫の作成
        SeatPanel.Rows.Clear()          'データグリッドビューを全削除
        ' The grid has no new-row line, so these are the four rows that every row loop here
        ' indexes 0 to 3.
        SeatPanel.Rows.Add(4)           '行数の設定
        Dim row, col As Integer
        For row = 1 To 4
            For col = 1 To 11
                ' Seat numbers run down each column. For example, row 4 and column 11 give 4 + 10
                ' * 4 = 44, the last seat.
                SeatPanel.Rows(row - 1).Cells(col - 1).Value = row + (col - 1) * 4
            Next
        Next

        'PCN構造体の初期化
        For row = 1 To CLASSMEMBER
            ' These defaults stay in place if reading pcdata.xml fails, because ReadXML assigns
            ' PCN only on success.
            PCN(row) = New PCName
        Next

        '設定クラスのインスタンス作成
        Setting = New Settings

        '各種設定ファイルの読み込み
        ReadXML()

        'クラス設定コンボボックスへクラス数を追加
        For row = 1 To Setting.ClassNum
            ' The class list holds "1" to ClassNum. The tick and reset compare the chosen text
            ' with the second character of each file name.
            CmbClass.Items.Add(row.ToString)
        Next

        ' These texts are compared character by character with file names and NoMember entries, so
        ' they must stay single digits.
        CmbClass.Text = "1"             'クラス数コンボボックスの初期値設定
        CmbGrade.Text = "1"             '学年コンボボックスの初期値設定

        ' The hidden OKListTmp sorts only once it has a window handle, which a hidden control is not
        ' given by itself.
        Dim TmpHandle As IntPtr = OKListTmp.Handle
        MoveTimer.Enabled = False       '回収タイマーの初期化
        ' IntervalTime is in seconds, so 30 gives an interval of 30000 ms.
        MoveTimer.Interval = Setting.IntervalTime * 1000
        LoopStatus.Text = "停止中"          'ステータスバーメッセージの初期化
        GetStatus.Text = ""                  'ステータスバーメッセージの初期化
    End Sub

    ''' <summary>
    ''' 設定ファイルの読み込み
    ''' 読み込みXMLは以下の通り
    ''' pcdata.xml      - PC->名前、送信先情報
    ''' settings.xml  - 送信先ローカルPC名、生徒クラス数、回収時間等
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadXML() As Boolean

        '------------------------------------------
        ' pcdata.xmlの読み込み
        '------------------------------------------
        Dim PCNFile As String = Application.StartupPath _
                       & "\" & "pcdata.xml"
        ' The serializer reads and writes the whole array as one root element.
        Dim PCNSerializer As New XmlSerializer(GetType(PCName()))
        Dim srpcdata As FileStream = Nothing

        Try
            srpcdata = New FileStream(PCNFile, FileMode.Open)
            ' On success PCN becomes exactly the array stored in the file, whatever its length.
            PCN = DirectCast(PCNSerializer.Deserialize(srpcdata), PCName())
            srpcdata.Close()
        Catch ex As Exception
            ' srpcdata is still Nothing when opening the file failed, for example when the file is
            ' missing.
            If srpcdata IsNot Nothing Then srpcdata.Close()
            MessageBox.Show("pcdata.xmlの読み込みでエラーが発生しました。" _
                    & vbCrLf & ex.Message, _
                    "エラー", _
                    MessageBoxButtons.OK, _
                    MessageBoxIcon.Error)
            ' Returning here skips settings.xml entirely, so Setting keeps whatever it held
            ' before.
            Return False
        End Try
        srpcdata.Dispose()


        '------------------------------------------
        ' settings.xmlの読み込み
        '------------------------------------------
        Dim SetFile As String = Application.StartupPath _
                           & "\" & "settings.xml"
        Dim SetSerializer As New XmlSerializer(GetType(Settings))
        Dim srset As FileStream = Nothing

        Try
            srset = New FileStream(SetFile, FileMode.Open)
            ' On failure Setting is left unchanged, so at startup it stays the default instance
            ' created in Load.
            Setting = DirectCast(SetSerializer.Deserialize(srset), Settings)
            srset.Close()
        Catch ex As Exception
            If srset IsNot Nothing Then srset.Close()
            MessageBox.Show("settings.xmlの読み込みでエラーが発生しました。" _
                    & vbCrLf & ex.Message, _
                    "エラー", _
                    MessageBoxButtons.OK, _
                    MessageBoxIcon.Error)
            Return False
        End Try
        Return True


    End Function

    ''' <summary>
    ''' 生徒PC設定ファイルの書き込み
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function WriteXMLpcdata() As Boolean
        Dim PCNFile As String = Application.StartupPath _
                       & "\" & "pcdata.xml"
        Dim PCNSerializer As New XmlSerializer(GetType(PCName()))
        ' FileMode.Create truncates an existing pcdata.xml before the array is written.
        Dim srpcdata As FileStream = New FileStream(PCNFile, FileMode.Create)

        Try
            PCNSerializer.Serialize(srpcdata, PCN)
        Catch ex As Exception
            srpcdata.Close()
            Return False
        End Try

        srpcdata.Close()
        Return True

    End Function

    ''' <summary>
    ''' Saves Setting to settings.xml in the startup folder, overwriting any existing file. Returns
    ''' False when serialization throws.
    ''' </summary>
    Public Function WriteXMLsetting() As Boolean
        Dim SetFile As String = Application.StartupPath _
                  & "\" & "settings.xml"
        Dim SetSerializer As New XmlSerializer(GetType(Settings))
        Dim srsetting As FileStream = New FileStream(SetFile, FileMode.Create)

        Try
            SetSerializer.Serialize(srsetting, Setting)
        Catch ex As Exception
            srsetting.Close()
            Return False
        End Try

        srsetting.Close()
        Return True

    End Function

    Private Sub BtnSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetting.Click
        ' Show opens the settings form without blocking this one, so the timer keeps running
        ' meanwhile.
        FSetting.Show()
    End Sub


#End Region

    ''' <summary>
    ''' Repaints the grid for the chosen grade and class. Every cell is reset to white, and then
    ''' each seat listed in Setting.NoMember for that grade and class is painted black.
    ''' </summary>
    Private Sub UpdateNoMember()
        Dim row, col As Integer
        Dim NoMember() As String
        Dim NMSeparator() As Char = {","}
        Dim Num As Integer
        Dim str As String
        For row = 0 To 3
            For col = 0 To 10
                ' This also wipes yellow and gray marks, so changing grade or class discards the
                ' current submission and absence state.
                SeatPanel.Rows(row).Cells(col).Style.BackColor = Color.White
            Next
        Next
        ' The literal "blank" means no missing members. Otherwise the list is comma separated.
        If Setting.NoMember <> "blank" Then
            NoMember = Setting.NoMember.Split(NMSeparator)
            For Each str In NoMember
                ' Each entry is grade digit, class digit, then a two-digit seat, so entries must
                ' be at least four characters long. For example, "1305" blacks out seat 5 of grade
                ' 1, class 3.
                If str.Substring(0, 1) = CmbGrade.Text Then
                    If Val(str.Substring(1, 1)) = Val(CmbClass.Text) Then
                        Num = Val(str.Substring(2, 2))
                        ' Seat 5 gives column Int(4 / 4) = 1 and row 4 Mod 4 = 0, the cell holding
                        ' 5.
                        col = Int((Num - 1) / 4)
                        SeatPanel.Rows((Num - 1) Mod 4).Cells(col).Style.BackColor = Color.Black
                    End If
                End If
            Next
        End If
        Me.SeatPanel.Refresh()

    End Sub

    Private Sub CmbClass_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbClass.SelectedIndexChanged
        UpdateNoMember()
    End Sub

    Private Sub CmbGrade_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbGrade.SelectedIndexChanged
        UpdateNoMember()
    End Sub

    ''' <summary>
    ''' The caption is both the label and the running flag. FormClosing and the folder-error path in
    ''' the tick test it against "停止".
    ''' </summary>
    Private Sub BtnExec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExec.Click

        If BtnExec.Text = "実行" Then       '実行時の処理
            BtnExec.Text = "停止"
            MoveTimer.Enabled = True
            LoopStatus.Text = "実行中"
        Else        '停止時の処理
            BtnExec.Text = "実行"
            MoveTimer.Enabled = False
            LoopStatus.Text = "停止中"
            GetStatus.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' 回収ファイル処理メインルーチン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub MoveTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoveTimer.Tick

        ' A message box shown inside a tick keeps pumping messages, so the timer can fire again
        ' before this tick ends. The status text blocks that second entry.
        If LoopStatus.Text = "回収中" Then     '二重呼び出し対策
            Exit Sub
        End If

        LoopStatus.Text = "回収中"          '二重呼び出し対策

        Dim Count As Integer = 0        '回収件数カウンタ

        '生徒PC数分のループ
        For loop1 As Integer = 1 To CLASSMEMBER

            ' Element 0 becomes the file's new name and element 1 the reject reason. Together they
            ' form the two columns of a MissList item.
            Dim nametmp() As String = New String(1) {}      '更新ファイル名格納用(被り処理対応)

            ' A PC with no destination name set is skipped.
            If PCN(loop1).DstPC <> "" Then      'PC名称が未指定の場合異常終了の事態を避ける

                Dim srcFileNames As String()
                Try
                    ' This reads the UNC share \\DstPC\DstFolder on the student machine.
                    srcFileNames = Directory.GetFiles("\\" & PCN(loop1).DstPC & "\" & PCN(loop1).DstFolder)
                Catch ex As Exception
                    MessageBox.Show("フォルダ：\\" & PCN(loop1).DstPC & "\" & PCN(loop1).DstFolder & _
                                    "の取得でエラーが発生しました。" & vbCrLf & ex.Message, _
                                    "エラー", _
                                    MessageBoxButtons.OK, _
                                    MessageBoxIcon.Error)
                    ' The caption is "停止" while running, so this call flips to the stopped state:
                    ' it turns the timer off and clears the status. Exit Sub then skips the rest
                    ' of the tick.
                    BtnExec_Click("", Nothing)
                    Exit Sub
                End Try

                Dim FullFilePath As String
                For Each FullFilePath In srcFileNames           'ファイルパス分のループ
                    ' Both flags are declared per file, so only the file that set them is listed as
                    ' 同ファイル or 同番号.
                    Dim DuplicationFlag As Boolean = False          '二重処理防止フラグ（ファイル修正の単純化に使用）
                    Dim DoubleFlag As Boolean = False

                    'ファイル名変更処理
                    Try
                        ' The PC's SourcePC tag is appended to the base name. With tag "A",
                        ' 1305.docx becomes 1305_A before any suffix.
                        nametmp(0) = Path.GetFileNameWithoutExtension(FullFilePath) & "_" _
                                   & PCN(loop1).SourcePC

                        ' Dir returns "" when no file matches. A file with the original name
                        ' already in the destination marks this one as a seat-number clash: it is
                        ' tagged "-dbl".
                        If Dir(Setting.DstFolder & "\" _
                                & Path.GetFileNameWithoutExtension(FullFilePath) _
                                & Path.GetExtension(FullFilePath), vbNormal) _
                                <> "" Then
                            nametmp(0) &= "-dbl"
                            DoubleFlag = True
                        End If

                        ' When the new name is taken, numbering starts at _02. For example,
                        ' 1305_A_02.docx, then _03, up to the first free name.
                        If Not File.Exists(Setting.DstFolder & "\" & nametmp(0) & Path.GetExtension(FullFilePath)) Then
                            nametmp(0) &= Path.GetExtension(FullFilePath)
                            File.Move(FullFilePath, Setting.DstFolder & "\" & nametmp(0))
                            ' Count includes every moved file, whether or not it is later
                            ' rejected.
                            Count += 1
                        Else
                            Dim Cnt As Integer = 2
                            Do While File.Exists(Setting.DstFolder & "\" & nametmp(0) & "_" & Cnt.ToString("00") & Path.GetExtension(FullFilePath))
                                Cnt += 1
                            Loop
                            nametmp(0) &= "_" & Cnt.ToString("00") & Path.GetExtension(FullFilePath)
                            File.Move(FullFilePath, Setting.DstFolder & "\" & nametmp(0))
                            Count += 1
                            DuplicationFlag = True
                        End If

                        '----ここから間違い判定処理-------------------------------------------------
                        If IsNumeric(Path.GetFileName(FullFilePath).Substring(0, 4)) = False Then
                            '4桁の数字以下(処理中断)
                            nametmp(1) = "４桁番号でない"
                            ' The file has already been moved by now. The entry holds its
                            ' destination name, so the delete buttons can remove it from
                            ' Setting.DstFolder.
                            MissList.Items.Add(New ListViewItem(nametmp))
                            MissList.Items(MissList.Items.Count - 1).ForeColor = Color.Red
                            Continue For
                        End If

                        ' A numeric fifth character means a seat number longer than four digits.
                        ' In 1305.docx the fifth character is "." and the file passes.
                        If IsNumeric(Path.GetFileName(FullFilePath).Substring(4, 1)) = True Then
                            '番号5桁以上(処理中断)
                            nametmp(1) = "番号5桁以上"
                            MissList.Items.Add(New ListViewItem(nametmp))
                            MissList.Items(MissList.Items.Count - 1).ForeColor = Color.Red
                            Continue For
                        End If
                        '学年/組が間違っている(処理中断)
                        If StrConv(Path.GetFileName(FullFilePath).Substring(0, 1), VbStrConv.Narrow) <> CmbGrade.Text Or _
                           StrConv(Path.GetFileName(FullFilePath).Substring(1, 1), VbStrConv.Narrow) <> CmbClass.Text Then
                            ' Narrow conversion lets full-width digits such as "１３" match the
                            ' half-width combo texts "1" and "3".
                            nametmp(1) = "学年/組 間違い"
                            MissList.Items.Add(New ListViewItem(nametmp))
                            MissList.Items(MissList.Items.Count - 1).ForeColor = Color.Red
                            Continue For
                        End If

                        ' Duplicates and clashes are listed in the default text color, not red,
                        ' and their seat is not marked yellow.
                        If DuplicationFlag = True Then      '重としてマーク(処理は継続)
                            nametmp(1) = "同ファイル"
                            MissList.Items.Add(New ListViewItem(nametmp))
                            Continue For
                        End If

                        If DoubleFlag = True Then       'PCが被ってた場合
                            nametmp(1) = "同番号"
                            MissList.Items.Add(New ListViewItem(nametmp))
                            Continue For
                        End If

                        '番号が間違っている(処理中断)
                        Dim StdNumber As Integer = Val(StrConv(nametmp(0).Substring(2, 2), VbStrConv.Narrow))       'PC番号下2桁抽出
                        ' Seat 10 gives column Int(9 / 4) = 2 and row 9 Mod 4 = 1, the cell that
                        ' holds 10.
                        Dim ColNumber As Integer = Int((StdNumber - 1) / 4)                                         'PC番号->DataGridViewColumn番号
                        ' Only seats 1 to 44 exist in the grid.
                        If StdNumber = 0 Or StdNumber >= 45 Then
                            nametmp(1) = "番号間違い"
                            MissList.Items.Add(New ListViewItem(nametmp))
                            MissList.Items(MissList.Items.Count - 1).ForeColor = Color.Red
                            Continue For
                        End If

                        '欠席者が出席している(処理中断)
                        If SeatPanel.Rows((StdNumber - 1) Mod 4).Cells(ColNumber).Style.BackColor = Color.Gray Then
                            nametmp(1) = "欠席番号"
                            MissList.Items.Add(New ListViewItem(nametmp))
                            MissList.Items(MissList.Items.Count - 1).ForeColor = Color.Red
                            Continue For
                        End If

                        '欠番を受信してしまっている(処理中断)
                        If SeatPanel.Rows((StdNumber - 1) Mod 4).Cells(ColNumber).Style.BackColor = Color.Black Then
                            nametmp(1) = "欠番"
                            MissList.Items.Add(New ListViewItem(nametmp))
                            MissList.Items(MissList.Items.Count - 1).ForeColor = Color.Red
                            Continue For
                        End If

                        ' When TxtExt is empty, ChkExt accepts any extension.
                        If ChkExt(Path.GetExtension(FullFilePath)) = False Then
                            nametmp(1) = "拡張子違い"
                            MissList.Items.Add(New ListViewItem(nametmp))
                            MissList.Items(MissList.Items.Count - 1).ForeColor = Color.Red
                            Continue For
                        End If

                        '----ここから座席猫処理-----------------------------------------------------
                        SeatPanel.Rows((StdNumber - 1) Mod 4).Cells(ColNumber).Style.BackColor = Color.Yellow
                        ' Refreshing here shows each seat turning yellow during a long tick, not
                        ' only when it ends.
                        Me.SeatPanel.Refresh()
                        ' Accepted names collect in the hidden list so this batch can be sorted
                        ' before it is shown.
                        OKListTmp.Items.Add(nametmp(0))

                        '----ここまで-------------------------------------------------------------

                    Catch ex As Exception
                        'ファイル移動中のエラー処理
                        MessageBox.Show("ファイル回収中にエラーが発生しました。" _
                                & vbCrLf & "エラーファイル：" & FullFilePath, _
                                 "エラー", _
                                 MessageBoxButtons.OK, _
                                 MessageBoxIcon.Error)
                        ' The timer stays enabled. Restoring the status lets the next tick run and
                        ' try the remaining files again.
                        LoopStatus.Text = "実行中"
                        Exit Sub
                    End Try

                Next

            End If

        Next

        LoopStatus.Text = "実行中"
        If Count <> 0 Then
            GetStatus.Text = Count.ToString & "ファイル回収しました"
        Else
            GetStatus.Text = ""
        End If


        ' Only this tick's batch is sorted before it is appended after the existing OKList items.
        ' BtnSort reorders the whole list.
        OKListTmp.Sorting = SortOrder.Ascending
        OKListTmp.Sort()


        For Cnt As Integer = 0 To OKListTmp.Items.Count - 1
            OKList.Items.Add(OKListTmp.Items(Cnt).Text)
        Next
        OKListTmp.Items.Clear()

        '回収完了してるか確認
        If CompCheck() = True Then
            ' No white seat is left, because every seat is accepted, absent or missing. Collection
            ' stops and the splash form is shown modally.
            MoveTimer.Enabled = False
            LoopStatus.Text = "停止中"
            GetStatus.Text = ""
            BtnExec.Text = "実行"
            Splash.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' TxtExt holds extensions without dots, separated by commas, and compared case-insensitively.
    ''' For example, "docx,xlsx" accepts ".DOCX". Entries are compared as typed, so a space after a
    ''' comma becomes part of that extension.
    ''' </summary>
    Private Function ChkExt(ByVal Ext As String) As Boolean
        Dim Exts() As String
        Dim ExtSeparator() As Char = {","}
        Dim str As String
        If TxtExt.Text = "" Then
            Return True
        End If
        Exts = TxtExt.Text.Split(ExtSeparator)
        For Each str In Exts
            If "." & str.ToUpper = Ext.ToUpper Then
                Return True
            End If
        Next

        Return False
    End Function

    ''' <summary>
    ''' Gray and black cells count as complete, just like yellow ones.
    ''' </summary>
    Private Function CompCheck() As Boolean
        'すべてのセルが白であればFalseを返す
        For loop3 As Integer = 0 To 10
            For loop4 As Integer = 0 To 3
                If SeatPanel.Rows(loop4).Cells(loop3).Style.BackColor = Color.White Then
                    Return False
                End If
            Next
        Next
        Return True
    End Function


    ''' <summary>
    ''' 間違いファイルからのファイルの削除
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnMissDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMissDel.Click

        '未選択時はエラーメッセージを表示
        If MissList.SelectedItems.Count() = 0 Then
            MessageBox.Show("ファイルが選択されていません", "未選択", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim Loop1 As Integer                        'ループ用変数定義

        '削除処理
        For Loop1 = 0 To MissList.SelectedItems.Count() - 1
            ' The first column holds the name in the destination folder, as set by the tick or by
            ' reset.
            File.Delete(Setting.DstFolder & "\" & MissList.SelectedItems.Item(Loop1).Text)
        Next

        'リストから項目削除
        Loop1 = 0               '0から始める
        ' The index advances only when nothing is removed, because Remove shifts later items down
        ' into the current position.
        Do While Loop1 <= (MissList.Items.Count() - 1)
            If MissList.Items(Loop1).Selected = True Then
                MissList.Items(Loop1).Remove()
            Else
                Loop1 += 1
            End If
        Loop

    End Sub

    Private Sub SeatPanel_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles SeatPanel.CellDoubleClick
        '欠番の設定
        If SeatPanel.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = Color.Gray Then
            ' Double-clicking toggles only between white and gray. Yellow and black cells are left
            ' as they are.
            SeatPanel.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = Color.White
        ElseIf SeatPanel.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = Color.White Then
            SeatPanel.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = Color.Gray
        End If
        ' Clearing the current cell keeps the selection highlight from hiding the new color.
        SeatPanel.CurrentCell = Nothing
    End Sub


    Private Sub SeatPanel_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles SeatPanel.CellMouseUp
        If e.Button = MouseButtons.Right Then
            ' Selecting the cell under a right-click gives the context menu items a cell in
            ' SelectedCells(0).
            SeatPanel.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = True
        End If
    End Sub

    Private Sub SubMenuOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubMenuOff.Click
        ' A right-click on a cell selects one first. One beside the cells selects none, and the menu then does nothing.
        If SeatPanel.SelectedCells.Count = 0 Then Exit Sub
        SeatPanel.Rows(SeatPanel.SelectedCells.Item(0).RowIndex).Cells(SeatPanel.SelectedCells.Item(0).ColumnIndex).Style.BackColor = Color.White
    End Sub


    Private Sub SubMenuAbs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubMenuAbs.Click
        If SeatPanel.SelectedCells.Count = 0 Then Exit Sub
        ' Gray marks the seat absent, so a file that later arrives from it is rejected.
        SeatPanel.Rows(SeatPanel.SelectedCells.Item(0).RowIndex).Cells(SeatPanel.SelectedCells.Item(0).ColumnIndex).Style.BackColor = Color.Gray
    End Sub

    Private Sub SubMenuDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim SeatAssgn As Integer = SeatPanel.SelectedCells.Item(0).RowIndex * 10 + SeatPanel.SelectedCells.Item(0).ColumnIndex + 1
        Dim Loop1 As Integer
        For Loop1 = 0 To OKList.Items.Count - 1
            If InStr(OKList.Items(Loop1).Text, PCN(SeatAssgn).SourcePC.ToString & ".", CompareMethod.Text) Then 'ファイル名一致
                File.Delete(Setting.DstFolder & "\" & OKList.Items(Loop1).Text)
                OKList.Items(Loop1).Remove()
            End If
        Next
    End Sub

    ''' <summary>
    ''' （正式）削除処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnOKDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOKDel.Click

        '未選択時はエラーメッセージを表示
        If OKList.SelectedItems.Count() = 0 Then
            MessageBox.Show("ファイルが選択されていません", "未選択", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If MessageBox.Show("選択されたファイルを削除します。よろしいですか？", _
                           "確認", _
                           MessageBoxButtons.YesNo, _
                           MessageBoxIcon.Question _
                ) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim Loop1 As Integer
        '削除処理
        For Loop1 = 0 To OKList.SelectedItems.Count() - 1
            ' The confirmation above is the only guard before the files are deleted from disk.
            File.Delete(Setting.DstFolder & "\" & OKList.SelectedItems.Item(Loop1).Text)
        Next

        'リストから項目削除
        Loop1 = 0
        Do While Loop1 <= (OKList.Items.Count() - 1)
            If OKList.Items(Loop1).Selected = True Then
                OKList.Items(Loop1).Remove()
            Else
                Loop1 += 1
            End If
        Loop

    End Sub

    Private Sub BtnConv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnConv.Click

        Dim Loop1 As Integer
        Dim tmpName As String
        Dim convName As String

        'ファイル名変換処理
        For Loop1 = 0 To OKList.Items.Count() - 1
            tmpName = OKList.Items.Item(Loop1).Text
            ' Only names that contain wide characters are changed. Spaces are removed only from
            ' those names.
            If tmpName <> StrConv(tmpName, VbStrConv.Narrow) Then       '半角と異なる場合
                convName = StrConv(tmpName, VbStrConv.Narrow)           '半角に変換
                convName = convName.Replace(" ", "")            '半角スペース排除
                convName = convName.Replace("　", "")           '全角スペース排除
                ' For example, "１３０５ _A.docx" becomes "1305_A.docx", and the rename happens only
                ' if no file of that name exists yet.
                If Dir(Setting.DstFolder & "\" & convName, vbNormal) = "" Then    '変換後同名ファイル存在チェック
                    OKList.Items.Item(Loop1).Text = convName
                    ' The item text is updated first, so the move uses the converted name as its
                    ' target.
                    File.Move(Setting.DstFolder & "\" & tmpName, Setting.DstFolder & "\" & OKList.Items.Item(Loop1).Text)
                Else
                    MessageBox.Show("ファイル:" & OKList.Items.Item(Loop1).Text & _
                                    "は、半角に変換するとファイルが重複します。変換を行いません。", _
                                    "重複ファイル", _
                                    MessageBoxButtons.OK, _
                                    MessageBoxIcon.Warning)
                End If
            End If
        Next

    End Sub

    Private Sub BtnSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSort.Click
        Dim Loop1 As Integer
        For Loop1 = 0 To OKList.Items.Count - 1
            ' The hidden list does the ascending sort by text. OKList is then refilled from it in
            ' that order.
            OKListTmp.Items.Add(OKList.Items(Loop1).Text)
        Next
        OKListTmp.Sorting = SortOrder.Ascending
        OKListTmp.Sort()
        OKList.Items.Clear()
        For Loop1 = 0 To OKListTmp.Items.Count - 1
            OKList.Items.Add(OKListTmp.Items(Loop1).Text)
        Next
        OKListTmp.Items.Clear()
        Me.OKList.Refresh()
    End Sub

    Private Sub BtnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReset.Click

        '座席クリア
        For loop1 As Integer = 0 To 3
            For loop2 As Integer = 0 To 10
                ' Black and gray are kept, so only yellow seats return to white before the folder
                ' is scanned again.
                If SeatPanel.Rows(loop1).Cells(loop2).Style.BackColor <> Color.Black And _
                   SeatPanel.Rows(loop1).Cells(loop2).Style.BackColor <> Color.Gray Then
                    SeatPanel.Rows(loop1).Cells(loop2).Style.BackColor = Color.White
                End If
            Next
        Next

        'リストとリストビューをクリア
        OKList.Clear()
        MissList.Items.Clear()

        'ファイルリスト作成
        Dim srcFileNames As String() = Directory.GetFiles(Setting.DstFolder & "\")
        ' Element 0 is the file name and element 1 the reject reason for each MissList item.
        Dim wsplit(2) As String
        Dim FullFilePath As String
        For Each FullFilePath In srcFileNames           'ファイルパス分のループ

            wsplit(0) = Path.GetFileName(FullFilePath)

            '間違いファイル再設定

            '4桁の数字以下(処理中断)
            If Len(wsplit(0)) < 4 OrElse IsNumeric(wsplit(0).Substring(0, 4)) = False Then
                ' OrElse skips the Substring call for names shorter than four characters.
                wsplit(1) = "４桁番号でない"
                MissList.Items.Add(New ListViewItem(wsplit))
                MissList.Items(MissList.Items.Count - 1).ForeColor = Color.Red
                Continue For
            End If

            '番号5桁以上(処理中断)
            If IsNumeric(Mid(wsplit(0), 5, 1)) = True Then
                ' Mid is 1-based, so position 5 is the same character the tick reads with
                ' Substring(4, 1).
                wsplit(1) = "番号５桁以上"
                MissList.Items.Add(New ListViewItem(wsplit))
                MissList.Items(MissList.Items.Count - 1).ForeColor = Color.Red
                Continue For
            End If

            '学年/組が間違っている(処理中断)
            If StrConv(wsplit(0).Substring(0, 1), VbStrConv.Narrow) <> CmbGrade.Text Or _
               StrConv(wsplit(0).Substring(1, 1), VbStrConv.Narrow) <> CmbClass.Text Then
                wsplit(1) = "学年/組 間違い"
                MissList.Items.Add(New ListViewItem(wsplit))
                MissList.Items(MissList.Items.Count - 1).ForeColor = Color.Red
                Continue For
            End If

            '重複を確認
            If IsNumeric(Path.GetFileNameWithoutExtension(FullFilePath).Substring(Path.GetFileNameWithoutExtension(FullFilePath).Length - 2)) = True _
             And Path.GetFileNameWithoutExtension(FullFilePath).Substring(Path.GetFileNameWithoutExtension(FullFilePath).Length - 3, 1) = "_" _
             And InStr(Path.GetFileNameWithoutExtension(FullFilePath), "_") < Path.GetFileNameWithoutExtension(FullFilePath).Length - 2 Then
                ' Numbered copies have a trailing _NN and an earlier underscore. 1305_A_02
                ' matches: the first "_" is at position 5, which is below 9 - 2 = 7. 1305_02
                ' fails, because 5 is not below 5.
                wsplit(1) = "同ファイル"
                MissList.Items.Add(New ListViewItem(wsplit))
                Continue For
            End If

            ' The "-dbl" tag given by the tick marks a seat-number clash anywhere in the name.
            If InStr(wsplit(0), "-dbl") > 0 Then       'PCが被ってた場合
                wsplit(1) = "同番号"
                MissList.Items.Add(New ListViewItem(wsplit))
                Continue For
            End If

            '番号が間違っている(処理中断)
            Dim StdNumber As Integer = Val(StrConv(wsplit(0).Substring(2, 2), VbStrConv.Narrow))       'PC番号下2桁抽出
            Dim ColNumber As Integer = Int((StdNumber - 1) / 4)                                         'PC番号->DataGridViewColumn番号
            If StdNumber = 0 Or StdNumber >= 45 Then
                wsplit(1) = "番号間違い"
                MissList.Items.Add(New ListViewItem(wsplit))
                MissList.Items(MissList.Items.Count - 1).ForeColor = Color.Red
                Continue For
            End If

            '欠席者が出席している(処理中断)
            If SeatPanel.Rows((StdNumber - 1) Mod 4).Cells(ColNumber).Style.BackColor = Color.Gray Then
                wsplit(1) = "欠席番号"
                MissList.Items.Add(New ListViewItem(wsplit))
                MissList.Items(MissList.Items.Count - 1).ForeColor = Color.Red
                Continue For
            End If

            '欠番を受信してしまっている(処理中断)
            If SeatPanel.Rows((StdNumber - 1) Mod 4).Cells(ColNumber).Style.BackColor = Color.Black Then
                wsplit(1) = "欠番"
                MissList.Items.Add(New ListViewItem(wsplit))
                MissList.Items(MissList.Items.Count - 1).ForeColor = Color.Red
                Continue For
            End If

            '拡張子確認
            If ChkExt(Path.GetExtension(FullFilePath)) = False Then
                wsplit(1) = "拡張子違い"
                MissList.Items.Add(New ListViewItem(wsplit))
                MissList.Items(MissList.Items.Count - 1).ForeColor = Color.Red
                Continue For
            End If

            ' Files that pass every check mark their seat yellow again, rebuilding the grid from
            ' what is on disk.
            SeatPanel.Rows((StdNumber - 1) Mod 4).Cells(ColNumber).Style.BackColor = Color.Yellow
            OKList.Items.Add(wsplit(0))

        Next
        Me.SeatPanel.Refresh()

    End Sub


    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click

        '終了処理
        Me.Close()

    End Sub

    Private Sub SubMenuOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubMenuOn.Click
        If SeatPanel.SelectedCells.Count = 0 Then Exit Sub
        SeatPanel.Rows(SeatPanel.SelectedCells.Item(0).RowIndex).Cells(SeatPanel.SelectedCells.Item(0).ColumnIndex).Style.BackColor = Color.Yellow
    End Sub

    Private Sub BtnMissDelAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMissDelAll.Click

        If MessageBox.Show("間違いファイルをすべて削除しますか？", _
                           "削除確認", _
                           MessageBoxButtons.YesNo, _
                           MessageBoxIcon.Question _
                ) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim Loop1 As Integer
        For Loop1 = 0 To MissList.Items.Count - 1
            File.Delete(Setting.DstFolder & "\" & MissList.Items(Loop1).Text)
        Next

        MissList.Items.Clear()

    End Sub


    Private Sub BtnStatusCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStatusCopy.Click

        Dim resultstr As String = ""

        ' Columns are the outer loop, so lines come out in seat order: column 0, rows 0 to 3,
        ' gives seats 1 to 4. A cell of any other color adds only an empty line.
        For loopcol As Integer = 0 To 10
            For looprow As Integer = 0 To 3
                Dim cellcolor As Color = SeatPanel.Rows(looprow).Cells(loopcol).Style.BackColor
                If cellcolor = Color.White Then
                    resultstr &= "未提出"
                ElseIf cellcolor = Color.Yellow Then
                    resultstr &= "OK"
                ElseIf cellcolor = Color.Black Then
                    resultstr &= "-"
                ElseIf cellcolor = Color.Gray Then
                    resultstr &= "欠"
                End If
                resultstr &= vbCrLf
            Next
        Next

        ' The result is one line per seat, 44 lines in all, ready to paste into a column.
        Clipboard.SetDataObject(resultstr)

        MessageBox.Show("提出状況をクリップボードに記録しました。", _
                        "記録完了", _
                        MessageBoxButtons.OK, _
                        MessageBoxIcon.Information)

    End Sub

    Private Sub SeatPanel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SeatPanel.Click
        ' Clearing the current cell keeps the selection highlight from covering a seat's color.
        SeatPanel.CurrentCell = Nothing
    End Sub

    Private Sub FMain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' The grid selects its first cell when first shown. Clearing it leaves seat 1's color
        ' visible.
        SeatPanel.CurrentCell = Nothing
    End Sub
End Class
