' Modal text prompt: the ShowDialog overload fills caption, prompt and initial text, and only on
' OK writes the edited text back through the ByRef strData, leaving it unchanged on cancel.
Option Strict On
Option Explicit On 

Public Class FormInputBox

    Private m_AllowZeroLength As Boolean

    Public Overloads Function ShowDialog(ByVal prompt As String, ByVal caption As String, ByRef strData As String, _
                               Optional ByVal allowZeroLength As Boolean = False) As DialogResult
        Me.Text = caption
        LabelPrompt.Text = prompt
        Me.TextBoxData.Text = strData
        m_AllowZeroLength = allowZeroLength
        Me.TextBoxData.Focus()
        If MyBase.ShowDialog() = DialogResult.OK Then
            strData = Me.TextBoxData.Text
            Return Windows.Forms.DialogResult.OK
        End If
        Return DialogResult.Cancel
    End Function

    Private Sub MenuItemOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemOK.Click
        ' With an empty box and allowZeroLength False, OK does nothing and the dialog stays open.
        If TextBoxData.Text.Length > 0 Or m_AllowZeroLength Then DialogResult = DialogResult.OK
    End Sub

    Private Sub MenuItemCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub

End Class
