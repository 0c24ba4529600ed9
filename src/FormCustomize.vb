' Edits the pages of one plugin, stored as rows of the DataTablePlugins and DataTablePages tables
' of a CHomeConfig, in a modal form opened by Execute. A combo box lists the plugin's pages by
' their Order column. Changing the selection first writes the fields of the page still shown back
' to its row with SavePage, then fills the fields from the new row with LoadPage, which also
' decides which fields and menu items can be used. m_PageName names the page the fields belong to,
' and m_IsLoading stops LoadPages from saving while it refills the list. Menu commands create,
' delete, copy and paste through a private tab-separated string, reorder and reload pages, or fill
' the fields from a shortcut, a favorite or a contact, and closing the form saves once more.
Imports System.Drawing.Imaging
Imports Microsoft.WindowsMobile.Forms
Imports System.ComponentModel
Imports Microsoft.WindowsMobile.PocketOutlook

Public Class FormCustomize
    ''' <summary>
    ''' Rows of these tables are changed in place by this form; nothing here copies them or commits
    ''' the changes separately.
    ''' </summary>
    Private m_CHomeConfig As CHomeConfig
    Private m_PluginName As String
    ''' <summary>
    ''' Compared with GUID_SETTINGS_PLUGIN and GUID_CWELCOMECENTER_PLUGIN to choose which fields are
    ''' editable, how new pages are named and whether SavePage writes the plugin-level fields.
    ''' </summary>
    Private m_PluginGuid As String
    ''' <summary>
    ''' SavePage, DeletePage, ReloadPage and OrderPage all find their row through this name, so it
    ''' must change only once the fields hold that page; LoadPage therefore sets it last.
    ''' </summary>
    Private m_PageName As String
    ''' <summary>
    ''' True while LoadPages rebuilds the list, so the SelectedIndexChanged raised by setting
    ''' SelectedIndex loads the page without saving the fields into the row m_PageName still names.
    ''' </summary>
    Private m_IsLoading As Boolean = False
    ''' <summary>
    ''' Holds one page's eight field values, each followed by a tab; an empty string means nothing
    ''' has been copied. Execute empties it on every call.
    ''' </summary>
    Private m_Clipboard As String

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' Binds the form to one plugin, fills the plugin-level fields, loads the page list and shows
    ''' the form modally, so the call returns only after the form has closed. If no plugin row
    ''' matches, only an error box is shown and the form is not opened.
    ''' </summary>
    Public Sub Execute(ByVal pluginName As String, ByVal config As CHomeConfig)
        Dim rows() As System.Data.DataRow
        m_PluginName = pluginName
        m_CHomeConfig = config
        m_Clipboard = ""

        ' The name is passed through Commun.DbStringFormat before it is placed between quotes in
        ' the filter expression; only the first matching row is used.
        rows = m_CHomeConfig.DataTablePlugins.Select("PluginName='" & Commun.DbStringFormat(m_PluginName) & "'")
        If rows.Length > 0 Then
            m_PluginGuid = rows(0)("GUID")

            Me.TextBoxCollapsedTitle.Text = Commun.DbCheckNullString(rows(0)("CollapsedTitle"))
            Me.TextBoxPluginIcons.Text = Commun.DbCheckNullString(rows(0)("IconPaths"))
            ' A DBNull flag is shown unchecked; SavePage treats DBNull the same way when deciding
            ' whether the flag changed.
            If IsDBNull(rows(0)("DisablePageCounter")) Then
                Me.CheckBoxDisablePageCounter.Checked = False
            Else
                Me.CheckBoxDisablePageCounter.Checked = rows(0)("DisablePageCounter")
            End If

            ' LoadPages must run before ShowDialog so the fields already hold the first page when
            ' the form appears.
            LoadPages()
            Me.ShowDialog()
        Else
            MessageBox.Show("Plugin not found: " & pluginName, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        End If
    End Sub

#Region "Form events"
    Private Sub MenuItemDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemDone.Click
        Me.Close()
    End Sub

    Private Sub FormCustomize_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Dim newWidth As Integer
        ' Each field runs from the right of the label to the client edge, less half a scroll bar.
        ' With a client width of 240, a label of 80 and a scroll bar of 13, the / operator gives
        ' 240 - 80 - 6.5 = 153.5, which the Integer assignment rounds to 154.
        newWidth = Me.ClientSize.Width - Me.LabelCollapsedTitle.Width - Win32API.GetSystemMetrics(Win32API.SM_CXVSCROLL) / 2
        Me.TextBoxCollapsedTitle.Width = newWidth
        Me.ComboBoxPage.Width = newWidth
        Me.TextBoxPageTitle.Width = newWidth
        Me.TextBoxText_1.Width = newWidth
        Me.TextBoxText_2.Width = newWidth
        Me.TextBoxActionUrl.Width = newWidth
        Me.TextBoxSoftkey2Text.Width = newWidth
        Me.TextBoxSoftkey2Url.Width = newWidth
        Me.TextBoxPicture.Width = newWidth
    End Sub

    ''' <summary>
    ''' The Closing event is where the edits to the current page are written back; Done only closes
    ''' the form and relies on this handler.
    ''' </summary>
    Private Sub FormCustomize_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        SavePage()
    End Sub
#End Region

#Region "LoadPages, LoadPage"
    ''' <summary>
    ''' Rebuilds the list from the plugin's page rows sorted by Order and selects pageName, or the
    ''' first page when no name matches. Selecting raises SelectedIndexChanged, which calls
    ''' LoadPage; with no pages at all, LoadPage("") is called directly to clear and lock the
    ''' fields.
    ''' </summary>
    Private Sub LoadPages(Optional ByVal pageName As String = "")
        Dim n As Integer, index As Integer = 0
        Dim itemName As String
        Dim dataRows() As System.Data.DataRow

        Cursor.Current = Cursors.WaitCursor
        m_IsLoading = True
        Me.ComboBoxPage.BeginUpdate()
        Me.ComboBoxPage.Items.Clear()
        dataRows = m_CHomeConfig.DataTablePages.Select("PluginName='" & Commun.DbStringFormat(m_PluginName) & "'", "Order")
        For n = 0 To dataRows.Length - 1
            itemName = dataRows(n)("PageName")
            ' index keeps the position Add returned for the matching name; with no match,
            ' including the default "", it stays 0. For pages Page1, Page2, Page3 and pageName
            ' "Page2", index becomes 1.
            If itemName = pageName Then
                index = Me.ComboBoxPage.Items.Add(itemName)
            Else
                Me.ComboBoxPage.Items.Add(itemName)
            End If
        Next n
        Me.ComboBoxPage.EndUpdate()
        If Me.ComboBoxPage.Items.Count > 0 Then
            ' The handler runs LoadPage while m_IsLoading is still True, so it does not save
            ' first.
            Me.ComboBoxPage.SelectedIndex = index
        Else
            LoadPage("")
        End If
        m_IsLoading = False
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Finds the plugin's row with this page name and either fills the fields from it or clears and
    ''' locks them when there is none, as for "". It then sets which plugin-level controls and menu
    ''' items are usable and finally records pageName as the page the fields now belong to.
    ''' </summary>
    Private Sub LoadPage(ByVal pageName As String)
        Dim rows() As System.Data.DataRow
        Dim pageGuid As String

        rows = m_CHomeConfig.DataTablePages.Select("(PluginName='" & Commun.DbStringFormat(m_PluginName) & "') AND (PageName='" & Commun.DbStringFormat(pageName) & "')")
        pageGuid = ""
        If rows.Length > 0 Then
            ' Apart from Text_2, the columns are read with no DBNull check, so rows are expected
            ' to hold values in them.
            Me.CheckBoxVisible.Checked = rows(0)("Visible")
            Me.TextBoxPageTitle.ReadOnly = False
            Me.TextBoxText_1.ReadOnly = False
            Me.TextBoxActionUrl.ReadOnly = False
            Me.TextBoxSoftkey2Text.ReadOnly = False
            Me.TextBoxSoftkey2Url.ReadOnly = False
            Me.TextBoxPicture.ReadOnly = False

            Me.TextBoxPageTitle.Text = rows(0)("PageTitle")
            Me.TextBoxText_1.Text = rows(0)("Text_1")
            ' Text_2 is the one column where DBNull is kept: it makes the box read-only, and
            ' SavePage writes DBNull back for a read-only box.
            If IsDBNull(rows(0)("Text_2")) Then
                Me.TextBoxText_2.ReadOnly = True
                Me.TextBoxText_2.Text = ""
            Else
                Me.TextBoxText_2.ReadOnly = False
                Me.TextBoxText_2.Text = rows(0)("Text_2")
            End If
            Me.TextBoxActionUrl.Text = rows(0)("ActionUrl")
            Me.TextBoxSoftkey2Text.Text = rows(0)("Softkey2Text")
            Me.TextBoxSoftkey2Url.Text = rows(0)("Softkey2Url")
            Me.TextBoxPicture.Text = rows(0)("Picture")

            ' pageGuid stays "" when no row matched, which keeps the custom-page menu items below
            ' disabled.
            pageGuid = rows(0)("GUID")
        Else
            Me.TextBoxPageTitle.ReadOnly = True
            Me.TextBoxText_1.ReadOnly = True
            Me.TextBoxText_2.ReadOnly = True
            Me.TextBoxActionUrl.ReadOnly = True
            Me.TextBoxSoftkey2Text.ReadOnly = True
            Me.TextBoxSoftkey2Url.ReadOnly = True
            Me.TextBoxPicture.ReadOnly = True
            Me.CheckBoxVisible.Checked = False
            Me.TextBoxPageTitle.Text = ""
            Me.TextBoxText_1.Text = ""
            Me.TextBoxText_2.Text = ""
            Me.TextBoxActionUrl.Text = ""
            Me.TextBoxSoftkey2Text.Text = ""
            Me.TextBoxSoftkey2Url.Text = ""
            Me.TextBoxPicture.Text = ""
        End If

        ' The settings plugin keeps its collapsed title locked but lets pages be hidden; a plugin
        ' with no pages locks all plugin-level controls; any other plugin gets all of them
        ' editable.
        If m_PluginGuid = CHomeConfig.GUID_SETTINGS_PLUGIN Then
            Me.TextBoxCollapsedTitle.ReadOnly = True
            Me.CheckBoxVisible.Enabled = True
            Me.CheckBoxDisablePageCounter.Enabled = False
        ElseIf Me.ComboBoxPage.Items.Count = 0 Then
            Me.TextBoxCollapsedTitle.ReadOnly = True
            Me.TextBoxPluginIcons.ReadOnly = True
            Me.CheckBoxVisible.Enabled = False
            Me.CheckBoxDisablePageCounter.Enabled = False
        Else
            Me.TextBoxCollapsedTitle.ReadOnly = False
            Me.TextBoxPluginIcons.ReadOnly = False
            Me.CheckBoxVisible.Enabled = True
            Me.CheckBoxDisablePageCounter.Enabled = True
        End If

        ' Copy, Delete, Template and Reload are only offered for custom pages. Paste also needs a
        ' non-empty clipboard. Paste As New needs only the clipboard, and Order needs only a
        ' selected page.
        Me.MenuItemCopy.Enabled = pageName.Length > 0 And pageGuid = CHomeConfig.GUID_CUSTOM_PAGE
        Me.MenuItemDelete.Enabled = Me.MenuItemCopy.Enabled
        Me.MenuItemPaste.Enabled = Me.MenuItemCopy.Enabled And m_Clipboard.Length > 0
        Me.MenuItemPasteAsNew.Enabled = m_Clipboard.Length > 0
        Me.MenuItemOrder.Enabled = pageName.Length > 0
        Me.MenuItemTemplate.Enabled = Me.MenuItemCopy.Enabled
        Me.MenuItemReloadPage.Enabled = Me.MenuItemCopy.Enabled

        ' Set only after the fields are filled, so a later SavePage writes them to the matching
        ' row.
        m_PageName = pageName
    End Sub
