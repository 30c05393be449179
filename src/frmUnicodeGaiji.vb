''' <summary>
''' Empty class body that declares no fields, methods or event handlers of its own.
''' </summary>
Public Class frmUnicodeGaiji

End Class
