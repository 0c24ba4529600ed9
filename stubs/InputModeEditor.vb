' Stand-in for the phone SDK's Microsoft.WindowsCE.Forms input modes: a desktop keyboard has no
' input modes, so setting one has no effect.
Namespace Microsoft.WindowsCE.Forms

    Public Enum InputMode
        AlphaCurrent
    End Enum

    Public NotInheritable Class InputModeEditor
        Public Shared Sub SetInputMode(ByVal control As Control, ByVal mode As InputMode)
        End Sub
    End Class

End Namespace
