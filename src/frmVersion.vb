''' <summary>
''' Version form that closes itself or opens a fixed web address in the browser; each handler shows
''' any exception as a message box instead of letting it propagate.
''' </summary>
Public Class frmVersion

    Private Sub btClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btClose.Click
        Try

            ' このフォームを閉じます
            Me.Close()

        Catch ex As Exception

            ' エラーメッセージを表示します
            MessageBox.Show(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Passing a URL to Process.Start leaves the choice of browser to the system, so a launch
    ''' failure is caught and shown.
    ''' </summary>
    Private Sub llbHomePage_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llbHomePage.LinkClicked
        Try

            ' ホームページを表示します(ブラウザが起動します)
            Process.Start("http://www.gaiji-tools.example/")

        Catch ex As Exception

            ' エラーメッセージを表示します
            MessageBox.Show(ex.Message)

        End Try
    End Sub

End Class
