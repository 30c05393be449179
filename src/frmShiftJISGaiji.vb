''' <summary>
''' Class whose one handler runs on tb6's MouseHover event; its body is empty, so hovering runs no
''' code.
''' </summary>
Public Class frmShiftJISGaiji

    Private Sub tb6_MouseHover(sender As Object, e As EventArgs) Handles tb6.MouseHover

    End Sub
End Class
