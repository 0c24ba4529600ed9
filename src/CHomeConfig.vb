''' <summary>
''' Keeps the home screen's plugin and page settings in step between the registry and two dataset
''' tables, with one row per plugin and one per page. LoadFromRegistry clears the tables and
''' rebuilds them from the plugin subkeys and their semicolon-separated Plugins and Pages order
''' lists. It then accepts changes, so every loaded row starts Unchanged. Edits made afterwards set
''' the row states that SaveToRegistry reads to decide which keys to delete, create or rewrite. The
''' same data is written once under the SOFTWARE root and once under a Security root, which the
''' edition found by the constructor picks.
''' </summary>
Public Class CHomeConfig
    Inherits DataSets_CHomeConfig


    ''' <summary>
    ''' Registry GUID values are matched against these by plain string equality, so the stored text,
    ''' braces included, must match for a plugin to get the special handling below.
    ''' </summary>
    Public Const GUID_CWELCOMECENTER_PLUGIN As String = "{C5A51777-B837-447d-8947-FAF3FF9D570B}"
    Public Const GUID_SETTINGS_PLUGIN As String = "{1DE8DD6B-D74D-4d2e-A8C3-72439F2B8402}"
    Public Const GUID_CTESTUIPLUGIN_PLUGIN As String = "{3255042D-AE66-4cf7-AD1D-718C3004DBE9}"
    Public Const GUID_CHOME As String = "{E9267CAB-02EE-4f37-8216-6BF6A8FF5A71}"
    Public Const GUID_CUSTOM_PAGE As String = "{2F710F22-9F19-43fa-8F35-9927D246B078}"

    ''' <summary>
    ''' Orders strings so that a trailing number compares by value: "Page2" sorts before "Page10",
    ''' which a plain text comparison would reverse.
    ''' </summary>
    Private Class SeqStringComparer
        Implements System.Collections.IComparer

        ''' <summary>
        ''' Finds the first digit in x. If x has none, the whole strings are compared as text.
        ''' Otherwise the first CheckLenX characters of both strings are compared as text, and only
        ''' on a tie are the remainders compared as numbers. Example: x "Page10" and y "Page2" give
        ''' CheckLenX 4, and both prefixes are "Page". The remainders give 10 and 2, so the result
        ''' is 1. The split point comes from x alone.
        ''' </summary>
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
            Dim StrX As String
            Dim StrY As String
            Dim CheckLenX As Integer
            Dim Result As Integer
            StrX = CType(x, String)
            StrY = CType(y, String)
            CheckLenX = 0
            While CheckLenX < StrX.Length
                If Char.IsDigit(StrX.Chars(CheckLenX)) Then Exit While
                CheckLenX += 1
            End While
            ' CheckLenX reaching the full length means the scan found no digit in x.
            If CheckLenX = StrX.Length Then
                If StrX > StrY Then
                    Result = 1
                ElseIf StrX < StrY Then
                    Result = -1
                Else
                    Result = 0
                End If
            Else
                If StrX.Substring(0, CheckLenX) > StrY.Substring(0, CheckLenX) Then
                    Result = 1
                ElseIf StrX.Substring(0, CheckLenX) < StrY.Substring(0, CheckLenX) Then
                    Result = -1
                Else
                    ' Val reads only the leading number of each remainder, so "10a" gives 10 and a
                    ' remainder starting with a letter gives 0.
                    If Val(StrX.Substring(CheckLenX)) > Val(StrY.Substring(CheckLenX)) Then
                        Result = 1
                    ElseIf Val(StrX.Substring(CheckLenX)) < Val(StrY.Substring(CheckLenX)) Then
                        Result = -1
                    Else
                        Result = 0
                    End If

                End If

            End If
            Return Result

        End Function
    End Class

    Private Enum CHomeEdition
        Standard
        Neo
    End Enum
    ''' <summary>
    ''' Set once in the constructor. It chooses where saving writes its second copy, and whether
    ''' loading reads the GUID_CWELCOMECENTER_PLUGIN plugin from the Security key.
    ''' </summary>
    Dim m_Edition As CHomeEdition

    ''' <summary>
    ''' Rebuilds both tables from HKEY_LOCAL_MACHINE, opening every key read-only. Plugins come from
    ''' the subkeys of the SOFTWARE root, and pages come from the subkeys of each customizable
    ''' plugin key. A subkey without a GUID value gets no row, and its pages are not read. Errors
    ''' are shown in a message box and loading moves on: a failing page skips only that page, and a
    ''' failing plugin skips the rest of that plugin.
    ''' </summary>
    Public Sub LoadFromRegistry()

        ' Empties the dataset first, so a reload replaces rows instead of adding duplicates.
        Clear()

        Dim rk As Microsoft.Win32.RegistryKey
        Dim regPluginsKey As Microsoft.Win32.RegistryKey
        Dim regPluginsSecKey As Microsoft.Win32.RegistryKey

        '0) Load CHome plugin list
        regPluginsKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\CHome", False)
        ' Values are read from this key only in the Neo case below, yet its absence still stops
        ' the whole load.
        regPluginsSecKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Security\CHome", False)


        ' Both roots must open. Otherwise whichever one did open is closed and the tables stay
        ' empty.
        If (Not regPluginsKey Is Nothing) And (Not regPluginsSecKey Is Nothing) Then
            Dim Plugins() As String
            Dim OrderedPlugins() As String
            Dim PluginString As String
            Dim PluginRow As DataRow
            Dim PageRow As DataRow
            Dim PluginGuid As String
            Dim PluginIndex As Integer
            Dim PageIndex As Integer
            Dim Index As Integer
            Dim Pages() As String
            Dim OrderedPages() As String
            Dim PagesString As String
            Dim PageGuid As String

            Dim regPageKey As Microsoft.Win32.RegistryKey
            Dim regPluginKey As Microsoft.Win32.RegistryKey

            Try
                'Load plugin sequence
                PluginString = regPluginsKey.GetValue("Plugins", "")
                'remove last ";" if exists
                If (PluginString.Length > 0) AndAlso (PluginString.Substring(PluginString.Length - 1, 1) = ";") Then
                    ' The trailing separator is cut so Split yields no empty last name. Example:
                    ' "A;B;" becomes "A;B" and splits into A and B. An empty value splits into one
                    ' empty entry, which matches no subkey name, so every plugin then loads
                    ' hidden.
                    PluginString = PluginString.Substring(0, PluginString.Length - 1)
                End If
                OrderedPlugins = Split(PluginString, ";")

                'iterate through plugins
                Plugins = regPluginsKey.GetSubKeyNames
                If Not Plugins Is Nothing Then
                    For PluginIndex = 0 To Plugins.Length - 1
                        'load plugin key
                        regPluginKey = regPluginsKey.OpenSubKey(Plugins(PluginIndex), False)
                        If Not regPluginKey Is Nothing Then
                            Try

                                ' A missing GUID reads as the empty string, which the next test
                                ' uses to skip the subkey.
                                PluginGuid = regPluginKey.GetValue("GUID", "")
                                If PluginGuid.Length > 0 Then
                                    PluginRow = DataTablePlugins.NewRow()
                                    PluginRow.Item("PluginName") = Plugins(PluginIndex)
                                    PluginRow.Item("GUID") = PluginGuid
                                    'CWC and Settings are customizable
                                    If (PluginGuid = GUID_CWELCOMECENTER_PLUGIN) Or (PluginGuid = GUID_SETTINGS_PLUGIN) Then
                                        ' Only these two plugins get page rows. On save, only they
                                        ' have their optional values and page keys written.
                                        PluginRow.Item("Customizable") = True
                                    Else
                                        PluginRow.Item("Customizable") = False
                                    End If

                                    'check visibility and ordering
                                    Index = Array.FindIndex(OrderedPlugins, Function(name) String.Compare(name, Plugins(PluginIndex), True) = 0)
                                    ' The case-insensitive position in the Plugins list becomes
                                    ' the display order. Hidden plugins get Integer.MaxValue so
                                    ' that, sorted by Order, they fall after every visible one.
                                    ' Example: the list "A;B" gives subkey b Order 1 and visible,
                                    ' and subkey C Order Integer.MaxValue and hidden.
                                    If Index >= 0 Then
                                        'plugin is visible
                                        PluginRow.Item("Order") = Index
                                        PluginRow.Item("Visible") = True
                                    Else
                                        'plugin is hidden
                                        PluginRow.Item("Order") = Integer.MaxValue
                                        PluginRow.Item("Visible") = False
                                    End If
                                    'special case for edition neo: CWC disabled setting is in Security/CHome (Write-protected)
                                    ' Where Security/CHome has no key for it, its SOFTWARE key is read instead.
                                    If (m_Edition = CHomeEdition.Neo) And (PluginGuid = GUID_CWELCOMECENTER_PLUGIN) Then
                                        ' When a Security counterpart exists, every later read for
                                        ' this plugin comes from it, its Pages list and page
                                        ' subkeys included. The SOFTWARE key is closed here
                                        ' because only the swapped reference is closed at the end.
                                        rk = regPluginsSecKey.OpenSubKey(Plugins(PluginIndex), False)
                                        If Not rk Is Nothing Then
                                            regPluginKey.Close()
                                            regPluginKey = rk
                                        End If
                                    End If

                                    'load "disable plugin" setting
                                    Dim IsDisabled As Long
                                    ' A missing value reads as -1, which gives False for the
                                    ' GUID_CWELCOMECENTER_PLUGIN plugin but DBNull for others.
                                    ' Saving skips DBNull, so those other plugins keep their
                                    ' registry value untouched. Numbers outside -1..1 leave the
                                    ' column at its default. A value CLng cannot convert throws
                                    ' before the row is added, so that plugin gets no row.
                                    IsDisabled = CLng(regPluginKey.GetValue("Disabled", -1))
                                    If (IsDisabled >= -1) And (IsDisabled <= 1) Then
                                        Select Case IsDisabled
                                            Case -1
                                                If (PluginGuid = GUID_CWELCOMECENTER_PLUGIN) Then
                                                    PluginRow.Item("Disabled") = False
                                                Else
                                                    PluginRow.Item("Disabled") = DBNull.Value
                                                End If
                                            Case 0
                                                PluginRow.Item("Disabled") = False
                                            Case 1
                                                PluginRow.Item("Disabled") = True
                                        End Select

                                    End If

                                    'same for DisablePageCounter (CWC)
                                    Dim IsPageCounterDisabled As Long
                                    ' Uses the same three-way mapping as Disabled. Saving writes
                                    ' it back only for customizable plugins.
                                    IsPageCounterDisabled = CLng(regPluginKey.GetValue("DisablePageCounter", -1))
                                    If (IsPageCounterDisabled >= -1) And (IsPageCounterDisabled <= 1) Then
                                        Select Case IsPageCounterDisabled
                                            Case -1
                                                If (PluginGuid = GUID_CWELCOMECENTER_PLUGIN) Then
                                                    PluginRow.Item("DisablePageCounter") = False
                                                Else
                                                    PluginRow.Item("DisablePageCounter") = DBNull.Value
                                                End If
                                            Case 0
                                                PluginRow.Item("DisablePageCounter") = False
                                            Case 1
                                                PluginRow.Item("DisablePageCounter") = True
                                        End Select

                                    End If

                                    'Collapsed title may be null
                                    PluginRow.Item("CollapsedTitle") = regPluginKey.GetValue("CONDENSEDTITLE", DBNull.Value)

                                    'Load Icon path and name, may be null (Win Mobile)
                                    PluginRow.Item("IconPaths") = regPluginKey.GetValue("ICONPATHS", DBNull.Value)

                                    ' The DBNull default keeps a missing value distinct from an
                                    ' empty string, and saving uses that to leave it out.
                                    PluginRow.Item("LocName") = regPluginKey.GetValue("LocName", DBNull.Value)

                                    ' The row is added before its pages are read, so a failure
                                    ' among the pages still keeps the plugin row.
                                    DataTablePlugins.Rows.Add(PluginRow)


                                    'Load pages
                                    'generic pages are only customizable for CWC and settings
                                    If CType(PluginRow.Item("Customizable"), Boolean) Then

                                        'load page sequence and hidden page list
                                        PagesString = regPluginKey.GetValue("Pages", "")
                                        'remove last ";" if exists
                                        If (PagesString.Length > 0) AndAlso (PagesString.Substring(PagesString.Length - 1, 1) = ";") Then
                                            ' Same trailing-separator trim as for the Plugins
                                            ' list.
                                            PagesString = PagesString.Substring(0, PagesString.Length - 1)
                                        End If
                                        OrderedPages = Split(PagesString, ";")

                                        Pages = regPluginKey.GetSubKeyNames

                                        'CWC (special case) we order the pages by name
                                        If (PluginGuid = GUID_CWELCOMECENTER_PLUGIN) Then
                                            Dim aComparer As New SeqStringComparer()
                                            ' For this plugin, the sorted position of each subkey
                                            ' becomes its Order below, and the Pages list decides
                                            ' only visibility.
                                            System.Array.Sort(Pages, aComparer)
                                        End If

                                        'iterate through pages
                                        If Not Pages Is Nothing Then
                                            For PageIndex = 0 To Pages.Length - 1

                                                'load page key
                                                regPageKey = regPluginKey.OpenSubKey(Pages(PageIndex), False)
                                                If Not regPageKey Is Nothing Then
                                                    Try
                                                        PageGuid = regPageKey.GetValue("GUID", "")
                                                        If PageGuid.Length > 0 Then
                                                            PageRow = DataTablePages.NewRow()
                                                            PageRow.Item("PluginName") = PluginRow.Item("PluginName")
                                                            PageRow.Item("PageName") = Pages(PageIndex)
                                                            PageRow.Item("GUID") = PageGuid

                                                            ' The case-insensitive position in the Pages list
                                                            ' becomes the Order, except for the
                                                            ' GUID_CWELCOMECENTER_PLUGIN plugin, which keeps its
                                                            ' sorted position.
                                                            Index = Array.FindIndex(OrderedPages, Function(name) String.Compare(name, Pages(PageIndex), True) = 0)
                                                            If (Index >= 0) Then
                                                                'page is visible
                                                                PageRow.Item("Visible") = True
                                                                If (PluginGuid = GUID_CWELCOMECENTER_PLUGIN) Then
                                                                    PageRow.Item("Order") = PageIndex
                                                                Else
                                                                    PageRow.Item("Order") = Index
                                                                End If
                                                            Else
                                                                'page is hidden
                                                                PageRow.Item("Visible") = False
                                                                If (PluginGuid = GUID_CWELCOMECENTER_PLUGIN) Then
                                                                    PageRow.Item("Order") = PageIndex
                                                                Else
                                                                    ' Hidden pages get 1000 plus their subkey position,
                                                                    ' so they sort after visible pages while the list
                                                                    ' holds fewer than 1000 entries. Example: a hidden
                                                                    ' third subkey gets Order 1002.
                                                                    PageRow.Item("Order") = 1000 + PageIndex
                                                                End If
                                                            End If

                                                            ' Missing text values become empty strings. Only
                                                            ' Text_2 defaults to DBNull, and saving writes TEXT2
                                                            ' only when it is not DBNull.
                                                            PageRow.Item("PageTitle") = regPageKey.GetValue("TitleText", "")
                                                            PageRow.Item("Text_1") = regPageKey.GetValue("TEXT1", "")
                                                            PageRow.Item("Text_2") = regPageKey.GetValue("TEXT2", DBNull.Value)
                                                            PageRow.Item("ActionUrl") = regPageKey.GetValue("ACTIONURL", "")
                                                            PageRow.Item("Softkey2Text") = regPageKey.GetValue("SK2TEXT", "")
                                                            PageRow.Item("Softkey2Url") = regPageKey.GetValue("SK2URL", "")
                                                            PageRow.Item("Picture") = regPageKey.GetValue("PICTURES", "")

                                                            DataTablePages.Rows.Add(PageRow)
                                                        End If
                                                    Catch ex As Exception
                                                        ' Shows the error and goes on to the next page. The
                                                        ' key is still closed below.
                                                        MessageBox.Show("Error while loading from the registry" & ControlChars.CrLf & ex.Message & ControlChars.CrLf & ex.StackTrace, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                                                    End Try
                                                    regPageKey.Close()
                                                End If
                                            Next
                                        End If
                                    End If
                                End If

                            Catch ex As Exception
                                MessageBox.Show("Error while loading from the registry" & ControlChars.CrLf & ex.Message & ControlChars.CrLf & ex.StackTrace, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                            End Try

                            ' After a Neo swap, this closes the Security key, since the SOFTWARE
                            ' key was closed at the swap.
                            regPluginKey.Close()
                        End If
                    Next
                End If
            Catch ex As Exception
                ' An error outside a single plugin, such as reading the Plugins value, ends the
                ' scan, and rows already added stay.
                MessageBox.Show("Error while loading from the registry" & ControlChars.CrLf & ex.Message & ControlChars.CrLf & ex.StackTrace, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            End Try

            regPluginsKey.Close()
            regPluginsSecKey.Close()

        Else
            If Not regPluginsKey Is Nothing Then regPluginsKey.Close()
            If Not regPluginsSecKey Is Nothing Then regPluginsSecKey.Close()
        End If
        ' Marks every loaded row Unchanged, so the states SaveToRegistry reads reflect only edits
        ' made after this load.
        AcceptChanges()
    End Sub

    ''' <summary>
    ''' Writes the same tables first to the SOFTWARE root and then to a Security root:
    ''' DefaultSettings for the Standard edition, or Security\CHome itself for Neo. No AcceptChanges
    ''' runs between the two passes, so both see the same Added, Modified and Deleted rows.
    ''' </summary>
    Public Sub SaveToRegistry()

        ' Runs outside the handler below. The private overload catches errors while writing, but
        ' not an error raised while opening its root for writing.
        SaveToRegistry("SOFTWARE\Microsoft\CHome")
        Try
            If m_Edition = CHomeEdition.Standard Then
                SaveToRegistry("Security\CHome\DefaultSettings")
            Else
                SaveToRegistry("Security\CHome")
            End If
        Catch ex As Exception
            ' Reached when opening the Security root for writing throws.
            MessageBox.Show("Permission denied when writing registry key", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Writes one root. It deletes the keys of removed rows, rebuilds the Plugins and
    ''' DisabledPlugins lists from the current rows in Order, and updates plugin and page values. If
    ''' rootKeyName does not exist, nothing is written and the key is not created.
    ''' </summary>
    Private Sub SaveToRegistry(ByVal rootKeyName As String)

        'Open CHome RegKey
        Dim regPluginsKey As Microsoft.Win32.RegistryKey
        regPluginsKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(rootKeyName, True)
        If Not regPluginsKey Is Nothing Then
            Dim PluginString As String
            Dim DisabledPluginString As String
            Dim PluginIndex As Integer
            Dim PageIndex As Integer
            Dim PluginRow As DataRow
            Dim PageRows() As DataRow
            Dim PagesString As String
            Dim PluginRows() As DataRow
            Dim regPageKey As Microsoft.Win32.RegistryKey
            Dim regPluginKey As Microsoft.Win32.RegistryKey


            Try
                PluginString = ""
                DisabledPluginString = ""

                'first we delete removed lines
                'Delete Plugin lines
                PluginRows = DataTablePlugins.Select("NOT (PluginName IS NULL)", "Order", DataViewRowState.Deleted)
                ' Deleted rows expose only their Original version, which is why PluginName is read
                ' that way. The whole subtree goes, pages included, and false makes a missing key
                ' no error.
                For PluginIndex = 0 To PluginRows.Length - 1
                    regPluginsKey.DeleteSubKeyTree(CStr(PluginRows(PluginIndex).Item("PluginName", DataRowVersion.Original)), False)
                Next

                'Update existing and add inserted lines
                PluginRows = DataTablePlugins.Select("NOT (PluginName IS NULL)", "Order")
                ' Current rows are sorted by Order, so the lists come out in display order.
                ' Example: A (0, visible), B (1, visible) and C (Integer.MaxValue, hidden) give
                ' Plugins "A;B" and DisabledPlugins "C".
                For PluginIndex = 0 To PluginRows.Length - 1
                    PluginRow = PluginRows(PluginIndex)

                    'update plugin String
                    ' the order is not always respected : for instance, when we have 2 WiFi plugins, one is visible the other one is not
                    ' --> the index value is not convenient. We use the "Order" column
                    If CType(PluginRow.Item("Visible"), Boolean) Then
                        PluginString = PluginString + PluginRow.Item("PluginName") + ";"
                    Else
                        DisabledPluginString = DisabledPluginString + PluginRow.Item("PluginName") + ";"
                    End If

                    'open plugin key
                    Select Case PluginRow.RowState
                        Case DataRowState.Deleted
                            regPluginKey = Nothing
                        Case Else
                            'The security key is not created when saving from WM5
                            regPluginKey = regPluginsKey.OpenSubKey(PluginRow.Item("PluginName"), True)
                            If regPluginKey Is Nothing Then
                                ' The key is created together with its GUID, because loading skips
                                ' any plugin subkey that has none.
                                regPluginKey = regPluginsKey.CreateSubKey(PluginRow.Item("PluginName"))
                                regPluginKey.SetValue("GUID", PluginRow.Item("GUID"))
                            End If
                    End Select

                    'may be null if row has been deleted
                    If Not regPluginKey Is Nothing Then

                        'Disabled setting
                        If Not IsDBNull(PluginRow.Item("Disabled")) Then
                            ' Stored as DWORD 1 or 0. A DBNull column leaves any existing registry
                            ' value as it is.
                            regPluginKey.SetValue("Disabled", IIf(PluginRow.Item("Disabled"), 1, 0), Microsoft.Win32.RegistryValueKind.DWord)
                        End If

                        ' Errors here are reported, the plugin key is still closed, and saving
                        ' continues with the next plugin.
                        Try
                            'for customizable plugins, written collapsed title, Loc name, IconPaths and pages in order
                            If PluginRow.Item("Customizable") Then

                                ' Optional values are written only when present, so DBNull never
                                ' erases what the registry already holds.
                                If Not IsDBNull(PluginRow.Item("CollapsedTitle")) Then
                                    regPluginKey.SetValue("CONDENSEDTITLE", PluginRow.Item("CollapsedTitle"))
                                End If

                                'CWC only
                                If Not IsDBNull(PluginRow.Item("DisablePageCounter")) Then
                                    regPluginKey.SetValue("DisablePageCounter", IIf(PluginRow.Item("DisablePageCounter"), 1, 0), Microsoft.Win32.RegistryValueKind.DWord)
                                End If

                                If Not IsDBNull(PluginRow.Item("LocName")) Then
                                    regPluginKey.SetValue("LocName", PluginRow.Item("LocName"))
                                End If

                                If Not IsDBNull(PluginRow.Item("IconPaths")) Then
                                    regPluginKey.SetValue("ICONPATHS", PluginRow.Item("IconPaths"))
                                End If

                                ' DbStringFormat doubles quotes so that a name like Joe's still
                                ' filters correctly. A deleted page's key is named by its Original
                                ' PageName, and false makes a missing key no error.
                                PageRows = DataTablePages.Select("PluginName='" & DbStringFormat(CStr(PluginRow.Item("PluginName"))) & "'", "Order", DataViewRowState.Deleted)
                                For PageIndex = 0 To PageRows.Length - 1
                                    regPluginKey.DeleteSubKey(CStr(PageRows(PageIndex).Item("PageName", DataRowVersion.Original)), False)
                                Next

                                ' The current page rows of this plugin, in Order, drive both the
                                ' Pages list and the key updates.
                                PageRows = DataTablePages.Select("PluginName='" & DbStringFormat(CStr(PluginRow.Item("PluginName"))) & "'", "Order")
                                ' With no current page rows, the existing Pages value is left
                                ' alone. With rows but none visible, it is written empty.
                                If PageRows.Length > 0 Then
                                    PagesString = ""
                                    For PageIndex = 0 To PageRows.Length - 1
                                        If PageRows(PageIndex).RowState <> DataRowState.Deleted Then
                                            'update pages string
                                            If CType(PageRows(PageIndex).Item("Visible"), Boolean) Then
                                                PagesString = PagesString + PageRows(PageIndex).Item("PageName") + ";"
                                            End If

                                            'update pages key values
                                            If (PageRows(PageIndex).RowState = DataRowState.Added) Or (PageRows(PageIndex).RowState = DataRowState.Modified) Then


                                                ' Only Added or Modified pages are written, while
                                                ' Unchanged pages only add their name to the list. A
                                                ' Modified page whose key is missing is skipped,
                                                ' because only Added rows create a key.
                                                regPageKey = regPluginKey.OpenSubKey(PageRows(PageIndex).Item("PageName"), True)
                                                If (regPageKey Is Nothing) And (PageRows(PageIndex).RowState = DataRowState.Added) Then
                                                    regPageKey = regPluginKey.CreateSubKey(PageRows(PageIndex).Item("PageName"))
                                                End If
                                                If Not (regPageKey Is Nothing) Then
                                                    Try
                                                        regPageKey.SetValue("GUID", PageRows(PageIndex).Item("GUID"))
                                                        ' Written under the name that loading reads.
                                                        regPageKey.SetValue("TitleText", PageRows(PageIndex).Item("PageTitle"))
                                                        regPageKey.SetValue("TEXT1", PageRows(PageIndex).Item("Text_1"))
                                                        If Not IsDBNull(PageRows(PageIndex).Item("Text_2")) Then
                                                            regPageKey.SetValue("TEXT2", PageRows(PageIndex).Item("Text_2"))
                                                        End If
                                                        regPageKey.SetValue("ACTIONURL", PageRows(PageIndex).Item("ActionUrl"))
                                                        regPageKey.SetValue("SK2TEXT", PageRows(PageIndex).Item("Softkey2Text"))
                                                        regPageKey.SetValue("SK2URL", PageRows(PageIndex).Item("Softkey2Url"))
                                                        regPageKey.SetValue("PICTURES", PageRows(PageIndex).Item("Picture"))
                                                    Catch ex As Exception
                                                        MessageBox.Show("Error while saving to the registry" & ControlChars.CrLf & ex.Message & ControlChars.CrLf & ex.StackTrace, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                                                    End Try
                                                    regPageKey.Close()
                                                End If
                                            End If
                                        End If
                                    Next

                                    ' The trailing separator is cut before writing. Loading
                                    ' accepts the value either way.
                                    If PagesString.Length > 0 Then PagesString = PagesString.Substring(0, PagesString.Length - 1)
                                    regPluginKey.SetValue("Pages", PagesString)
                                End If

                            End If
                        Catch ex2 As Exception
                            MessageBox.Show("Error while saving to the registry" & ControlChars.CrLf & ex2.Message & ControlChars.CrLf & ex2.Message & ControlChars.CrLf & ex2.StackTrace, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                        End Try
                        regPluginKey.Close()
                    End If
                Next

                If PluginString.Length > 0 Then PluginString = PluginString.Substring(0, PluginString.Length - 1)
                ' Written even when empty, so a root whose plugins are all hidden gets an empty
                ' Plugins list.
                regPluginsKey.SetValue("Plugins", PluginString)

                If DisabledPluginString.Length > 0 Then DisabledPluginString = DisabledPluginString.Substring(0, DisabledPluginString.Length - 1)
                ' Hidden plugins are listed here in Order, mirroring Plugins.
                regPluginsKey.SetValue("DisabledPlugins", DisabledPluginString)

            Catch ex3 As Exception
                MessageBox.Show("Error while saving to the registry" & ControlChars.CrLf & ex3.Message & ControlChars.CrLf & ex3.StackTrace, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            End Try
            regPluginsKey.Close()
        End If

    End Sub

    ''' <summary>
    ''' Detects the edition once, by whether Security\CHome\DefaultSettings opens read-only. The key
    ''' is closed immediately, since only its existence matters.
    ''' </summary>
    Public Sub New()
        'check edition type
        Dim regDefaults As Microsoft.Win32.RegistryKey
        regDefaults = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Security\CHome\DefaultSettings", False)
        If Not (regDefaults Is Nothing) Then
            m_Edition = CHomeEdition.Standard
            regDefaults.Close()
        Else
            m_Edition = CHomeEdition.Neo
        End If
    End Sub

End Class
