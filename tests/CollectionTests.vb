''' <summary>The timed collection (MoveTimer_Tick): its renames, name rules, 拡張子 filter, errors and end.</summary>
Public Class CollectionTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for every test. The constructor writes fresh data files with the
    ''' default unused number 1107, empties every shared folder and the target, and then starts the
    ''' program.
    ''' </summary>
    Public Sub New()
        Configure()
        Start()
    End Sub

    ''' <summary>
    ''' Ends the program's thread after every test, so the next constructor can start a new run on
    ''' the same files.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Quit()
    End Sub

    ''' <summary>
    ''' Calls the timer's protected OnTick directly, so one collection pass runs at once instead of
    ''' after the interval. It answers the dialogs that pass opens and returns their captions.
    ''' </summary>
    Private Function Tick(ByVal ParamArray answers() As DialogResult) As String()
        Return Press(Sub() Raise(Main.MoveTimer, "Tick", EventArgs.Empty), answers)
    End Function

    ''' <summary>Presses 実行 and runs the first tick at once, before the timer's own.</summary>
    Private Function ExecAndTick(ByVal ParamArray answers() As DialogResult) As String()
        ' Both steps run inside one Invoke, so the program's thread can handle no real tick
        ' between the click and the forced one.
        Return Press(Sub()
                         Main.BtnExec.PerformClick()
                         Raise(Main.MoveTimer, "Tick", EventArgs.Empty)
                     End Sub, answers)
    End Function

    <Fact>
    Sub ExecMovesEachSeatPCsFilesIntoTheTargetRenamedAfterThePCAndLightsTheirSeats()
        ' Seat PC 2 holds number 1103 and PC 5 holds 1102. Each target name gets _PC and the
        ' two-digit seat PC. The seat lit is the one for the number's last two digits (1103 gives
        ' seat 3), not the PC's, so seat 5 stays white.
        File.WriteAllText(Share(2) & "/1103.txt", "")
        File.WriteAllText(Share(5) & "/1102.txt", "")
        Ui(Sub()
               Main.BtnExec.PerformClick()
               Assert.Equal("停止", Main.BtnExec.Text)
               Assert.Equal("実行中", Main.LoopStatus.Text)
           End Sub)
        ' No tick is forced here, so the test waits for the timer's own tick to collect both
        ' files.
        WaitFor(Function() Main.GetStatus.Text = "2ファイル回収しました")
        Ui(Sub()
               Assert.Equal({"1102_PC05.txt", "1103_PC02.txt"}, Texts(Main.OKList))
               Assert.Equal(Color.Yellow, Seat(2).Style.BackColor)
               Assert.Equal(Color.Yellow, Seat(3).Style.BackColor)
               Assert.Equal(Color.White, Seat(5).Style.BackColor)
               ' Clicking the same button again stops collection.
               Main.BtnExec.PerformClick()
               Assert.Equal("実行", Main.BtnExec.Text)
               Assert.Equal("停止中", Main.LoopStatus.Text)
               Assert.False(Main.MoveTimer.Enabled)
           End Sub)
        Assert.True(File.Exists(DstFolder & "/1103_PC02.txt"))
        ' The seat PC's folder is left empty, so the file was moved rather than copied.
        Assert.Empty(Directory.GetFiles(Share(2)))
    End Sub

    <Fact>
    Sub MisnamedFilesAreMovedAndListedWithTheirReason()
        ' 1104_PC04 and 1104_PC04_02 already exist, so the incoming 1104 takes suffix _03. The
        ' existing 1105.txt makes the incoming 1105 take -dbl.
        File.WriteAllText(DstFolder & "/1104_PC04.txt", "")
        File.WriteAllText(DstFolder & "/1104_PC04_02.txt", "")
        File.WriteAllText(DstFolder & "/1105.txt", "")
        ' File i goes to seat PC i, so each name breaks one rule in the expected list: letters,
        ' five digits, another grade/class, an existing name, an existing number, number 00, an
        ' absent seat and the unused 1107.
        Dim files = {"abcd.txt", "11021.txt", "1203.txt", "1104.txt", "1105.txt", "1100.txt", "1106.txt", "1107.txt"}
        For pc As Integer = 1 To files.Length
            File.WriteAllText(Share(pc) & "/" & files(pc - 1), "")
        Next
        ' A gray seat marks that number absent, so 1106 is rejected as 欠席番号.
        Ui(Sub() Seat(6).Style.BackColor = Color.Gray)
        Tick()
        Assert.Equal({"abcd_PC01.txt ４桁番号でない", "11021_PC02.txt 番号5桁以上", "1203_PC03.txt 学年/組 間違い",
                      "1104_PC04_03.txt 同ファイル", "1105_PC05-dbl.txt 同番号", "1100_PC06.txt 番号間違い",
                      "1106_PC07.txt 欠席番号", "1107_PC08.txt 欠番"}, Missed())
        Ui(Sub()
               ' Rejected files still count in the collected total, though none is accepted.
               Assert.Empty(Main.OKList.Items)
               Assert.Equal("8ファイル回収しました", Main.GetStatus.Text)
           End Sub)
        Assert.True(File.Exists(DstFolder & "/1104_PC04_03.txt"))
        Assert.True(File.Exists(DstFolder & "/1105_PC05-dbl.txt"))
    End Sub

    <Fact>
    Sub AFullWidthNumberOfTheClassIsAcceptedAndNarrowedByConversion()
        ' Full-width digits count as a number, so １１０３ is accepted and lights seat 3. The file
        ' keeps its full-width name until BtnConv narrows it.
        File.WriteAllText(Share(1) & "/１１０３.txt", "")
        File.WriteAllText(Share(2) & "/１２０４.txt", "")
        Tick()
        Assert.Equal({"１２０４_PC02.txt 学年/組 間違い"}, Missed())
        Ui(Sub()
               Assert.Equal(Color.Yellow, Seat(3).Style.BackColor)
               Assert.Equal({"１１０３_PC01.txt"}, Texts(Main.OKList))
               Main.BtnConv.PerformClick()
           End Sub)
        Assert.True(File.Exists(DstFolder & "/1103_PC01.txt"))
    End Sub

    <Fact>
    Sub TheExtensionBoxAcceptsOnlyItsExtensionsInAnyCase()
        File.WriteAllText(Share(1) & "/1101.docx", "")
        File.WriteAllText(Share(2) & "/1102.pdf", "")
        ' The box takes extensions separated by commas and matches them in any case, so DOCX
        ' accepts .docx.
        Ui(Sub() Main.TxtExt.Text = "txt,DOCX")
        Tick()
        Assert.Equal({"1102_PC02.pdf 拡張子違い"}, Missed())
        Ui(Sub() Assert.Equal({"1101_PC01.docx"}, Texts(Main.OKList)))
    End Sub

    <Fact>
    Sub AnUnreadableSeatFolderShowsAnErrorAndStopsCollection()
        ' Removing seat PC 5's folder makes the pass fail. After its one error dialog the timer is
        ' off and the button is back to 実行.
        Directory.Delete(Share(5))
        Assert.Equal({"エラー"}, ExecAndTick(DialogResult.OK))
        Ui(Sub()
               Assert.False(Main.MoveTimer.Enabled)
               Assert.Equal("実行", Main.BtnExec.Text)
               Assert.Equal("停止中", Main.LoopStatus.Text)
           End Sub)
    End Sub

    <Fact>
    Sub AFileThatFailsShowsAnErrorAndTheNextTickCollectsAgain()
        ' A file named abc, with no extension, makes the first pass fail. Collection stays
        ' running, and the next tick still moves 1102.
        File.WriteAllText(Share(1) & "/abc", "")
        File.WriteAllText(Share(2) & "/1102.txt", "")
        Assert.Equal({"エラー"}, ExecAndTick(DialogResult.OK))
        Tick()
        Ui(Sub()
               Assert.Equal({"1102_PC02.txt"}, Texts(Main.OKList))
               Assert.Equal("実行中", Main.LoopStatus.Text)
           End Sub)
    End Sub

    <Fact>
    Sub CollectingTheLastWhiteSeatStopsCollectionAndOpensSplash()
        Ui(Sub()
               ' Graying seats 2 to 44, except the black unused seat 7, leaves seat 1 as the only
               ' white seat. Collecting 1101 lights it, and the single dialog is captioned 回収完了.
               For number As Integer = 2 To 44
                   If number <> 7 Then Seat(number).Style.BackColor = Color.Gray
               Next
           End Sub)
        File.WriteAllText(Share(3) & "/1101.txt", "")
        Assert.Equal({"回収完了"}, ExecAndTick(DialogResult.OK))
        Ui(Sub()
               Assert.Equal(Color.Yellow, Seat(1).Style.BackColor)
               Assert.Equal({"1101_PC03.txt"}, Texts(Main.OKList))
               Assert.False(Main.MoveTimer.Enabled)
               Assert.Equal("実行", Main.BtnExec.Text)
               Assert.Equal("停止中", Main.LoopStatus.Text)
           End Sub)
    End Sub

End Class
