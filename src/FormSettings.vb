' Lets the user edit the plugin list held in one CHomeConfig instance: loads it from the registry
' into a list view, changes the rows in place, and on exit saves them and either requests a warm
' boot or notifies the shell. Each list item carries its DataRow in Tag, and its fore color
' records the row's state: gray for hidden, red for visible but disabled, window text for visible
' and enabled (a null Disabled counts as enabled). Show, Hide, Move and the selection handler
' decide what to do by comparing these colors, so every recoloring must stay in step with the
' row's Visible and Disabled values. ActionState mirrors the selected item's color and drives both
' the Action menu text and the move items. Closing the form disposes the config and then reboots
' if the exit path asked for it.
Imports Microsoft.WindowsCE.Forms
Imports Microsoft.WindowsMobile
Imports Microsoft.VisualBasic
Imports System.Runtime.InteropServices

Public Class FormSettings

#Region "Instance variables"

    ''' <summary>
    ''' Shared by every handler; the form owns it and releases it in FormSettings_Closed.
    ''' </summary>
    Private m_CHomeConfig As New CHomeConfig
    ''' <summary>
    ''' Set only by the exit handler and read in FormSettings_Closed, so the reboot happens after
    ''' the config is disposed.
    ''' </summary>
    Private m_MustReboot As Boolean = False
    ''' <summary>
    ''' When True, the exit path offers a reboot even if the GUID query finds no row.
    ''' </summary>
    Private m_LoadedFromXml As Boolean = False

#End Region

#Region "Enumerator"

    ''' <summary>
    ''' Hidden is set when the selected item is visible, so the menu offers "Hide"; Show is set when
    ''' a gray item is selected, so the menu offers "Show" and moves are disabled.
    ''' </summary>
    Private Enum EnumActionState
        Hidden = 0
        Show = 1
        Undefined = 2
    End Enum

#End Region

#Region "Property"

    ''' <summary>
    ''' The setter updates the menu before storing the value, and MenuItemAction_Click reads the
    ''' value back to pick ShowPlugIn or HidePlugin.
    ''' </summary>
    Private Property ActionState() As EnumActionState
        Get
            Return Me.m_ActionState
        End Get
        Set(ByVal Value As EnumActionState)
            Select Case Value
                Case EnumActionState.Hidden
                    MenuItemAction.Text = "Hide"
                    MenuItemMoveUp.Enabled = True
                    MenuItemMoveDown.Enabled = True
                Case EnumActionState.Show
                    MenuItemAction.Text = "Show"
                    MenuItemMoveUp.Enabled = False
                    MenuItemMoveDown.Enabled = False
                Case EnumActionState.Undefined
                    MenuItemAction.Text = " "
                    MenuItemMoveUp.Enabled = False
                    MenuItemMoveDown.Enabled = False
            End Select
            Me.m_ActionState = Value
        End Set
    End Property
    Private m_ActionState As EnumActionState

#End Region

