Namespace My.Resources

    ''' <summary>
    ''' Typed access to "My Project/Resources.resx".
    ''' </summary>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("ShiftJISGaiji2MJCharacter_110.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Gaiji_03() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Gaiji_03"), Global.System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
