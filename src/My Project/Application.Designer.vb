Namespace My

    ''' <summary>
    ''' The program's start: Form1 is the main window, and the program ends when it closes.
    ''' </summary>
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            ' コードページ932の外字領域(F040～F9FC)を、Windowsと同じく U+E000～U+E757 に対応させます
            Global.System.Text.Encoding.RegisterProvider(Global.System.Text.CodePagesEncodingProvider.Instance)
            Me.MainForm = Global.ShiftJISGaiji2MJCharacter_110.Form1
        End Sub

    End Class

End Namespace
