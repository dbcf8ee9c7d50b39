''' <summary>The timed collection (MoveTimer_Tick), its name rules and its end.</summary>
Public Class CollectionTests
    Implements IDisposable

    Public Sub New()
        Configure()
        Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Quit()
    End Sub

    Private Function Seat(ByVal number As Integer) As DataGridViewCell
        Return Main.SeatPanel.Rows((number - 1) Mod 4).Cells((number - 1) \ 4)
    End Function

    <Fact>
    Sub CollectingTheLastWhiteSeatStopsCollectionAndOpensSplash()
        For number As Integer = 2 To 44
            If number <> 7 Then Ui(Sub() Seat(number).Style.BackColor = Color.Gray)
        Next
        File.WriteAllText(Share(3) & "/1101.txt", "")
        Ui(Sub() Main.BtnExec.PerformClick())
        Dim captions = Press(Sub() Raise(Main.MoveTimer, "Tick", EventArgs.Empty), DialogResult.OK)
        Assert.Equal({"回収完了"}, captions)
        Ui(Sub()
               Assert.Equal(Color.Yellow, Seat(1).Style.BackColor)
               Assert.Equal({"1101_PC03.txt"}, Main.OKList.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
               Assert.False(Main.MoveTimer.Enabled)
               Assert.Equal("実行", Main.BtnExec.Text)
               Assert.Equal("停止中", Main.LoopStatus.Text)
           End Sub)
    End Sub

End Class