#Region "Private"

    ''' <summary>
    ''' Rebuilds the list and the Disable submenu from the table; mustReload False keeps rows added
    ''' in memory by NewPlugin that are not yet saved.
    ''' </summary>
    Private Sub LoadConfig(Optional ByVal mustReload As Boolean = True)
        Dim datarw As DataRow()
        Dim item As ListViewItem
        Dim iLoop As Int32

        Cursor.Current = Cursors.WaitCursor
        If mustReload Then
            m_CHomeConfig.LoadFromRegistry()
        End If

        ListViewPlugins.BeginUpdate()
        ListViewPlugins.Items.Clear()

        ' Rows without a name are skipped. Sorting by Order then name puts rows given
        ' Int32.MaxValue by HidePlugin or NewPlugin after the others, and sorts them by name.
        datarw = m_CHomeConfig.DataTablePlugins.Select("NOT (PluginName IS NULL)", "Order,PluginName")
        For iLoop = 0 To datarw.Length - 1
            'Name
            item = New ListViewItem
            item.Text = datarw(iLoop).Item("PluginName")

            'Color
            If datarw(iLoop)("Visible") Then
                If IsDBNull(datarw(iLoop)("Disabled")) Then
                    item.ForeColor = SystemColors.WindowText
                Else
                    If datarw(iLoop)("Disabled") Then
                        item.ForeColor = Color.Red
                    Else
                        item.ForeColor = SystemColors.WindowText
                    End If
                End If
            Else
                item.ForeColor = SystemColors.GrayText
            End If

            'Customizable
            If datarw(iLoop)("Customizable") Then
                item.SubItems.Add("*")
            Else
                item.SubItems.Add("")
            End If

            ' Keeping the DataRow in Tag lets every edit write straight into the table without
            ' looking the row up again.
            item.Tag = datarw(iLoop)
            ListViewPlugins.Items.Add(item)
        Next

        ListViewPlugins.EndUpdate()
        ' An empty list raises no selection change, so the state is set to Undefined here.
        ' Otherwise, selecting item 0 fires SelectedIndexChanged, which sets the state.
        If ListViewPlugins.Items.Count = 0 Then
            ActionState = EnumActionState.Undefined
        Else
            'Set focus and selection
            ListViewPlugins.Items(0).Selected = True
            ListViewPlugins.Items(0).Focused = True
        End If

        'Load the menu for disabled plugin
        MenuItemDisable.MenuItems.Clear()
        ' Only rows with a non-null Disabled value get an entry, checked when disabled, so plugins
        ' with a null Disabled can't be toggled from this menu.
        datarw = m_CHomeConfig.DataTablePlugins.Select("NOT (Disabled IS NULL)", "PluginName")
        Dim AMenu As MenuItem
        For iLoop = 0 To datarw.Length - 1
            'Name
            AMenu = New MenuItem
            AMenu.Text = datarw(iLoop).Item("PluginName")
            AMenu.Checked = datarw(iLoop).Item("Disabled")
            AddHandler AMenu.Click, AddressOf MenuItemDisable_Click
            MenuItemDisable.MenuItems.Add(AMenu)
        Next
        Cursor.Current = Cursors.Default
    End Sub
#End Region

