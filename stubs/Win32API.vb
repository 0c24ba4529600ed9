' Stand-in for the phone's native calls (coredll's GetSystemMetrics, the warm boot and aygshell's
' SHOnPluginDataChange), which can't be had here. GetSystemMetrics answers from this desktop; the
' other two can reboot no phone and notify no phone shell, so each writes one line to standard
' output naming the call.
Public Module Win32API

    Public Const SM_CXVSCROLL As Integer = 2

    Public Function GetSystemMetrics(ByVal nIndex As Integer) As Integer
        If nIndex = SM_CXVSCROLL Then Return SystemInformation.VerticalScrollBarWidth
        Return 0
    End Function

    Public Sub WarmBoot()
        Console.WriteLine("WarmBoot")
    End Sub

    Public Sub SHOnPluginDataChange(ByVal pluginGuid As Guid)
        Console.WriteLine("SHOnPluginDataChange " & pluginGuid.ToString("B"))
    End Sub

End Module
