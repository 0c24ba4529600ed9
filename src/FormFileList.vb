' Modal file picker: ChooseFile stores the folder, pattern, recursion and extension options in
' fields, then ShowDialog raises Load, which fills the list view from those fields. Files are
' gathered, optionally from every subfolder, sorted by bare file name, and each item shows only
' the name while keeping the full path. OK or Enter accepts only a selected item whose file still
' exists. ChooseFile then returns that path, or an empty string on cancel.
Option Strict On
Option Explicit On 

Public Class FormFileList

    ''' <summary>
    ''' Orders full paths by file name alone, ignoring folder and case. For "C:\b\Alpha.txt" and
    ''' "C:\a\beta.txt", ALPHA.TXT is less than BETA.TXT, so Compare returns -1 and the first path
    ''' sorts first even though its folder does not.
    ''' </summary>
    Private Class FilenameComparer
        Implements System.Collections.IComparer

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
            Dim strX As String
            Dim strY As String

            strX = System.IO.Path.GetFileName(CStr(x)).ToUpper
            strY = System.IO.Path.GetFileName(CStr(y)).ToUpper
            If strX > strY Then
                Return 1
            ElseIf strX < strY Then
                Return (-1)
            End If
            Return 0
        End Function
    End Class

    ''' <summary>
    ''' Set by ChooseFile before the dialog opens and read by LoadFiles during Load.
    ''' </summary>
    Private m_Path As String
    Private m_Pattern As String
    Private m_Recursive As Boolean
    Private m_ShowExtension As Boolean

    Private Sub FormFileList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadFiles()
    End Sub

    Private Sub LoadFiles()
        Dim i As Integer
        Dim sa() As String
        Dim strName As String
        Dim lvi As ListViewItem

        ListViewFileList.BeginUpdate()
        ListViewFileList.Items.Clear()
        sa = LoadFiles(m_Path, m_Pattern, m_Recursive)
        Array.Sort(sa, New FilenameComparer)
        For i = 0 To sa.Length - 1
            strName = System.IO.Path.GetFileName(sa(i))
            ' Entries named icon.lnk, in any letter case, are left out.
            If strName.ToUpper <> "ICON.LNK" Then
                lvi = New ListViewItem
                If m_ShowExtension Then
                    lvi.Text = strName
                Else
                    lvi.Text = System.IO.Path.GetFileNameWithoutExtension(strName)
                End If
                ' The full path is kept in Tag because Text may lack the folder and extension; the
                ' OK handler and ChooseFile read it back.
                lvi.Tag = sa(i)
                ListViewFileList.Items.Add(lvi)
            End If
        Next
        ListViewFileList.EndUpdate()
    End Sub

    ''' <summary>
    ''' Collects matching files in path, then, when recursive, appends each subfolder's results
    ''' depth first, so a folder's own files come before its subfolders' files until the caller
    ''' sorts.
    ''' </summary>
    Private Function LoadFiles(ByVal path As String, ByVal pattern As String, ByVal recursive As Boolean) As String()

        Dim sa() As String
        Dim saSub() As String
        Dim i As Integer

        sa = System.IO.Directory.GetFiles(path, pattern)
        If recursive AndAlso Not (sa Is Nothing) Then
            Dim saDir() As String
            saDir = System.IO.Directory.GetDirectories(path)
            For i = 0 To saDir.Length - 1
                saSub = LoadFiles(saDir(i), pattern, recursive)
                If (Not saSub Is Nothing) AndAlso (saSub.Length > 0) Then
                    Dim n As Integer
                    n = sa.Length
                    ' Grows sa and copies the subfolder results in from the old length n; 3 files
                    ' plus 2 gives indices 0 to 4, with the new ones at 3 and 4.
                    ReDim Preserve sa(sa.Length + saSub.Length - 1)
                    saSub.CopyTo(sa, n)
                End If
            Next
        End If

        Return sa
    End Function

    Public Function ChooseFile(ByVal caption As String, ByVal path As String, ByVal pattern As String, _
                               Optional ByVal recursive As Boolean = False, _
                               Optional ByVal showExtension As Boolean = True) As String

        m_Path = path
        m_Pattern = pattern
        m_Recursive = recursive
        m_ShowExtension = showExtension
        Me.Text = caption
        ' OK is only set after a selection was found, so SelectedIndices(0) exists here.
        If ShowDialog() = DialogResult.OK Then
            Return CStr(ListViewFileList.Items(ListViewFileList.SelectedIndices(0)).Tag)
        End If
        Return ""
    End Function

    Private Sub MenuItemOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemOK.Click

        Dim strFilename As String
        ' Without a valid selection the dialog stays open, and the message tells an unselected
        ' list apart from an empty one.
        If ListViewFileList.SelectedIndices.Count > 0 Then
            strFilename = CStr(ListViewFileList.Items(ListViewFileList.SelectedIndices(0)).Tag)
            If System.IO.File.Exists(strFilename) Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
            Else
                MessageBox.Show("File not found:" & vbNewLine & strFilename, "Error", _
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            End If
        Else
            If ListViewFileList.Items.Count > 0 Then
                MessageBox.Show("Please select a file", "Error", _
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Else
                MessageBox.Show("No selection", "Erreur", _
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            End If
        End If
    End Sub

    Private Sub MenuItemCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub FormFileList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' force column size AFTER vertical scrollbar creation
        Me.ListViewFileList.Width = Me.ClientSize.Width
        ' Subtracts a vertical scrollbar width and two borders so the single column fits without
        ' horizontal scrolling.
        Me.ColumnHeaderFilename.Width = Me.ClientSize.Width - _
                                        Win32API.GetSystemMetrics(Win32API.SM_CXVSCROLL) - _
                                        SystemInformation.BorderSize.Width * 2
    End Sub

    Private Sub ListViewFileList_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ListViewFileList.KeyPress
        ' Enter confirms like OK.
        If Asc(e.KeyChar) = Keys.Enter Then
            ' we don't want listview to receive this key (to avoid sound...)
            MenuItemOK_Click(Nothing, Nothing)
            e.Handled = True
        End If
    End Sub
End Class
