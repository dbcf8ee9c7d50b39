''' <summary>The main window's jobs beside the collection itself.</summary>
Public Class MainWindowTests
    Implements IDisposable

    ''' <summary>
    ''' The unused numbers are 1107 and 1210. Seat 7 is blacked for class 1 and seat 10 for class 2.
    ''' </summary>
    Public Sub New()
        Configure("1107,1210")
        Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Quit()
    End Sub

    ''' <summary>Puts files into 保存先 and lists them, as a collection leaves them.</summary>
    Private Sub Collected(ByVal list As Func(Of ListView), ByVal ParamArray names() As String)
        For Each name In names
            File.WriteAllText(DstFolder & "/" & name, "")
            ' The second column holds a reason, so the same helper fills either list. The file is
            ' also written to 保存先, so buttons that act on disk find it.
            Ui(Sub() list().Items.Add(New ListViewItem({name, "同番号"})))
        Next
    End Sub

    <Fact>
    Sub ChoosingAClassWhitensEverySeatAndBlacksOutThatClassesUnusedNumbers()
        Ui(Sub()
               Seat(3).Style.BackColor = Color.Yellow
               ' Choosing class 2 whitens the yellow seat 3 and class 1's unused seat 7, then
               ' blacks seat 10 for 1210.
               Main.CmbClass.SelectedItem = "2"
               Assert.Equal(Color.White, Seat(3).Style.BackColor)
               Assert.Equal(Color.White, Seat(7).Style.BackColor)
               Assert.Equal(Color.Black, Seat(10).Style.BackColor)
           End Sub)
    End Sub

    <Fact>
    Sub DoubleClickTogglesAbsenceAndTheMenuSetsEachMark()
        Ui(Sub()
               ' Seat 5 is toggled twice and seat 7 once. One double-click turns a white seat gray
               ' and leaves a black unused seat black. The second double-click restores the seat.
               For Each number In {5, 5, 7}
                   Dim cell = Seat(number)
                   Raise(Main.SeatPanel, "CellDoubleClick", New DataGridViewCellEventArgs(cell.ColumnIndex, cell.RowIndex))
                   Assert.Equal(If(number = 7, Color.Black, Color.Gray), cell.Style.BackColor)
                   Raise(Main.SeatPanel, "CellDoubleClick", New DataGridViewCellEventArgs(cell.ColumnIndex, cell.RowIndex))
               Next
               Assert.Equal(Color.White, Seat(5).Style.BackColor)
               ' Column 2, row 1 is seat 10, since seats run down four-row columns: (10-1)\4 = 2
               ' and (10-1) Mod 4 = 1. The right-button mouse-up aims the menu items at it.
               Raise(Main.SeatPanel, "CellMouseUp", New DataGridViewCellMouseEventArgs(2, 1, 5, 5, New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0)))
               Main.SubMenuAbs.PerformClick()
               Assert.Equal(Color.Gray, Seat(10).Style.BackColor)
               Main.SubMenuOn.PerformClick()
               Assert.Equal(Color.Yellow, Seat(10).Style.BackColor)
               Main.SubMenuOff.PerformClick()
               Assert.Equal(Color.White, Seat(10).Style.BackColor)
               ' With no cell selected, the three menu items change nothing, so seat 10 keeps the
               ' white that SubMenuOff gave it.
               Main.SeatPanel.ClearSelection()
               For Each item In {Main.SubMenuOff, Main.SubMenuOn, Main.SubMenuAbs}
                   item.PerformClick()
               Next
               Assert.Equal(Color.White, Seat(10).Style.BackColor)
           End Sub)
    End Sub

    <Fact>
    Sub SortSortsTheAcceptedFiles()
        ' The names are listed out of order so the sort has work to do.
        Collected(Function() Main.OKList, "1103_PC03.txt", "1101_PC01.txt", "1102_PC02.txt")
        Ui(Sub()
               Main.BtnSort.PerformClick()
               Assert.Equal({"1101_PC01.txt", "1102_PC02.txt", "1103_PC03.txt"}, Texts(Main.OKList))
           End Sub)
    End Sub

    <Fact>
    Sub FullWidthNamesBecomeNarrowWithoutSpacesUnlessThatNameIsTaken()
        ' Full-width letters, digits and the full-width space are narrowed and the space dropped.
        ' 1102ａ narrows to a name that already exists, so one 重複ファイル dialog appears and that file
        ' keeps its full-width name in the list and on disk.
        Collected(Function() Main.OKList, "1101ｒｅｐｏｒｔ　１_PC01.txt", "1102ａ_PC02.txt")
        File.WriteAllText(DstFolder & "/1102a_PC02.txt", "")
        Assert.Equal({"重複ファイル"}, Press(Sub() Main.BtnConv.PerformClick(), DialogResult.OK))
        Ui(Sub() Assert.Equal({"1101report1_PC01.txt", "1102ａ_PC02.txt"}, Texts(Main.OKList)))
        Assert.True(File.Exists(DstFolder & "/1101report1_PC01.txt"))
        Assert.True(File.Exists(DstFolder & "/1102ａ_PC02.txt"))
    End Sub

    <Fact>
    Sub DeletingAcceptedFilesAsksAndDeletesTheSelectedOnes()
        Collected(Function() Main.OKList, "1101_PC01.txt", "1102_PC02.txt")
        ' With nothing selected, BtnOKDel only warns. After the first row is selected it asks, and
        ' Yes removes that file from the list and the disk.
        Assert.Equal({"未選択"}, Press(Sub() Main.BtnOKDel.PerformClick(), DialogResult.OK))
        Ui(Sub() Main.OKList.Items(0).Selected = True)
        Assert.Equal({"確認"}, Press(Sub() Main.BtnOKDel.PerformClick(), DialogResult.Yes))
        Ui(Sub() Assert.Equal({"1102_PC02.txt"}, Texts(Main.OKList)))
        Assert.Equal({DstFolder & "/1102_PC02.txt"}, Directory.GetFiles(DstFolder))
    End Sub

    <Fact>
    Sub DeletingMisnamedFilesDeletesTheSelectedOnesOrAllAfterAsking()
        Collected(Function() Main.MissList, "abcd_PC01.txt", "2101_PC02.txt", "1100_PC03.txt")
        Assert.Equal({"未選択"}, Press(Sub() Main.BtnMissDel.PerformClick(), DialogResult.OK))
        Ui(Sub()
               Main.MissList.Items(1).Selected = True
               ' Deleting selected misnamed files asks nothing: only the second row and its file
               ' go.
               Main.BtnMissDel.PerformClick()
               Assert.Equal({"abcd_PC01.txt", "1100_PC03.txt"}, Texts(Main.MissList))
           End Sub)
        Assert.False(File.Exists(DstFolder & "/2101_PC02.txt"))
        ' BtnMissDelAll asks once, then empties both the list and the target folder.
        Assert.Equal({"削除確認"}, Press(Sub() Main.BtnMissDelAll.PerformClick(), DialogResult.Yes))
        Ui(Sub() Assert.Empty(Main.MissList.Items))
        Assert.Empty(Directory.GetFiles(DstFolder))
    End Sub

    <Fact>
    Sub ResetClearsTheSubmissionMarksAndRebuildsBothListsFromTheTargetFolder()
        ' The names cover each rule again. 1103_03.txt is expected among the accepted, and with
        ' only txt allowed, the .docx is rejected for its extension.
        For Each name In {"1101_PC01.txt", "1103_03.txt", "1105_PC05.docx", "abcd_PC01.txt", "11021_PC02.txt", "1203_PC03.txt", "1104_PC04_02.txt",
                          "1104_PC04-dbl.txt", "1100_PC06.txt", "1106_PC07.txt", "1107_PC08.txt"}
            File.WriteAllText(DstFolder & "/" & name, "")
        Next
        Ui(Sub()
               Seat(2).Style.BackColor = Color.Yellow
               Seat(6).Style.BackColor = Color.Gray
               Main.TxtExt.Text = "txt"
               ' Reset clears yellow seat 2 but keeps the gray absence on seat 6 and the black
               ' unused seat 7. It then relights seats 1 and 3 from the accepted names.
               Main.BtnReset.PerformClick()
               Assert.Equal({"1101_PC01.txt", "1103_03.txt"}, Texts(Main.OKList).OrderBy(Function(s) s))
               Assert.Equal(Color.Yellow, Seat(1).Style.BackColor)
               Assert.Equal(Color.Yellow, Seat(3).Style.BackColor)
               Assert.Equal(Color.White, Seat(2).Style.BackColor)
               Assert.Equal(Color.Gray, Seat(6).Style.BackColor)
               Assert.Equal(Color.Black, Seat(7).Style.BackColor)
           End Sub)
        ' List order is not asserted, so both sides are compared sorted by ordinal. Here the
        ' five-digit reason is expected with a full-width ５.
        Assert.Equal({"1100_PC06.txt 番号間違い", "11021_PC02.txt 番号５桁以上", "1104_PC04-dbl.txt 同番号", "1104_PC04_02.txt 同ファイル",
                      "1105_PC05.docx 拡張子違い", "1106_PC07.txt 欠席番号", "1107_PC08.txt 欠番", "1203_PC03.txt 学年/組 間違い",
                      "abcd_PC01.txt ４桁番号でない"}, Missed.OrderBy(Function(s) s, StringComparer.Ordinal))
    End Sub

    <Fact>
    Sub RecordPutsEachSeatsMarkOnTheClipboard()
        Ui(Sub()
               Seat(1).Style.BackColor = Color.Yellow
               Seat(2).Style.BackColor = Color.Gray
           End Sub)
        ' The marks are yellow OK, gray 欠, white 未提出 and black -, which is why the seventh entry
        ' is - for the unused 1107.
        Assert.Equal({"記録完了"}, Press(Sub() Main.BtnStatusCopy.PerformClick(), DialogResult.OK))
        ' The split gives 45 pieces: 44 seats and the piece after the last CRLF, so index 43 is
        ' seat 44.
        Dim lines = Ui(Function() Clipboard.GetText()).Split({vbCrLf}, StringSplitOptions.None)
        Assert.Equal(45, lines.Length)
        Assert.Equal({"OK", "欠", "未提出", "未提出", "未提出", "未提出", "-", "未提出"}, lines.Take(8))
        Assert.Equal("未提出", lines(43))
    End Sub

    <Fact>
    Sub CloseAsksFirstAndNoKeepsTheWindowAndTheCollectionRunning()
        Ui(Sub() Main.BtnExec.PerformClick())
        ' No to 終了 leaves the window shown and the timer enabled. Yes ends the program's thread,
        ' and Ended waits up to ten seconds for that.
        Assert.Equal({"終了"}, Press(Sub() Main.BtnClose.PerformClick(), DialogResult.No))
        Ui(Sub()
               Assert.True(Main.Visible)
               Assert.True(Main.MoveTimer.Enabled)
           End Sub)
        Assert.Equal({"終了"}, Press(Sub() Main.BtnClose.PerformClick(), DialogResult.Yes))
        Assert.True(Ended())
    End Sub

    <Fact>
    Sub SettingOpensTheSettingsWindowModeless()
        Ui(Sub()
               ' BtnSetting shows the default FSetting instance without blocking, filled from
               ' settings.xml.
               Main.BtnSetting.PerformClick()
               Dim settings = Anakuma.My.MyProject.Forms.FSetting
               Assert.True(settings.Visible)
               Assert.False(settings.Modal)
               Assert.Equal("3", settings.TxtClassNum.Text)
           End Sub)
    End Sub

End Class
