Public Class FormPageOrder

    ' *** Instance variables
    ' ***********************************************************************************************************

    Dim m_CHomeConfig As CHomeConfig
    Dim m_PluginGuid As String


    ' *** Public methods
    ' ***********************************************************************************************************

    Public Function Execute(ByVal pluginName As String, ByVal pageName As String, ByVal config As CHomeConfig) As Boolean
        Dim retVal As Boolean = False
        Dim dataRows() As DataRow
        ' Get configuration
        m_CHomeConfig = config
        ' Get plugin GUID
        dataRows = m_CHomeConfig.DataTablePlugins.Select("PluginName='" & Commun.DbStringFormat(pluginName) & "'")
        If dataRows.Length > 0 Then
            m_PluginGuid = dataRows(0)("GUID")
            ' Load pages and show dialog box
            Call LoadPages(pluginName, pageName)
            ' The configuration rows change only when the user confirms. Cancel or a missing
            ' plugin returns False.
            If Me.ShowDialog() = DialogResult.OK Then
                ' Save pages and return success
                Call SavePages()
                retVal = True
            End If
        Else
            MessageBox.Show("Plugin not found: " & pluginName, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        End If
        Return retVal
    End Function


    ' *** Private methods
    ' ***********************************************************************************************************

    Private Sub LoadPages(ByVal pluginName As String, ByVal pageName As String)
        Dim i As Integer
        Dim nameP As String
        Dim lvItem As ListViewItem
        Dim dataRows() As DataRow
        Dim selectIndex As Integer = -1
        ' Load the pages
        Cursor.Current = Cursors.WaitCursor
        ListViewPages.BeginUpdate()
        ListViewPages.Items.Clear()
        dataRows = m_CHomeConfig.DataTablePages.Select("PluginName='" & Commun.DbStringFormat(pluginName) & "'", "Order")
        For i = 0 To dataRows.Length - 1
            nameP = dataRows(i)("PageName")
            lvItem = New ListViewItem(nameP)
            lvItem.SubItems.Add(dataRows(i)("Text_1"))
            lvItem.Tag = dataRows(i)
            ListViewPages.Items.Add(lvItem)
            ' The selected page ?
            If nameP = pageName Then
                ' Save the item index to select it later.
                selectIndex = i
            End If
        Next
        ListViewPages.EndUpdate()
        If selectIndex >= 0 Then
            ' Select the item with the given name
            lvItem = ListViewPages.Items(selectIndex)
            lvItem.Selected = True
            lvItem.Focused = True
            ListViewPages.EnsureVisible(selectIndex)
        End If
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub SavePages()
        Dim i As Integer
        Dim dataRow1 As DataRow
        Dim itemText As String = ""
        Cursor.Current = Cursors.WaitCursor
        For i = 0 To ListViewPages.Items.Count - 1
            dataRow1 = CType(ListViewPages.Items(i).Tag, DataRow)
            ' For the page-select plugin each list item's text stays fixed and only the rows moved
            ' between items. Each swap gives the partner row the PageName and Order of the slot it
            ' sits in; the swaps repeat until this slot's row has its own. This relies on page names
            ' being unique. The GUID comparison is case-sensitive.
            If m_PluginGuid = CHomeConfig.GUID_CWELCOMECENTER_PLUGIN Then
                ' Plugin: Page select
                Do While dataRow1("PageName") <> ListViewPages.Items(i).Text
                    ' The order of the page changed => swap the two pages
                    Dim j As Integer = Me.FindItemText(ListViewPages, dataRow1("PageName"))
                    If j >= 0 Then
                        Dim dataRow2 As DataRow = CType(ListViewPages.Items(j).Tag, DataRow)
                        Dim intBuf As Integer
                        Dim itemBuf As String
                        ' Swap PageName
                        itemBuf = dataRow1("PageName")
                        dataRow1("PageName") = dataRow2("PageName")
                        dataRow2("PageName") = itemBuf
                        ' Swap Order
                        intBuf = dataRow1("Order")
                        dataRow1("Order") = dataRow2("Order")
                        dataRow2("Order") = intBuf
                    End If
                Loop
            Else
                ' Plugin: not page select
                dataRow1("Order") = i
            End If
        Next
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub MenuItemMoveUp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItemMoveUp.Click
        If ListViewPages.SelectedIndices.Count > 0 Then
            Call MovePageUp(ListViewPages.Items(ListViewPages.SelectedIndices(0)))
        End If
    End Sub

    Private Sub MenuItemMoveDown_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItemMoveDown.Click
        If ListViewPages.SelectedIndices.Count > 0 Then
            Call MovePageDown(ListViewPages.Items(ListViewPages.SelectedIndices(0)))
        End If
    End Sub

    Private Sub MovePageUp(ByVal item As ListViewItem)
        Dim i As Integer = item.Index
        If i > 0 Then
            ' In page-select mode the page name column stays put. Only the Text 1 cell and the row
            ' in Tag swap with the neighbour, and the selection follows them to i - 1.
            If m_PluginGuid = CHomeConfig.GUID_CWELCOMECENTER_PLUGIN Then
                ' Plugin: Page select
                Dim itemBuf As String = item.SubItems(1).Text
                Dim dataRowBuf As DataRow = CType(item.Tag, DataRow)
                item.SubItems(1).Text = ListViewPages.Items(i - 1).SubItems(1).Text
                ListViewPages.Items(i - 1).SubItems(1).Text = itemBuf
                item.Tag = ListViewPages.Items(i - 1).Tag
                ListViewPages.Items(i - 1).Tag = dataRowBuf
                item = ListViewPages.Items(i - 1)

            Else
                ' Plugin: not page select
                ' Swap the two pages (in the listview)
                ' * Remove the item from the listview
                ListViewPages.Items.RemoveAt(item.Index)
                ' * Insert the item in the listview
                ListViewPages.Items.Insert(i - 1, item)
            End If

            item.Selected = True
            item.Focused = True
            ListViewPages.EnsureVisible(item.Index)
        End If
    End Sub

    Private Sub MovePageDown(ByVal item As ListViewItem)
        Dim i As Integer = item.Index
        If i < ListViewPages.Items.Count - 1 Then
            If m_PluginGuid = CHomeConfig.GUID_CWELCOMECENTER_PLUGIN Then
                ' Plugin: Page select
                Dim itemBuf As String = item.SubItems(1).Text
                Dim dataRowBuf As DataRow = CType(item.Tag, DataRow)
                item.SubItems(1).Text = ListViewPages.Items(i + 1).SubItems(1).Text
                ListViewPages.Items(i + 1).SubItems(1).Text = itemBuf
                item.Tag = ListViewPages.Items(i + 1).Tag
                ListViewPages.Items(i + 1).Tag = dataRowBuf
                item = ListViewPages.Items(i + 1)


            Else
                ' Plugin: not page select
                ' Swap the two pages (in the listview)
                ' * Remove the item from the listview
                ListViewPages.Items.RemoveAt(item.Index)
                ' * Insert the item in the listview
                ListViewPages.Items.Insert(i + 1, item)
            End If

            item.Selected = True
            item.Focused = True
            ListViewPages.EnsureVisible(item.Index)
        End If
    End Sub

    Private Sub FormPageOrder_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Activated
        ' Focusing the list lets the device keys move the selection straight away.
        ListViewPages.Focus()
    End Sub

    Private Sub FormPageOrder_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Resize
        ListViewPages.Width = Me.ClientSize.Width
        ' Each column gets half the width left after the vertical scroll bar and two borders. For
        ' example, (320 - 13 - 2) / 2 = 152.5 is rounded to even, giving 152.
        ColumnHeaderPage.Width = ((Me.ClientSize.Width - Win32API.GetSystemMetrics(Win32API.SM_CXVSCROLL)) - SystemInformation.BorderSize.Width * 2) / 2
        ColumnHeaderText1.Width = ((Me.ClientSize.Width - Win32API.GetSystemMetrics(Win32API.SM_CXVSCROLL)) - SystemInformation.BorderSize.Width * 2) / 2
    End Sub

    ''' <summary>
    ''' The match ignores case and returns the first matching item.
    ''' </summary>
    Private Function FindItemText(ByVal aListView As ListView, ByVal aText As String) As Integer
        Dim i As Integer

        For i = 0 To aListView.Items.Count - 1
            If aListView.Items(i).Text.ToUpper = aText.ToUpper Then
                Exit For
            End If
        Next

        ' If the loop finishes without a match, i equals Count, so -1 is returned.
        If i < aListView.Items.Count Then
            Return i
        Else
            Return -1
        End If

    End Function

    Private Sub MenuItemCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItemCancel.Click
        ' Setting DialogResult closes the modal dialog that ShowDialog opened.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub MenuItemDone_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItemDone.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
End Class
