Imports System.Xml.Serialization

''' <summary>The settings window (FSetting), opened by the main window's 設定.</summary>
Public Class SettingsWindowTests
    Implements IDisposable

    ''' <summary>
    ''' The unused numbers are 1107 and 2310, and every test begins with the settings window already
    ''' open.
    ''' </summary>
    Public Sub New()
        Configure("1107,2310")
        Start()
        Ui(Sub() Main.BtnSetting.PerformClick())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Quit()
    End Sub

    ''' <summary>The default FSetting: read it on the program's thread.</summary>
    Private ReadOnly Property Window As FSetting
        Get
            Return Anakuma.My.MyProject.Forms.FSetting
        End Get
    End Property

    Private Function Rows(ByVal grid As DataGridView) As String()
        ' Each row except the new-row placeholder becomes its cells joined by spaces, and a
        ' Nothing cell joins as empty. Three blank cells give two spaces.
        Return grid.Rows.Cast(Of DataGridViewRow).Where(Function(row) Not row.IsNewRow).Select(Function(row) String.Join(" ", row.Cells.Cast(Of DataGridViewCell).Select(Function(cell) cell.Value))).ToArray
    End Function

    Private Function Saved() As Settings
        ' Reads the saved settings back from disk, not from the program's memory.
        Using file As New FileStream(DataFile("settings.xml"), FileMode.Open)
            Return DirectCast(New XmlSerializer(GetType(Settings)).Deserialize(file), Settings)
        End Using
    End Function

    <Fact>
    Sub OpeningShowsTheSettingsTheSeatPCsAndTheUnusedNumbers()
        Ui(Sub()
               Assert.Equal("3", Window.TxtClassNum.Text)
               Assert.Equal(DstFolder, Window.TxtDstFolder.Text)
               Assert.Equal("1", Window.TxtInterval.Text)
               Assert.Equal(44, Window.GridRelation.Rows.Count)
               ' The relation grid has 44 rows, one per seat PC, showing the backslash path as
               ' pcdata.xml stores it.
               Assert.Equal("PC44 tmp\anakuma-tests\pc44 share", Rows(Window.GridRelation)(43))
               ' Each unused number is split into its first digit, its second digit and the number
               ' in its last two digits, so 2310 gives 2, 3, 10.
               Assert.Equal({"1 1 7", "2 3 10"}, Rows(Window.GridNoMember))
           End Sub)
    End Sub

    <Fact>
    Sub SaveWritesBothFilesRebuildsTheClassListAndIsReadBackByTheNextStart()
        Ui(Sub()
               Window.TxtClassNum.Text = "5"
               ' Changing the last cell of the first row to 9 turns 1107 into 1109 when saved.
               Window.GridNoMember.Rows(0).Cells(2).Value = "9"
               Window.GridRelation.Rows(0).Cells(0).Value = "A01"
               Dim closing = Window
               ' OK saves and disposes the window, which is why the reference is kept beforehand,
               ' and refills CmbClass with 1 to 5.
               Window.BtnOK.PerformClick()
               Assert.True(closing.IsDisposed)
               Assert.Equal({"1", "2", "3", "4", "5"}, Main.CmbClass.Items.Cast(Of String))
           End Sub)
        Assert.Equal("1109,2310", Saved.NoMember)
        ' Quitting and starting again reloads both files. The new class count, seat PC A01 and
        ' blacked seat 9 (with 7 now white) prove they were written.
        Quit()
        Start()
        Ui(Sub()
               Assert.Equal(5, Main.Setting.ClassNum)
               Assert.Equal("A01", Main.PCN(1).SourcePC)
               Assert.Equal(Color.Black, Seat(9).Style.BackColor)
               Assert.Equal(Color.White, Seat(7).Style.BackColor)
           End Sub)
    End Sub

    <Fact>
    Sub EachInputErrorIsReportedAndLeavesTheSettingsAndTheWindowAsTheyWere()
        ' Each action makes exactly one input invalid: a letter in an unused-number cell, the
        ' class count, the interval, or an empty target folder.
        Dim errors As New List(Of Action) From {
            Sub() Window.GridNoMember.Rows(1).Cells(1).Value = "x",
            Sub() Window.TxtClassNum.Text = "x",
            Sub() Window.TxtInterval.Text = "x",
            Sub() Window.TxtDstFolder.Text = ""}
        Dim before = File.ReadAllText(DataFile("settings.xml"))
        For Each wrong In errors
            Ui(Sub()
                   ' Every case reopens a fresh window and changes the class count to 4, so a
                   ' partial save of the valid field would show.
                   Window.Close()
                   Main.BtnSetting.PerformClick()
                   Window.TxtClassNum.Text = "4"
                   wrong()
               End Sub)
            ' OK must raise one error, keep the window open and leave the loaded Setting as it
            ' was.
            Assert.Equal({"エラー"}, Press(Sub() Window.BtnOK.PerformClick(), DialogResult.OK))
            Ui(Sub()
                   Assert.True(Window.Visible)
                   Assert.Equal(3, Main.Setting.ClassNum)
                   Assert.Equal("1107,2310", Main.Setting.NoMember)
               End Sub)
        Next
        ' After all four cases the saved text is unchanged.
        Assert.Equal(before, File.ReadAllText(DataFile("settings.xml")))
    End Sub

    <Fact>
    Sub SavingWithNoCompleteUnusedNumberRowWritesBlank()
        Ui(Sub()
               ' Blanking one cell in each row leaves no complete row, and that saves as the
               ' literal blank.
               Window.GridNoMember.Rows(0).Cells(2).Value = ""
               Window.GridNoMember.Rows(1).Cells(0).Value = Nothing
               Window.BtnOK.PerformClick()
           End Sub)
        Assert.Equal("blank", Saved.NoMember)
    End Sub

    <Fact>
    Sub CancelClosesWithoutSaving()
        Dim before = File.ReadAllText(DataFile("settings.xml"))
        Ui(Sub()
               Window.TxtClassNum.Text = "9"
               Dim closing = Window
               ' Cancel disposes the window and changes neither the loaded class count nor the
               ' file.
               Window.BtnCanc.PerformClick()
               Assert.True(closing.IsDisposed)
               Assert.Equal(3, Main.Setting.ClassNum)
           End Sub)
        Assert.Equal(before, File.ReadAllText(DataFile("settings.xml")))
    End Sub

    <Fact>
    Sub BrowsePutsTheChosenFolderIntoTheTarget()
        ' SelectedPath is set first, so answering the folder dialog with OK returns Root.
        Ui(Sub() Window.FolderDlg.SelectedPath = Root)
        Press(Sub() Window.BtnFolder.PerformClick(), DialogResult.OK)
        Ui(Sub() Assert.Equal(Root, Window.TxtDstFolder.Text))
    End Sub

    <Fact>
    Sub PastingSeatPCsFillsTheRowsFromTheTopAndRejectsOtherCellCountsNonTextAndAnEmptyClipboard()
        Ui(Sub()
               Window.TabControl1.SelectedTab = Window.TabRelation
               ' Tab-separated lines of three cells overwrite rows from the top. Row 3 keeps its
               ' configured value.
               Clipboard.SetText("B01" & vbTab & "tmp\b" & vbTab & "s1" & vbCrLf & "B02" & vbTab & "tmp\c" & vbTab & "s2" & vbCrLf)
               Window.BtnLoadExcel.PerformClick()
               Assert.Equal({"B01 tmp\b s1", "B02 tmp\c s2", "PC03 tmp\anakuma-tests\pc03 share"}, Rows(Window.GridRelation).Take(3))
               ' A two-cell line, an image and an empty clipboard each raise one error and leave
               ' the first row as pasted.
               Clipboard.SetText("C01" & vbTab & "tmp\b" & vbCrLf)
           End Sub)
        Assert.Equal({"エラー"}, Press(Sub() Window.BtnLoadExcel.PerformClick(), DialogResult.OK))
        Ui(Sub() Clipboard.SetImage(New Bitmap(1, 1)))
        Assert.Equal({"エラー"}, Press(Sub() Window.BtnLoadExcel.PerformClick(), DialogResult.OK))
        Ui(Sub() Clipboard.Clear())
        Assert.Equal({"エラー"}, Press(Sub() Window.BtnLoadExcel.PerformClick(), DialogResult.OK))
        Ui(Sub()
               Assert.Equal("B01 tmp\b s1", Rows(Window.GridRelation)(0))
               ' An empty first cell is accepted and stored blank.
               Clipboard.SetText(vbTab & "tmp\d" & vbTab & "s3" & vbCrLf)
               Window.BtnLoadExcel.PerformClick()
               Assert.Equal(" tmp\d s3", Rows(Window.GridRelation)(0))
           End Sub)
    End Sub

    <Fact>
    Sub PastingUnusedNumbersAppendsRowsThatSaveAsUnusedNumbersAndAnEmptyClipboardIsAnError()
        Ui(Sub()
               Window.TabControl1.SelectedTab = Window.TabNoMember
               ' These rows are appended after the two existing ones. Saving joins digit, digit
               ' and the two-digit number, so 1,2,3 gives 1203 and 3,1,12 gives 3112.
               Clipboard.SetText("1" & vbTab & "2" & vbTab & "3" & vbCrLf & "3" & vbTab & "1" & vbTab & "12" & vbCrLf)
               Window.BtnLoadExcelNum.PerformClick()
               Assert.Equal(4, Rows(Window.GridNoMember).Length)
               Clipboard.Clear()
           End Sub)
        Assert.Equal({"エラー"}, Press(Sub() Window.BtnLoadExcelNum.PerformClick(), DialogResult.OK))
        Ui(Sub()
               Assert.Equal(4, Rows(Window.GridNoMember).Length)
               Window.BtnOK.PerformClick()
           End Sub)
        Assert.Equal("1107,2310,1203,3112", Saved.NoMember)
    End Sub

    <Fact>
    Sub ClearEmptiesTheSeatPCsAndTheUnusedNumbersAfterAsking()
        Ui(Sub() Window.TabControl1.SelectedTab = Window.TabRelation)
        Assert.Equal({"削除確認"}, Press(Sub() Window.BtnRelClear.PerformClick(), DialogResult.Yes))
        Ui(Sub() Window.TabControl1.SelectedTab = Window.TabNoMember)
        Assert.Equal({"削除確認"}, Press(Sub() Window.BtnNoClear.PerformClick(), DialogResult.Yes))
        Ui(Sub()
               ' After Yes, every seat PC row keeps its place with three empty cells, which join
               ' as two spaces. The unused-number grid loses all its rows.
               Assert.All(Rows(Window.GridRelation), Sub(row) Assert.Equal("  ", row))
               Assert.Empty(Rows(Window.GridNoMember))
           End Sub)
    End Sub

End Class
