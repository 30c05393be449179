''' <summary>
''' Checks that startup shows the main window with its default font label and no message box.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub MainWindowOpensWithItsTablesLoaded()
        Program.Run(Sub(f)
                        Assert.True(f.Visible)
                        Assert.Equal("[フォント名] IPAmj明朝 24", f.lbFont.Text)
                    End Sub)
        Assert.Empty(Program.Messages)
    End Sub

End Class