#End Region

#Region "SavePage"
    Private Sub ComboBoxPage_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxPage.GotFocus
        ' No file-path box has focus while the combo box does, so both file menu items are turned
        ' off.
        Me.MenuItemChangeUrl.Enabled = False
        Me.MenuItemInsertUrl.Enabled = False
    End Sub

    Private Sub ComboBoxPage_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxPage.SelectedIndexChanged
        ' m_PageName still names the page being left, so SavePage stores its fields before
        ' LoadPage replaces them.
        If m_IsLoading = False Then
            SavePage()
        End If
        LoadPage(Me.ComboBoxPage.Text)
    End Sub

    Private Sub TextBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxCollapsedTitle.GotFocus, TextBoxPageTitle.GotFocus, TextBoxText_1.GotFocus, TextBoxText_2.GotFocus, TextBoxActionUrl.GotFocus, TextBoxSoftkey2Text.GotFocus, TextBoxSoftkey2Url.GotFocus, TextBoxPluginIcons.GotFocus, TextBoxPicture.GotFocus
        ' Only the four boxes that hold file paths or URLs get the Change and Insert file menu
        ' items.
        If sender Is Me.TextBoxActionUrl Or sender Is Me.TextBoxSoftkey2Url Or _
            sender Is Me.TextBoxPluginIcons Or sender Is Me.TextBoxPicture Then
            Me.MenuItemChangeUrl.Enabled = True
            Me.MenuItemInsertUrl.Enabled = True
        Else
            Me.MenuItemChangeUrl.Enabled = False
            Me.MenuItemInsertUrl.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Acts on whichever of the four path boxes has focus and does nothing if none does. The action
    ''' and softkey URL boxes use FILTER_ALL, the icon and picture boxes FILTER_IMAGES. Change
    ''' replaces the box's text with the chosen file, and Insert puts the file name at the caret.
    ''' </summary>
    Private Sub MenuItemUrl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemChangeUrl.Click, MenuItemInsertUrl.Click
        Dim targetBox As TextBox
        Dim filter As String = "", dlg As SelectPictureDialog

        If Me.TextBoxActionUrl.Focused Then
            targetBox = Me.TextBoxActionUrl
            filter = Commun.FILTER_ALL
        ElseIf Me.TextBoxSoftkey2Url.Focused Then
            targetBox = Me.TextBoxSoftkey2Url
            filter = Commun.FILTER_ALL
        ElseIf Me.TextBoxPluginIcons.Focused Then
            targetBox = Me.TextBoxPluginIcons
            filter = Commun.FILTER_IMAGES
        ElseIf Me.TextBoxPicture.Focused Then
            targetBox = Me.TextBoxPicture
            filter = Commun.FILTER_IMAGES
        Else
            targetBox = Nothing
        End If

        If Not targetBox Is Nothing Then
            dlg = New SelectPictureDialog
            dlg.Owner = Me
            dlg.Title = "Select a file"
            dlg.InitialDirectory = "\"
            dlg.Filter = filter
            dlg.SortOrder = Microsoft.WindowsMobile.Forms.SortOrder.NameDescending
            If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                If sender Is Me.MenuItemChangeUrl Then
                    targetBox.Text = dlg.FileName
                ElseIf sender Is Me.MenuItemInsertUrl Then
                    ' Clearing the selection first makes SelectedText insert at the caret instead
                    ' of replacing selected text.
                    targetBox.SelectionLength = 0
                    targetBox.SelectedText = dlg.FileName
                End If
            End If
            dlg.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Writes the fields to the row named by m_PageName only when they differ from it. For the
    ''' CWELCOMECENTER plugin it then also updates that plugin's collapsed title, name, icon paths
    ''' and page counter flag. When no page row matches, as after a delete or with no pages, only
    ''' the plugin part runs.
    ''' </summary>
    Private Sub SavePage()
        Dim rows() As System.Data.DataRow
        Dim changed As Boolean

        Cursor.Current = Cursors.WaitCursor
        rows = m_CHomeConfig.DataTablePages.Select("(PluginName='" & Commun.DbStringFormat(m_PluginName) & "') AND (PageName='" & Commun.DbStringFormat(m_PageName) & "')")
        If rows.Length > 0 Then
            ' changed starts True and is cleared only when each comparison in a group matches; any
            ' difference means all columns are rewritten together.
            changed = True
            If Me.CheckBoxVisible.Checked = rows(0)("Visible") AndAlso _
                Me.TextBoxPageTitle.Text = rows(0)("PageTitle") AndAlso _
                Me.TextBoxText_1.Text = rows(0)("Text_1") Then

                If IsDBNull(rows(0)("Text_2")) Then
                    changed = False
                Else
                    ' A differing Text_2 leaves changed True and skips the remaining comparisons.
                    changed = Not (Me.TextBoxText_2.Text = rows(0)("Text_2"))
                End If
                If Not changed Then
                    ' Reset to True so the last group must also match before the page counts as
                    ' unchanged.
                    changed = True
                    If Me.TextBoxActionUrl.Text = rows(0)("ActionUrl") AndAlso _
                        Me.TextBoxSoftkey2Text.Text = rows(0)("Softkey2Text") AndAlso _
                        Me.TextBoxSoftkey2Url.Text = rows(0)("Softkey2Url") Then
                        changed = Not (Me.TextBoxPicture.Text = rows(0)("Picture"))
                    End If
                End If
            End If
            If changed Then
                rows(0)("Visible") = Me.CheckBoxVisible.Checked
                rows(0)("PageTitle") = Me.TextBoxPageTitle.Text
                rows(0)("Text_1") = Me.TextBoxText_1.Text
                ' A read-only Text_2 means the row held DBNull when loaded, so DBNull is written
                ' back instead of an empty string.
                If Not Me.TextBoxText_2.ReadOnly Then
                    rows(0)("Text_2") = Me.TextBoxText_2.Text
                Else
                    rows(0)("Text_2") = System.DBNull.Value
                End If
                rows(0)("ActionUrl") = Me.TextBoxActionUrl.Text
                rows(0)("Softkey2Text") = Me.TextBoxSoftkey2Text.Text
                rows(0)("Softkey2Url") = Me.TextBoxSoftkey2Url.Text
                rows(0)("Picture") = Me.TextBoxPicture.Text
            End If
        End If

        rows = m_CHomeConfig.DataTablePlugins.Select("(PluginName='" & Commun.DbStringFormat(m_PluginName) & "')")
        If rows.Length > 0 Then
            ' For any other plugin GUID the plugin-level fields are not written by this method.
            If m_PluginGuid = CHomeConfig.GUID_CWELCOMECENTER_PLUGIN Then
                If Me.TextBoxCollapsedTitle.Text <> Commun.DbCheckNullString(rows(0)("CollapsedTitle")) Then
                    rows(0)("CollapsedTitle") = Me.TextBoxCollapsedTitle.Text
                End If
                ' LocName is filled from the collapsed title only while it is empty; later title
                ' edits leave it as it is.
                If Commun.DbCheckNullString(rows(0)("LocName")) = "" Then
                    rows(0)("LocName") = Me.TextBoxCollapsedTitle.Text
                End If
                ' An empty icon box stores the fixed value "2508;2508" whether the column was
                ' DBNull or not; otherwise the box's text replaces a value that differs.
                If IsDBNull(rows(0)("IconPaths")) Then
                    If Me.TextBoxPluginIcons.Text.Length > 0 Then
                        rows(0)("IconPaths") = Me.TextBoxPluginIcons.Text
                    Else
                        rows(0)("IconPaths") = "2508;2508"
                    End If
                ElseIf Len(Me.TextBoxPluginIcons.Text) = 0 Then
                    rows(0)("IconPaths") = "2508;2508"
                ElseIf Me.TextBoxPluginIcons.Text <> rows(0)("IconPaths") Then
                    rows(0)("IconPaths") = Me.TextBoxPluginIcons.Text
                End If
                ' A DBNull flag was shown as unchecked.
                If CheckBoxDisablePageCounter.Checked <> (Not IsDBNull(rows(0)("DisablePageCounter")) AndAlso rows(0)("DisablePageCounter")) Then
                    rows(0)("DisablePageCounter") = Me.CheckBoxDisablePageCounter.Checked
                End If
            End If
        End If
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub CheckBoxVisible_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxVisible.GotFocus
        ' Only Change is turned off here; Insert keeps its last state, but MenuItemUrl_Click does
        ' nothing while no path box has focus.
        Me.MenuItemChangeUrl.Enabled = False
    End Sub
#End Region

#Region "DeletePage, NewPage, GetSettingPageName"
    Private Sub MenuItemDeletePage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemDelete.Click
        DeletePage()
    End Sub

    ''' <summary>
    ''' After confirmation, deletes the current page's row and list item, then selects the page that
    ''' moved into its place, or the new last page. With three pages and index 2 deleted, 2 is not
    ''' below the new count 2, so index 1 is selected. Deleting the only page leaves an empty list,
    ''' and LoadPage("") clears the fields.
    ''' </summary>
    Private Sub DeletePage()
        Dim result As Integer, rows() As System.Data.DataRow

        result = MessageBox.Show("Delete the current page?", "Delete page", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        If result = Windows.Forms.DialogResult.Yes Then
            rows = m_CHomeConfig.DataTablePages.Select("(PluginName='" & Commun.DbStringFormat(m_PluginName) & "') AND (PageName='" & Commun.DbStringFormat(m_PageName) & "')")
            If rows.Length > 0 Then
                ' DataTable.Select returns only current rows, so the SavePage raised by the new
                ' selection no longer finds the deleted page and saves only the plugin part.
                rows(0).Delete()
            End If
            result = Me.ComboBoxPage.SelectedIndex
            Me.ComboBoxPage.Items.RemoveAt(result)
            If result < Me.ComboBoxPage.Items.Count Then
                Me.ComboBoxPage.SelectedIndex = result
            Else
                Me.ComboBoxPage.SelectedIndex = Me.ComboBoxPage.Items.Count - 1
                If Me.ComboBoxPage.Items.Count = 0 Then
                    LoadPage("")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' After confirmation, adds an empty custom page row and selects it. For the CWELCOMECENTER
    ''' plugin the name follows the last listed one, which must be "Page" followed by a number;
    ''' other plugins ask for a name, and an empty answer aborts.
    ''' </summary>
    Private Sub NewPage()
        Dim pageName As String, result As Integer, row As System.Data.DataRow

        result = MessageBox.Show("Create a new page?", "New page", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        If result = Windows.Forms.DialogResult.Yes Then
            If m_PluginGuid = CHomeConfig.GUID_CWELCOMECENTER_PLUGIN Then
                If Me.ComboBoxPage.Items.Count > 0 Then
                    pageName = Me.ComboBoxPage.Items(Me.ComboBoxPage.Items.Count - 1)
                    ' + binds tighter than &, so "Page7" gives Substring(4) = "7", 7 + 1 = 8 and
                    ' "Page8".
                    pageName = "Page" & CInt(pageName.Substring("Page".Length)) + 1
                Else
                    pageName = "Page1"
                End If
            Else
                pageName = GetSettingPageName()
            End If
            If pageName.Length > 0 Then
                row = m_CHomeConfig.DataTablePages.NewRow()
                row("PluginName") = m_PluginName
                row("PageName") = pageName
                row("GUID") = CHomeConfig.GUID_CUSTOM_PAGE
                row("Visible") = True
                ' Order is 5000 plus the number of pages already listed, for example 5003 with
                ' three pages.
                row("Order") = 5000 + Me.ComboBoxPage.Items.Count
                row("PageTitle") = ""
                row("Text_1") = ""
                row("Text_2") = ""
                row("ActionUrl") = ""
                row("Softkey2Text") = ""
                row("Softkey2Url") = ""
                row("Picture") = ""
                ' The row must exist before the item is selected, because selecting saves the old
                ' page and then LoadPage looks up the new one.
                m_CHomeConfig.DataTablePages.Rows.Add(row)
                Me.TextBoxCollapsedTitle.Focus()
                Me.ComboBoxPage.SelectedIndex = Me.ComboBoxPage.Items.Add(pageName)
                ' After the page is selected, the collapsed title box, which has just been given
                ' focus, has its input mode set to AlphaCurrent.
                Microsoft.WindowsCE.Forms.InputModeEditor.SetInputMode(Me.TextBoxCollapsedTitle, Microsoft.WindowsCE.Forms.InputMode.AlphaCurrent)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the entered name, or "" when the dialog is cancelled or the name already appears
    ''' exactly in the page list; callers treat "" as no page.
    ''' </summary>
    Private Function GetSettingPageName() As String
        Dim result As String = "", dlg As FormInputBox
        dlg = New FormInputBox
        dlg.Owner = Me
        If dlg.ShowDialog("Page name:", "New page", result, False) = Windows.Forms.DialogResult.OK Then
            If Me.ComboBoxPage.Items.IndexOf(result) >= 0 Then
                MessageBox.Show("Page name is already in used" & vbNewLine & result, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                result = ""
            End If
            dlg.Dispose()
            Return result
        End If
        dlg.Dispose()
        Return ""
    End Function
#End Region

#Region "MenuItemNew, MenuItemCopy, MenuItemPaste, MenuItemPasteAsNew, MenuItemOrder"
    Private Sub MenuItemNewPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemNew.Click
        NewPage()
    End Sub

    Private Sub MenuItemCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemCopy.Click
        CopyPage()
    End Sub

    ''' <summary>
    ''' Each value is followed by a tab, so Split later yields nine parts, the last empty, and
    ''' PastePage reads parts 0 to 7. Visible is stored as "1" or "0".
    ''' </summary>
    Private Sub CopyPage()
        m_Clipboard = IIf(Me.CheckBoxVisible.Checked, "1", "0") & vbTab & _
            Me.TextBoxPageTitle.Text & vbTab & _
            Me.TextBoxText_1.Text & vbTab & _
            Me.TextBoxText_2.Text & vbTab & _
            Me.TextBoxActionUrl.Text & vbTab & _
            Me.TextBoxSoftkey2Text.Text & vbTab & _
            Me.TextBoxSoftkey2Url.Text & vbTab & _
            Me.TextBoxPicture.Text & vbTab
        ' Both paste items are enabled at once; the next LoadPage decides them again, allowing
        ' Paste only on custom pages.
        MenuItemPaste.Enabled = True
        MenuItemPasteAsNew.Enabled = True
    End Sub

    Private Sub MenuItemPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemPaste.Click
        PastePage()
    End Sub

    ''' <summary>
    ''' Only the fields are filled; the row is updated by SavePage on the next page change or when
    ''' the form closes.
    ''' </summary>
    Private Sub PastePage()
        Dim result As Integer, arr() As String

        result = MessageBox.Show("Paste data into the current page?", "Paste", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        If result = Windows.Forms.DialogResult.Yes Then
            arr = Split(m_Clipboard, vbTab)
            Me.CheckBoxVisible.Checked = arr(0) = "1"
            Me.TextBoxPageTitle.Text = arr(1)
            Me.TextBoxText_1.Text = arr(2)
            Me.TextBoxText_2.Text = arr(3)
            Me.TextBoxActionUrl.Text = arr(4)
            Me.TextBoxSoftkey2Text.Text = arr(5)
            Me.TextBoxSoftkey2Url.Text = arr(6)
            Me.TextBoxPicture.Text = arr(7)
        End If
    End Sub

    Private Sub MenuItemPasteAsNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemPasteAsNew.Click
        PasteAsNew()
    End Sub

    ''' <summary>
    ''' Names the page as NewPage does, but fills the new row from the clipboard parts instead of
    ''' empty strings before selecting it.
    ''' </summary>
    Private Sub PasteAsNew()
        Dim pageName As String, result As Integer, row As System.Data.DataRow, arr() As String

        result = MessageBox.Show("Paste data into a new page?", "Paste as new", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        If result = Windows.Forms.DialogResult.Yes Then
            If m_PluginGuid = CHomeConfig.GUID_CWELCOMECENTER_PLUGIN Then
                If Me.ComboBoxPage.Items.Count > 0 Then
                    pageName = Me.ComboBoxPage.Items(Me.ComboBoxPage.Items.Count - 1)
                    pageName = "Page" & CInt(pageName.Substring("Page".Length)) + 1
                Else
                    pageName = "Page1"
                End If
            Else
                pageName = GetSettingPageName()
            End If
            If pageName.Length > 0 Then
                row = m_CHomeConfig.DataTablePages.NewRow()
                arr = Split(m_Clipboard, vbTab)
                ' The fields still belong to the current page, which the selection change below
                ' saves before it loads the new row into them.
                'save datarow
                row("PluginName") = m_PluginName
                row("PageName") = pageName
                row("GUID") = CHomeConfig.GUID_CUSTOM_PAGE
                ' The comparison gives True only for the part "1".
                row("Visible") = arr(0) = "1"
                row("Order") = 5000 + Me.ComboBoxPage.Items.Count
                row("PageTitle") = arr(1)
                row("Text_1") = arr(2)
                row("Text_2") = arr(3)
                row("ActionUrl") = arr(4)
                row("Softkey2Text") = arr(5)
                row("Softkey2Url") = arr(6)
                row("Picture") = arr(7)
                m_CHomeConfig.DataTablePages.Rows.Add(row)
                Me.ComboBoxPage.SelectedIndex = Me.ComboBoxPage.Items.Add(pageName)
            End If
        End If
    End Sub

    Private Sub MenuItemOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemOrder.Click
        OrderPage()
    End Sub

    ''' <summary>
    ''' When the order dialog reports True, the CWELCOMECENTER plugin only reloads the current
    ''' page's fields from its row, while other plugins rebuild the list and keep m_PageName
    ''' selected. Either way the fields are replaced by the row's stored values.
    ''' </summary>
    Private Sub OrderPage()
        Dim dlg As FormPageOrder
        dlg = New FormPageOrder
        dlg.Owner = Me
        If dlg.Execute(m_PluginName, m_PageName, m_CHomeConfig) Then
            If m_PluginGuid = CHomeConfig.GUID_CWELCOMECENTER_PLUGIN Then
                LoadPage(m_PageName)
            Else
                ' LoadPages sets m_IsLoading, so this rebuild does not save the fields first.
                LoadPages(m_PageName)
            End If
        End If
        dlg.Dispose()
    End Sub
#End Region

#Region "MenuItemReloadPage, MenuItemTemplate..."
    Private Sub MenuItemReloadPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemReloadPage.Click
        ReloadPage()
    End Sub

    ''' <summary>
    ''' Field edits reach the row only through SavePage, so reloading from the row discards the
    ''' edits made since the page was last saved.
    ''' </summary>
    Private Sub ReloadPage()
        Dim result As Integer
        result = MessageBox.Show("Reload the current page?", "Reload", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        If result = Windows.Forms.DialogResult.Yes Then
            LoadPage(m_PageName)
        End If
    End Sub

    Private Sub MenuItemTemplateApplicationLauncher_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemTemplateApplicationLauncher.Click
        ApplyTemplateApplicationLauncher()
    End Sub

    Private Sub MenuItemTemplateContactDialer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemTemplateContactDialer.Click
        ApplyTemplateContactDialer()
    End Sub

    Private Sub MenuItemTemplateInternetLink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemTemplateInternetLink.Click
        ApplyTemplateInternetLink()
    End Sub

    ''' <summary>
    ''' Lets the user pick a .lnk file under the start menu folder, asks for a description, takes
    ''' the program path from the file's first line and a picture, then fills every field for a
    ''' launcher page.
    ''' </summary>
    Private Sub ApplyTemplateApplicationLauncher()
        Dim dlg As FormFileList, fileName As String, description As String, pictureFileName As String
        Dim sr As System.IO.StreamReader, line As String, arr() As String, dlgInput As FormInputBox, dlgPicture As SelectPictureDialog

        dlg = New FormFileList
        dlg.Owner = Me
        fileName = dlg.ChooseFile("Choose a program", Commun.StartMenuFolder, "*.lnk", True, False)
        If fileName.Length > 0 Then
            description = ""
            dlgInput = New FormInputBox
            dlgInput.Owner = Me
            dlgInput.ShowDialog(System.IO.Path.GetFileNameWithoutExtension(fileName) & ":", "Description", description, True)
            dlgInput.Dispose()
            'get program path
            line = ""
            ' The outer Try covers opening the file and the inner one reading it; the Finally
            ' closes the reader either way. Any failure shows the same message and leaves line
            ' empty.
            Try
                sr = New System.IO.StreamReader(fileName)
                Try
                    line = sr.ReadLine
                Catch ex As Exception
                    MessageBox.Show("Error reading LNK file", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                Finally
                    sr.Close()
                End Try
            Catch ex As Exception
                MessageBox.Show("Error reading LNK file", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            End Try
            If line.Length > 0 Then
                ' Keeps the text between the first "#" and the next "?": "12#\Program
                ' Files\App.exe?x" gives "\Program Files\App.exe". Without a "?" the whole rest is
                ' kept, and without a "#" the path is empty.
                arr = Split(line, "#")
                If arr.Length >= 2 Then
                    arr = Split(arr(1), "?")
                    line = arr(0)
                Else
                    line = ""
                End If
            End If
            'get picture name
            dlgPicture = New SelectPictureDialog()
            ' Used when the picture dialog is cancelled.
            pictureFileName = System.IO.Path.Combine(Commun.PicturesFolder, "Application.png")
            With dlgPicture
                .Owner = Me
                .Title = "Select a picture"
                .InitialDirectory = Commun.PicturesFolder
                .Filter = Commun.FILTER_IMAGES
                .SortOrder = Microsoft.WindowsMobile.Forms.SortOrder.NameDescending
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    pictureFileName = .FileName
                End If
            End With
            dlgPicture.Dispose()
            'apply template data
            Me.CheckBoxVisible.Checked = True
            Me.TextBoxPageTitle.Text = "My Programs"
            Me.TextBoxText_1.Text = System.IO.Path.GetFileNameWithoutExtension(fileName)
            Me.TextBoxText_2.Text = description
            ' The path is followed by ";"; an empty path leaves only ";".
            Me.TextBoxActionUrl.Text = line & ";"
            Me.TextBoxSoftkey2Text.Text = "Launch"
            Me.TextBoxSoftkey2Url.Text = line & ";"
            Me.TextBoxPicture.Text = pictureFileName
        End If
        dlg.Dispose()
    End Sub

    ''' <summary>
    ''' Lets the user pick a .url file under the favorites folder, asks for a description, takes the
    ''' address from the file's second line and a picture, then fills every field for a web page
    ''' link.
    ''' </summary>
    Private Sub ApplyTemplateInternetLink()
        Dim dlg As FormFileList, fileName As String, description As String, pictureFileName As String
        Dim sr As System.IO.StreamReader, url As String, dlgInput As FormInputBox, dlgPicture As SelectPictureDialog

        dlg = New FormFileList
        dlg.Owner = Me
        fileName = dlg.ChooseFile("Choose a web site", Commun.FavoritesFolder, "*.url", True, False)
        If fileName.Length > 0 Then
            description = ""
            dlgInput = New FormInputBox
            dlgInput.Owner = Me
            dlgInput.ShowDialog(System.IO.Path.GetFileNameWithoutExtension(fileName) & ":", "Description", description, True)
            dlgInput.Dispose()
            'get url
            url = ""
            Try
                sr = New System.IO.StreamReader(fileName)
                Try
                    sr.ReadLine()
                    url = sr.ReadLine
                Catch ex As Exception
                    MessageBox.Show("Error reading URL file", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                Finally
                    sr.Close()
                End Try
            Catch ex As Exception
                MessageBox.Show("Error reading URL file", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            End Try
            If url.Length > 0 Then
                url = Mid(url, ("URL=" + "HTTP://").Length + 1)
            End If
            'get picture name
            dlgPicture = New SelectPictureDialog()
            pictureFileName = System.IO.Path.Combine(Commun.PicturesFolder, "Internet.png")
            With dlgPicture
                .Owner = Me
                .Title = "Select a picture"
                .InitialDirectory = Commun.PicturesFolder
                .Filter = Commun.FILTER_IMAGES
                .SortOrder = Microsoft.WindowsMobile.Forms.SortOrder.NameDescending
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    pictureFileName = .FileName
                End If
            End With
            dlgPicture.Dispose()
            'apply template data
            Me.CheckBoxVisible.Checked = True
            Me.TextBoxPageTitle.Text = "Internet"
            Me.TextBoxText_1.Text = System.IO.Path.GetFileNameWithoutExtension(fileName)
            Me.TextBoxText_2.Text = description
            ' ":MSPIE;" goes in front of the address in both the action URL and the softkey URL.
            Me.TextBoxActionUrl.Text = ":MSPIE;" + url
            Me.TextBoxSoftkey2Text.Text = "Open"
            Me.TextBoxSoftkey2Url.Text = ":MSPIE;" + url
            Me.TextBoxPicture.Text = pictureFileName
        End If
        dlg.Dispose()
    End Sub

    ''' <summary>
    ''' Lets the user pick a contact's phone number, decides on SMS support and a picture, then
    ''' fills the fields so the action dials the number through Dialer.exe in the helpers folder.
    ''' </summary>
    Private Sub ApplyTemplateContactDialer()
        Dim dlgc As ChooseContactDialog, dlgp As SelectPictureDialog, result As Windows.Forms.DialogResult
        Dim selectedContact As Contact, useOriginalPicture As Boolean, phoneNumber As String, pictureFileName As String, smsSupport As Boolean

        dlgc = New ChooseContactDialog()
        dlgc.Owner = Me
        dlgc.Title = "Choose a contact"
        dlgc.ChoosePropertyText = "Choose a phone number"
        dlgc.ChooseContactOnly = False
        dlgc.RequiredProperties = New ContactProperty() {ContactProperty.AllPhone}
        result = dlgc.ShowDialog
        If result = Windows.Forms.DialogResult.OK Then
            phoneNumber = dlgc.SelectedPropertyValue
            pictureFileName = System.IO.Path.Combine(Commun.PicturesFolder, "Contact-1.png")
            selectedContact = dlgc.SelectedContact
            'check mobile for SMSsupport
            If dlgc.SelectedProperty = ContactProperty.MobileTelephoneNumber Then
                smsSupport = True
            ElseIf MessageBox.Show("Enable SMS support for this number?", "SMS Support", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                smsSupport = True
            Else
                smsSupport = False
            End If
            'check picture
            useOriginalPicture = True
            ' A contact with a picture is offered to be saved as a PNG named after the contact in
            ' My Documents; declining, or having no picture, falls back to the picture dialog,
            ' which keeps Contact-1.png from the pictures folder when cancelled.
            If Not selectedContact.Picture Is Nothing Then
                pictureFileName = System.IO.Path.Combine(Commun.MyDocumentsFolder, dlgc.SelectedContactName & ".png")
                result = MessageBox.Show("Extract & use the contact's picture?" & vbNewLine & pictureFileName, "Picture", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                If result = DialogResult.Yes Then
                    selectedContact.Picture.Save(pictureFileName, Imaging.ImageFormat.Png)
                    useOriginalPicture = False
                End If
            End If
            If useOriginalPicture Then
                dlgp = New SelectPictureDialog()
                dlgp.Owner = Me
                dlgp.Title = "Select a picture"
                dlgp.InitialDirectory = Commun.PicturesFolder
                dlgp.Filter = Commun.FILTER_IMAGES
                dlgp.SortOrder = Microsoft.WindowsMobile.Forms.SortOrder.NameDescending
                If dlgp.ShowDialog = Windows.Forms.DialogResult.OK Then
                    pictureFileName = dlgp.FileName
                End If
                dlgp.Dispose()
            End If
            'apply template data
            Me.CheckBoxVisible.Checked = True
            Me.TextBoxPageTitle.Text = "Contacts"
            Me.TextBoxText_1.Text = dlgc.SelectedContactName
            ' Properties not listed here leave Text_2 as it was.
            Select Case dlgc.SelectedProperty
                Case ContactProperty.BusinessTelephoneNumber
                    Me.TextBoxText_2.Text = "Work: " + phoneNumber
                Case ContactProperty.CarTelephoneNumber
                    Me.TextBoxText_2.Text = "Car: " + phoneNumber
                Case ContactProperty.HomeTelephoneNumber
                    Me.TextBoxText_2.Text = "Home: " + phoneNumber
                Case ContactProperty.Home2TelephoneNumber
                    Me.TextBoxText_2.Text = "Home 2: " + phoneNumber
                Case ContactProperty.MobileTelephoneNumber
                    Me.TextBoxText_2.Text = "Mobile: " + phoneNumber
                Case ContactProperty.PagerNumber
                    Me.TextBoxText_2.Text = "Pager: " + phoneNumber
            End Select
            Me.TextBoxActionUrl.Text = System.IO.Path.Combine(Commun.HelpersFolder, "Dialer.exe") & ";" + phoneNumber
            ' With SMS support the second softkey opens a new SMS to the number with tmail.exe;
            ' without it, the softkey repeats the dial action.
            If smsSupport Then
                Me.TextBoxSoftkey2Text.Text = "New SMS"
                Me.TextBoxSoftkey2Url.Text = "\Windows\tmail.exe"" -service ""SMS"" -to """ & phoneNumber & """ -body """
            Else
                Me.TextBoxSoftkey2Text.Text = "Call"
                Me.TextBoxSoftkey2Url.Text = Me.TextBoxActionUrl.Text
            End If
            Me.TextBoxPicture.Text = pictureFileName
        End If
        dlgc.Dispose()
    End Sub
#End Region
End Class