#Region "Form"

    Private Sub FormSettings_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        ListViewPlugins.Focus()
    End Sub

    ''' <summary>
    ''' The config is released before the optional warm boot; m_MustReboot is only True after the
    ''' user accepted the reboot prompt on exit.
    ''' </summary>
    Private Sub FormSettings_Closed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Closed
        m_CHomeConfig.Clear()
        m_CHomeConfig.Dispose()
        m_CHomeConfig = Nothing

        If m_MustReboot Then
            Win32API.WarmBoot()
        End If
    End Sub

    Private Sub FormSettings_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        LoadConfig()
    End Sub

    ''' <summary>
    ''' Dispatches on the state that mirrors the selected item's color; Undefined does nothing.
    ''' </summary>
    Private Sub MenuItemAction_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItemAction.Click
        Dim item As ListViewItem

        If ListViewPlugins.SelectedIndices.Count > 0 Then
            item = ListViewPlugins.Items(ListViewPlugins.SelectedIndices(0))
            Select Case ActionState
                Case EnumActionState.Show
                    ShowPlugIn(item)
                Case EnumActionState.Hidden
                    HidePlugin(item)
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Finds the list item whose text equals the menu text, toggles Disabled after a prompt that
    ''' defaults to No, and keeps the color and check mark in step. Hidden items stay gray whatever
    ''' their Disabled value.
    ''' </summary>
    Private Sub MenuItemDisable_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim clickedMenu As MenuItem
        Dim item As ListViewItem
        Dim datarw As DataRow

        clickedMenu = CType(sender, MenuItem)
        item = Nothing
        datarw = Nothing
        ' If no list item has the menu's text, datarw stays Nothing and the click does nothing.
        For Each item In ListViewPlugins.Items
            If item.Text = clickedMenu.Text Then
                datarw = CType(item.Tag, DataRow)
                Exit For
            End If
        Next

        If Not (datarw Is Nothing) Then
            If clickedMenu.Checked Then
                If MessageBox.Show("Enable " & clickedMenu.Text & "?", "Enable plugin", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                    datarw.Item("Disabled") = False
                    If datarw("Visible") Then
                        item.ForeColor = SystemColors.WindowText
                    Else
                        item.ForeColor = SystemColors.GrayText
                    End If
                    clickedMenu.Checked = False
                End If
            Else
                If MessageBox.Show("Disable " & clickedMenu.Text & "?", "Disable plugin", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                    datarw.Item("Disabled") = True
                    If datarw("Visible") Then
                        item.ForeColor = Color.Red
                    Else
                        item.ForeColor = SystemColors.GrayText
                    End If
                    clickedMenu.Checked = True
                End If
            End If
        End If

    End Sub

    Private Sub MenuItemDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItemDelete.Click
        DeletePlugin()
    End Sub

    Private Sub ListViewPlugins_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles ListViewPlugins.KeyPress
        Select Case Asc(e.KeyChar)
            ' Enter opens Customize for the selected plugin. Handled stops the list from processing
            ' the key further.
            Case Keys.Enter
                CustomizePlugin()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Any color other than gray, red or window text alike, counts as visible and selects Hidden.
    ''' </summary>
    Private Sub ListViewPlugins_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ListViewPlugins.SelectedIndexChanged
        Dim cFlag As Color

        If ListViewPlugins.SelectedIndices.Count > 0 Then
            cFlag = ListViewPlugins.Items(ListViewPlugins.SelectedIndices(0)).ForeColor
            If cFlag.ToArgb = SystemColors.GrayText.ToArgb Then
                ActionState = EnumActionState.Show
            Else
                ActionState = EnumActionState.Hidden
            End If
        Else
            ActionState = EnumActionState.Undefined
        End If

    End Sub

    ''' <summary>
    ''' The plugin column takes whatever is left after the customizable column, a vertical scrollbar
    ''' and two borders. For example, 240 − 20 − 13 − 1×2 = 205 pixels.
    ''' </summary>
    Private Sub FormSettings_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ListViewPlugins.Width = Me.ClientSize.Width
        ColumnHeaderPlugin.Width = Me.ClientSize.Width - ColumnHeaderCustomizable.Width - _
                                   Win32API.GetSystemMetrics(Win32API.SM_CXVSCROLL) - _
                                   SystemInformation.BorderSize.Width * 2
    End Sub

#End Region

#Region "Menu File"

    ''' <summary>
    ''' Writes the whole table at once; nothing is saved until the exit handler calls this.
    ''' </summary>
    Private Sub SaveConfig()
        Cursor.Current = Cursors.WaitCursor
        m_CHomeConfig.SaveToRegistry()
        Cursor.Current = Cursors.Default
    End Sub

#End Region

#Region "Menu Action"

    ''' <summary>
    ''' Walks up from the gray item over gray rows to the last visible row, then gives the item that
    ''' row's Order plus one and moves it just below that row. With [A vis, B vis, C hid, D hid],
    ''' showing D at index 3 stops at B (I=1), sets D.Order = B.Order+1 and gives [A, B, D, C].
    ''' </summary>
    Private Sub ShowPlugIn(ByVal item As ListViewItem)
        Dim iLoop As Int32
        Dim I As Int32

        'Find the new place
        I = item.Index
        iLoop = I
        ' The item itself is gray, so the loop takes at least one step unless the item is already
        ' at index 0.
        Do While (I > 0) And (ListViewPlugins.Items(I).ForeColor.ToArgb = SystemColors.GrayText.ToArgb)
            I = I - 1
        Loop

        If IsDBNull(CType(item.Tag, DataRow).Item("Disabled")) Then
            item.ForeColor = SystemColors.WindowText
        Else
            If CType(item.Tag, DataRow).Item("Disabled") Then
                item.ForeColor = Color.Red
            Else
                item.ForeColor = SystemColors.WindowText
            End If
        End If
        CType(item.Tag, DataRow).Item("Visible") = True

        If I <> item.Index Then
            'Order
            If ListViewPlugins.Items(I).ForeColor.ToArgb = SystemColors.GrayText.ToArgb Then
                ' The walk ended on a hidden row at index 0: no plugin is visible, so the item
                ' becomes the first one.
                CType(item.Tag, DataRow).Item("Order") = 0
                I = -1
            Else
                ' The Order plus one makes the row sort just after its visible neighbor when the
                ' list is loaded again.
                CType(item.Tag, DataRow).Item("Order") = CType(ListViewPlugins.Items(I).Tag, DataRow).Item("Order") + 1
            End If

            'Move the item to his new place
            ListViewPlugins.Items.RemoveAt(item.Index)
            ListViewPlugins.Items.Insert(I + 1, item)

            'Change the selection
            item = ListViewPlugins.Items(iLoop)
            item.Selected = True
            item.Focused = True
            ListViewPlugins.EnsureVisible(item.Index)
        Else
            If I > 0 Then
                CType(item.Tag, DataRow).Item("Order") = CType(ListViewPlugins.Items(I - 1).Tag, DataRow).Item("Order") + 1
            Else
                CType(item.Tag, DataRow).Item("Order") = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Walks down over visible rows to the first hidden row, or past the end, and moves the item to
    ''' the top of the hidden block.
    ''' </summary>
    Private Sub HidePlugin(ByVal item As ListViewItem)
        Dim iLoop As Int32
        Dim I As Int32

        'Find the new place
        I = item.Index
        iLoop = I
        ' This walks down over visible rows (WindowText or Red) to the first hidden row, or stops
        ' at the last index. Stopped on a visible last row, the item goes after it.
        Do While (I < ListViewPlugins.Items.Count - 1) And _
            ((ListViewPlugins.Items(I).ForeColor.ToArgb = SystemColors.WindowText.ToArgb) Or _
             (ListViewPlugins.Items(I).ForeColor.ToArgb = Color.Red.ToArgb))
            I = I + 1
        Loop
        If ListViewPlugins.Items(I).ForeColor.ToArgb <> SystemColors.GrayText.ToArgb Then I = I + 1

        item.ForeColor = SystemColors.GrayText
        CType(item.Tag, DataRow).Item("Visible") = False
        ' Int32.MaxValue sorts the row after every visible row on the next load, where hidden rows
        ' end up in name order.
        CType(item.Tag, DataRow).Item("Order") = Int32.MaxValue

        If I <> item.Index Then
            'Move the item to his new place
            ListViewPlugins.Items.RemoveAt(item.Index)
            ' I − 1 allows for the removal, which shifts the later rows up by one. With [A, B, C
            ' hid], hiding A stops at C (I=2); removing index 0 and inserting at 1 gives [B, A,
            ' C], and the selection moves to B at index 0.
            ListViewPlugins.Items.Insert(I - 1, item)

            'Change the selection
            item = ListViewPlugins.Items(iLoop)
            item.Selected = True
            item.Focused = True
            ListViewPlugins.EnsureVisible(item.Index)
        End If
    End Sub

    ''' <summary>
    ''' Moves within the item's own block only: gray with gray, or red and window text together. The
    ''' swap of Order values with the neighbor keeps the new position after save and reload. At the
    ''' top, or at a block boundary, nothing happens.
    ''' </summary>
    Private Sub MovePluginUp(ByVal item As ListViewItem)
        Dim iItem As Int32
        Dim iOrder As Int32
        Dim isSameBlock As Boolean

        iItem = item.Index
        If iItem > 0 Then
            If (item.ForeColor.ToArgb = SystemColors.GrayText.ToArgb) Then
                isSameBlock = (ListViewPlugins.Items(iItem - 1).ForeColor.ToArgb = SystemColors.GrayText.ToArgb)
            Else
                isSameBlock = (ListViewPlugins.Items(iItem - 1).ForeColor.ToArgb = Color.Red.ToArgb) Or _
                     (ListViewPlugins.Items(iItem - 1).ForeColor.ToArgb = SystemColors.WindowText.ToArgb)
            End If

            If isSameBlock Then
                'Exchange order
                iOrder = CType(item.Tag, DataRow).Item("Order")
                CType(item.Tag, DataRow).Item("Order") = CType(ListViewPlugins.Items(iItem - 1).Tag, DataRow).Item("Order")
                CType(ListViewPlugins.Items(iItem - 1).Tag, DataRow).Item("Order") = iOrder

                'Move the item to his new place
                ListViewPlugins.Items.RemoveAt(item.Index)
                ListViewPlugins.Items.Insert(iItem - 1, item)

                'Set selection
                item.Selected = True
                item.Focused = True
                ListViewPlugins.EnsureVisible(item.Index)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirror of MovePluginUp; it stops at the last row or where the next item is in the other
    ''' block.
    ''' </summary>
    Private Sub MovePluginDown(ByVal item As ListViewItem)
        Dim iItem As Int32
        Dim iOrder As Int32
        Dim isSameBlock As Boolean

        iItem = item.Index
        If iItem < ListViewPlugins.Items.Count - 1 Then
            If (item.ForeColor.ToArgb = SystemColors.GrayText.ToArgb) Then
                isSameBlock = (ListViewPlugins.Items(iItem + 1).ForeColor.ToArgb = SystemColors.GrayText.ToArgb)
            Else
                isSameBlock = (ListViewPlugins.Items(iItem + 1).ForeColor.ToArgb = Color.Red.ToArgb) Or _
                         (ListViewPlugins.Items(iItem + 1).ForeColor.ToArgb = SystemColors.WindowText.ToArgb)
            End If

            If isSameBlock Then
                'Exchange order
                iOrder = CType(item.Tag, DataRow).Item("Order")
                CType(item.Tag, DataRow).Item("Order") = CType(ListViewPlugins.Items(iItem + 1).Tag, DataRow).Item("Order")
                CType(ListViewPlugins.Items(iItem + 1).Tag, DataRow).Item("Order") = iOrder

                'Move the item to his new place
                ListViewPlugins.Items.RemoveAt(item.Index)
                ListViewPlugins.Items.Insert(iItem + 1, item)

                'Set selection
                item.Selected = True
                item.Focused = True
                ListViewPlugins.EnsureVisible(item.Index)
            End If
        End If

    End Sub

    Private Sub MenuItemMoveUp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItemMoveUp.Click
        If ListViewPlugins.SelectedIndices.Count > 0 Then
            MovePluginUp(ListViewPlugins.Items(ListViewPlugins.SelectedIndices(0)))
        End If
    End Sub

    Private Sub MenuItemMoveDown_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItemMoveDown.Click
        If ListViewPlugins.SelectedIndices.Count > 0 Then
            MovePluginDown(ListViewPlugins.Items(ListViewPlugins.SelectedIndices(0)))
        End If
    End Sub

#End Region

#Region "Menu Menu"

    ''' <summary>
    ''' Refuses to close unless at least one row is visible and enabled; a null Disabled counts as
    ''' enabled here, as in LoadConfig.
    ''' </summary>
    Private Sub MenuItemExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItemExit.Click
        Dim datarw As DataRow()
        Dim pluginGuid As Guid

        'We must have at least 1 plugin visible AND enable!
        datarw = m_CHomeConfig.DataTablePlugins.Select("((NOT Disabled) OR (Disabled IS NULL)) AND (Visible)")
        If datarw.Length > 0 Then
            'Save changes
            If m_CHomeConfig.HasChanges() Then
                If MessageBox.Show("Do you want to save the changes?", "Save changes", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                    SaveConfig()

                    'Check if AnquetsPlugin emulate a ChildMode
                    datarw = m_CHomeConfig.DataTablePlugins.Select("((NOT Disabled) OR (Disabled IS NULL)) AND (Visible) AND (GUID='" & CHomeConfig.GUID_CTESTUIPLUGIN_PLUGIN & "')", "PluginName", DataViewRowState.OriginalRows)
                    If (datarw.Length > 0) Or m_LoadedFromXml Then
                        ' Yes only sets the flag; the warm boot runs in FormSettings_Closed after
                        ' Me.Close.
                        If MessageBox.Show("The changes require a reboot to take effect." & ControlChars.NewLine & "Reboot the device now?", "Reboot required", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                            m_MustReboot = True
                        Else
                            MessageBox.Show("The new settings have been saved." & ControlChars.NewLine & "Remember to reboot the device.", "ATTENTION", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                            m_MustReboot = False
                        End If
                    Else
                        'Emulate PSCM_VISIBILITYCHANGED for the main menu
                        pluginGuid = New Guid(CHomeConfig.GUID_CHOME)
                        ' No reboot is needed on this path, so m_MustReboot stays False.
                        Win32API.SHOnPluginDataChange(pluginGuid)
                        m_MustReboot = False
                    End If
                End If
            End If
            Me.Close()
        Else
            MessageBox.Show("You must have at least one VISIBLE AND NOT DISABLED plugin", "Invalide configuration", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End If
    End Sub

    Private Sub MenuItemAbout_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItemAbout.Click
        ShowAbout()
    End Sub

    ''' <summary>
    ''' Shown modally with this form as owner, then disposed.
    ''' </summary>
    Private Sub ShowAbout()
        Dim aboutForm As FormAbout

        aboutForm = New FormAbout
        aboutForm.Owner = Me
        aboutForm.ShowDialog()
        aboutForm.Dispose()
        aboutForm = Nothing

    End Sub
#End Region

#Region "Menu Plugin"

    Private Sub MenuItemNew_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItemNew.Click
        NewPlugin()
    End Sub

    ''' <summary>
    ''' Aborts when GetPluginName returns an empty name (cancel or duplicate). The new row is
    ''' hidden, enabled, customizable and ordered last. It is added in memory only, so the reload
    ''' skips the registry.
    ''' </summary>
    Private Sub NewPlugin()
        Dim sName As String

        'Ask for confirmation
        If MessageBox.Show("Create a new plugin?", "New Plugin", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            sName = GetPluginName()
            If sName.Length > 0 Then
                'Create new plugin
                Dim datarw As DataRow

                datarw = m_CHomeConfig.DataTablePlugins.NewRow()
                datarw("PluginName") = sName
                datarw("GUID") = CHomeConfig.GUID_CWELCOMECENTER_PLUGIN
                datarw("Visible") = False
                datarw("Disabled") = False
                datarw("Customizable") = True
                datarw("Order") = Int32.MaxValue
                datarw("CollapsedTitle") = DBNull.Value
                datarw("IconPaths") = "2508;2508"
                datarw("DisablePageCounter") = False
                datarw("LocName") = DBNull.Value
                m_CHomeConfig.DataTablePlugins.Rows.Add(datarw)
                LoadConfig(False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns an empty string on cancel or on a duplicate name. The name goes through
    ''' Commun.DbStringFormat before it is placed in the filter. Select returns only current rows,
    ''' so a name deleted in this session can be reused.
    ''' </summary>
    Private Function GetPluginName() As String
        Dim inputForm As FormInputBox
        Dim sName As String
        Dim datarw As DataRow()

        sName = ""
        inputForm = New FormInputBox
        inputForm.Owner = Me
        If inputForm.ShowDialog("Plugin name:", "New plugin", sName, False) = Windows.Forms.DialogResult.OK Then
            datarw = m_CHomeConfig.DataTablePlugins.Select("PluginName='" & Commun.DbStringFormat(sName) & "'")
            If datarw.Length > 0 Then
                MessageBox.Show("Plugin name is already in used" & ControlChars.NewLine & sName, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                sName = ""
            End If
        End If
        inputForm.Dispose()

        Return sName
    End Function

    ''' <summary>
    ''' Only customizable items open FormCustomize, which gets the plugin name and the shared
    ''' config; any other item beeps.
    ''' </summary>
    Private Sub CustomizePlugin()
        Dim customizeForm As FormCustomize
        Dim item As ListViewItem

        If ListViewPlugins.SelectedIndices.Count > 0 Then
            item = ListViewPlugins.Items(ListViewPlugins.SelectedIndices(0))
            If item.SubItems(1).Text.Length > 0 Then
                customizeForm = New FormCustomize
                customizeForm.Owner = Me
                customizeForm.Execute(item.Text, m_CHomeConfig)
                customizeForm.Dispose()
            Else
                Beep()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Only customizable items can be deleted, after a prompt that defaults to No; any other item
    ''' beeps.
    ''' </summary>
    Private Sub DeletePlugin()
        Dim item As ListViewItem
        Dim datarw As DataRow

        If ListViewPlugins.SelectedIndices.Count > 0 Then
            item = ListViewPlugins.Items(ListViewPlugins.SelectedIndices(0))
            If item.SubItems(1).Text.Length > 0 Then
                'Ask for confirmation
                If MessageBox.Show("Delete " & item.Text & "?", "Delete plugin", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                    datarw = CType(item.Tag, DataRow)
                    ' Marks the row Deleted, or removes it outright if it was added in this
                    ' session. Either way, it drops out of later Select calls, which return
                    ' current rows by default.
                    datarw.Delete()
                    ListViewPlugins.Items.Remove(item)
                End If
            Else
                Beep()
            End If
        End If

    End Sub

    Private Sub MenuItemCustomize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemCustomize.Click
        CustomizePlugin()
    End Sub

#End Region

End Class
