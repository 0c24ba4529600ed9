''' <summary>
''' About dialog that shows the running assembly's version on load and closes itself when the OK
''' menu item is clicked.
''' </summary>
Public Class FormAbout


    Private Sub FormAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The version is read from the executing assembly's own metadata rather than a hard-coded
        ' string.
        Me.LabelVersion.Text = "version " & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString()
    End Sub

    Private Sub MenuItemOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemOK.Click
        Me.Close()
    End Sub
End Class
