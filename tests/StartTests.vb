<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' There is no constructor: each test writes and damages its files before starting, and the
''' assembly attribute runs tests one at a time because all share one program thread and folder.
''' </summary>
Public Class StartTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Quit()
    End Sub

    <Fact>
    Sub StartNumbersTheSeatsDownTheColumnsAndBlacksOutTheChosenClassesUnusedNumbers()
        Configure("1107,1210,2103")
        Assert.Empty(Start())
        Ui(Sub()
               Assert.Equal("あなくま v1.0", Main.Text)
               ' Seat 10 sits at row 1, column 2 and seat 44 at row 3, column 10. Only the
               ' selected class's unused number 1107 is blacked.
               Assert.Equal(10, Main.SeatPanel.Rows(1).Cells(2).Value)
               Assert.Equal(44, Main.SeatPanel.Rows(3).Cells(10).Value)
               Assert.Equal({"1", "2", "3"}, Main.CmbClass.Items.Cast(Of String))
               Assert.Equal(Color.Black, Seat(7).Style.BackColor)
               Assert.Equal(Color.White, Seat(10).Style.BackColor)
               Assert.Equal(Color.White, Seat(3).Style.BackColor)
           End Sub)
    End Sub

    <Fact>
    Sub ABrokenOrMissingDataFileShowsAnError()
        Configure()
        ' An unclosed root element makes pcdata.xml unreadable. A missing settings.xml must give
        ' the same error.
        File.WriteAllText(DataFile("pcdata.xml"), "<ArrayOfPCName>")
        Assert.Equal({"エラー"}, Start(DialogResult.OK))
        Quit()
        Configure()
        File.Delete(DataFile("settings.xml"))
        Assert.Equal({"エラー"}, Start(DialogResult.OK))
    End Sub

End Class
