Public Class SmokeTests
    <Fact>
    Public Sub MessageBoxIsAnswered()
        Ui.Run(Sub()
                   Ui.Messages.Clear()
                   Assert.Equal(MsgBoxResult.Yes, MsgBox("hello", MsgBoxStyle.YesNo))
               End Sub)
        Assert.Equal("hello", Ui.Messages(0))
    End Sub
End Class
