' Decides design time versus run time by testing which fixed suffix ends the full name of the
' assembly that defines Integer; the two checks are independent, so both can return False.
Imports System.Reflection


Namespace Dataset_CHomeConfigUtil

Public Class DesignerUtil
    Public Shared Function IsDesignTime() As Boolean

        Dim coreLibrary As Assembly = GetType(Integer).Assembly

        If coreLibrary IsNot Nothing Then

            ' A full assembly name ends with its public key token, so this matches by signing key
            ' and ignores the version.
            If coreLibrary.FullName.ToUpper.EndsWith("B77A5C561934E089") Then

                Return True

            End If

        End If

        Return False

    End Function

    Public Shared Function IsRunTime() As Boolean

        Dim coreLibrary As Assembly = GetType(Integer).Assembly

        If coreLibrary IsNot Nothing Then

            ' Same test with a different token suffix.
            If coreLibrary.FullName.ToUpper.EndsWith("969DB8053D3322AC") Then

                Return True

            End If

        End If

        Return False

    End Function

End Class

End Namespace
