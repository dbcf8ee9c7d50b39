''' <summary>
''' Edits two groups of settings held on FMain. One group is the general values (class count,
''' destination folder, interval) plus a list of missing numbers; the other is a 44-entry table of
''' source PC, destination PC and destination folder. Load copies the stored values into the text
''' boxes and grids, and the change handlers then mark which group the user touched. OK validates
''' and writes back only the marked groups, saving each through its own FMain write call, and closes
''' the form only when every needed save succeeds. Both grids can also be filled by pasting three
''' tab-separated columns from the clipboard.
''' </summary>
Public Class FSetting
    ''' <summary>
    ''' Index 1 marks the general settings and the missing-number grid as changed, and index 2 marks
    ''' the relation grid; OK saves a group only when its flag is set.
    ''' </summary>
    Private ChgFlag(2) As Boolean

    Private Sub FSetting_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ChgFlag(1) = False
        ChgFlag(2) = False

        ' 全般設定
        TxtClassNum.Text = FMain.Setting.ClassNum.ToString
        TxtDstFolder.Text = FMain.Setting.DstFolder
        TxtInterval.Text = FMain.Setting.IntervalTime.ToString

        '関連づけ設定
        GridRelation.Rows.Clear()
        ' The relation table always gets 44 rows, matching PCN(1) to PCN(44); row i - 1 shows
        ' entry i, and its header shows i.
        For i As Integer = 1 To 44
            GridRelation.Rows.Add()
            GridRelation.Rows(i - 1).Cells(0).Value = FMain.PCN(i).SourcePC
            GridRelation.Rows(i - 1).Cells(1).Value = FMain.PCN(i).DstPC
            GridRelation.Rows(i - 1).Cells(2).Value = FMain.PCN(i).DstFolder
            GridRelation.Rows(i - 1).HeaderCell.Value = i.ToString
        Next

        '欠番設定
        GridNoMember.Rows.Clear()
        ' NoMember is a comma-separated list, or the single word blank when empty; every other
        ' entry must have at least four characters, or Substring throws.
        Dim SpltNo() As String = FMain.Setting.NoMember.Split(",")
        For Each tmp As String In SpltNo
            If tmp <> "blank" Then
                ' Each entry splits into one character, one digit and two digits, so "1205"
                ' becomes the row "1", "2", "5".
                GridNoMember.Rows.Add(tmp.Substring(0, 1), Val(tmp.Substring(1, 1)).ToString, Val(tmp.Substring(2, 2)).ToString)
            End If
        Next

        ' Filling the boxes and grids above raised the change handlers: only the user's own changes count.
        ChgFlag(1) = False
        ChgFlag(2) = False

    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        '入力チェック
        Dim tmp As String = ""

        ' 全般設定
        If ChgFlag(1) = True Then
            '欠番
            For i As Integer = 0 To GridNoMember.RowCount - 1
                ' A row with any empty cell, including one whose cells are still Nothing, is
                ' skipped rather than rejected.
                If GridNoMember.Rows(i).Cells(0).Value <> "" And GridNoMember.Rows(i).Cells(1).Value <> "" And GridNoMember.Rows(i).Cells(2).Value <> "" Then
                    If Not IsNumeric(GridNoMember.Rows(i).Cells(0).Value) Or Not IsNumeric(GridNoMember.Rows(i).Cells(1).Value) Or Not IsNumeric(GridNoMember.Rows(i).Cells(2).Value) Then
                        MessageBox.Show("入力エラーです" & vbCrLf & (i + 1).ToString & "行目", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                    ' Rebuilds the stored entry form, so the row "1", "2", "5" gives "1205,"; the
                    ' trailing comma is removed later.
                    tmp &= Format(Val(GridNoMember.Rows(i).Cells(0).Value), "0") & Format(Val(GridNoMember.Rows(i).Cells(1).Value), "0") & Format(Val(GridNoMember.Rows(i).Cells(2).Value), "00") & ","
                End If
            Next

            'クラス数
            If Not IsNumeric(TxtClassNum.Text) Then
                MessageBox.Show("クラス数の入力エラーです。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            '取得間隔
            If Not IsNumeric(TxtInterval.Text) Then
                MessageBox.Show("取得間隔の入力エラーです。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            '保存先
            If TxtDstFolder.Text = "" Then
                MessageBox.Show("保存先が入っていません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' When no complete row was collected, the list is stored as blank, which Load skips.
            If GridNoMember.RowCount > 1 AndAlso tmp.Length > 0 Then
                tmp = tmp.Substring(0, tmp.Length - 1)  '最後のカンマを削除
                FMain.Setting.NoMember = tmp
            Else
                FMain.Setting.NoMember = "blank"
            End If
            ' The FMain values are replaced before the write below, so they stay changed in memory
            ' even if saving fails.
            FMain.Setting.ClassNum = Val(TxtClassNum.Text)
            FMain.Setting.DstFolder = TxtDstFolder.Text
            FMain.Setting.IntervalTime = Val(TxtInterval.Text)

            'XML書き込み
            If FMain.WriteXMLsetting = False Then
                MessageBox.Show("設定を保存できませんでした。", "保存エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' The class combo is rebuilt with 1 to ClassNum, so a count of 3 gives the items 1, 2
            ' and 3, with 1 selected.
            FMain.CmbClass.Items.Clear()
            For i As Integer = 1 To FMain.Setting.ClassNum
                FMain.CmbClass.Items.Add(i.ToString)
            Next
            FMain.CmbClass.Text = 1
        End If

        '関連づけ
        If ChgFlag(2) = True Then
            ' Every grid row is copied to PCN(i + 1), so row 0 goes to entry 1.
            For i As Integer = 0 To GridRelation.RowCount - 1
                FMain.PCN(i + 1).SourcePC = GridRelation.Rows(i).Cells(0).Value
                FMain.PCN(i + 1).DstPC = GridRelation.Rows(i).Cells(1).Value
                FMain.PCN(i + 1).DstFolder = GridRelation.Rows(i).Cells(2).Value
            Next

            ' This save is reached only after the general save, if one was needed, succeeded; a
            ' failure here keeps the form open with the user's edits.
            If FMain.WriteXMLpcdata = False Then
                MessageBox.Show("設定を保存できませんでした。", "保存エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

        End If

        ' Closes the form whether or not anything changed.
        Me.Dispose()
    End Sub

    Private Sub TxtClassNum_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtClassNum.TextChanged
        ChgFlag(1) = True
    End Sub

    Private Sub TxtDstFolder_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtDstFolder.TextChanged
        ChgFlag(1) = True
    End Sub

    Private Sub TxtInterval_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtInterval.TextChanged
        ChgFlag(1) = True
    End Sub

    Private Sub GridNoMember_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridNoMember.CellValueChanged
        ChgFlag(1) = True
    End Sub

    Private Sub GridNoMember_RowsAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles GridNoMember.RowsAdded
        ChgFlag(1) = True
    End Sub

    Private Sub GridNoMember_RowsRemoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles GridNoMember.RowsRemoved
        ChgFlag(1) = True
    End Sub

    Private Sub GridRelation_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridRelation.CellValueChanged
        ChgFlag(2) = True
    End Sub

    Private Sub BtnCanc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCanc.Click
        Me.Dispose()
    End Sub

    Private Sub BtnFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFolder.Click
        ' Only a confirmed folder choice replaces the text, and that change sets the general flag.
        If FolderDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TxtDstFolder.Text = FolderDlg.SelectedPath
        End If
    End Sub

    Private Sub BtnLoadExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLoadExcel.Click
        Dim Ary() As String
        Dim Row() As String
        Dim cnt As Integer
        Dim DataObj As IDataObject = Clipboard.GetDataObject()
        If DataObj IsNot Nothing AndAlso DataObj.GetDataPresent(DataFormats.Text) Then
            '取り込み
            Ary = CStr(DataObj.GetData(DataFormats.Text)).Split(vbCrLf)
            cnt = 0
            For Each tmp As String In Ary
                If tmp <> vbLf Then
                    Row = tmp.Split(vbTab)
                    ' Each line needs exactly three tab-separated columns; on a bad line, the rows
                    ' already filled stay in place.
                    If UBound(Row) <> 2 Then
                        MessageBox.Show("クリップボードのデータが不正です", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                    ' Removes the line feed left over from the carriage-return split.
                    If Row(0).StartsWith(vbLf) Then Row(0) = Row(0).Substring(1)
                    GridRelation.Rows(cnt).Cells(0).Value = Row(0)
                    GridRelation.Rows(cnt).Cells(1).Value = Row(1)
                    GridRelation.Rows(cnt).Cells(2).Value = Row(2)
                    cnt += 1
                    ' Rows are overwritten from the top, and pasting stops once the grid is full,
                    ' so extra lines are ignored.
                    If cnt >= GridRelation.Rows.Count Then Exit For
                End If
            Next
        Else
            MessageBox.Show("テキスト形式ではありません", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub
    Private Sub BtnLoadExcelNum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLoadExcelNum.Click
        Dim Ary() As String
        Dim Row() As String
        Dim cnt As Integer
        Dim DataObj As IDataObject = Clipboard.GetDataObject()
        If DataObj IsNot Nothing AndAlso DataObj.GetDataPresent(DataFormats.Text) Then
            '取り込み
            Ary = CStr(DataObj.GetData(DataFormats.Text)).Split(vbCrLf)
            ' Writing starts at Rows.Count - 1, so each Rows.Add is expected to place its new row
            ' at index cnt, ahead of the last row.
            cnt = GridNoMember.Rows.Count - 1
            For Each tmp As String In Ary
                If tmp <> vbLf Then
                    Row = tmp.Split(vbTab)
                    If UBound(Row) <> 2 Then
                        MessageBox.Show("クリップボードのデータが不正です", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                    GridNoMember.Rows.Add()
                    GridNoMember.Rows(cnt).Cells(0).Value = Row(0)
                    GridNoMember.Rows(cnt).Cells(1).Value = Row(1)
                    GridNoMember.Rows(cnt).Cells(2).Value = Row(2)
                    cnt += 1
                End If
            Next
        Else
            MessageBox.Show("テキスト形式ではありません", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub BtnRelClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRelClear.Click
        If MessageBox.Show("関連づけをクリアしますか？", "削除確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        ' Clearing the 44 rows raises CellValueChanged, so OK will save the emptied table.
        For i As Integer = 0 To 43
            GridRelation.Rows(i).Cells(0).Value = ""
            GridRelation.Rows(i).Cells(1).Value = ""
            GridRelation.Rows(i).Cells(2).Value = ""
        Next
    End Sub

    Private Sub BtnNoClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNoClear.Click
        If MessageBox.Show("欠番をクリアしますか？", "削除確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        ' Removing the rows sets the general flag, and OK then stores the list as blank.
        GridNoMember.Rows.Clear()

    End Sub
End Class
