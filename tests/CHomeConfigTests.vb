Imports Microsoft.Win32

''' <summary>The load and save rules of CHomeConfig, used as the forms use it.</summary>
Public Class CHomeConfigTests

    ''' <summary>
    ''' Builds a fresh configuration and reads it from the registry, so each call sees whatever the
    ''' previous steps wrote there, as a form opened anew would.
    ''' </summary>
    Private Shared Function Load() As Global.CHomeConfig.CHomeConfig
        Dim config As New Global.CHomeConfig.CHomeConfig
        config.LoadFromRegistry()
        Return config
    End Function

    ''' <summary>
    ''' Filters on PageName for the pages table and on PluginName for any other table. Single throws
    ''' unless exactly one row matches, so each lookup also checks that the name loads once and only
    ''' once.
    ''' </summary>
    Private Shared Function Row(ByVal table As DataTable, ByVal name As String) As DataRow
        Return table.Select(If(TypeOf table Is DataSets_CHomeConfig.DataTablePagesDataTable, "PageName", "PluginName") & "='" & name & "'").Single()
    End Function

    ''' <summary>
    ''' Runs once per edition: with standard True the welcome center's settings come from outside
    ''' Security\CHome, and with False from outside SOFTWARE\Microsoft\CHome.
    ''' </summary>
    <Theory, InlineData(False), InlineData(True)>
    Public Sub TheEditionDecidesWhereTheWelcomeCenterSettingsAreRead(ByVal standard As Boolean)
        WriteDevice(standard)
        ' Writes a different title and Disabled=1 under the root this edition does not read the
        ' welcome center from. The loaded row must still show "Welcome" and not disabled, or the
        ' loader read the wrong root.
        Key(If(standard, "Security\CHome", "SOFTWARE\Microsoft\CHome") & "\welcomecenter", "CONDENSEDTITLE", "Elsewhere", "Disabled", 1)
        Dim welcome As DataRow = Row(Load().DataTablePlugins, "welcomecenter")
        Assert.Equal("Welcome", welcome("CollapsedTitle"))
        Assert.Equal(False, welcome("Disabled"))
        ' Without its key in Security\CHome, the welcome center and every other plugin still load.
        Registry.LocalMachine.DeleteSubKeyTree("Security\CHome\welcomecenter")
        ' Load runs inside Answering because a missing key may raise a dialog; six rows means no
        ' plugin was dropped, the same six the main window lists at start.
        Dim plugins As DataTable = Nothing
        Answering(Sub() plugins = Load().DataTablePlugins)
        Assert.Equal(6, plugins.Rows.Count)
    End Sub

    <Fact>
    Public Sub DisabledReadsMinusOneZeroAndOneAndLeavesOtherValuesUnset()
        ' Picks up the device's default edition.
        WriteDevice()
        Using welcome As RegistryKey = Registry.LocalMachine.OpenSubKey("Security\CHome\welcomecenter", True)
            ' The welcome center is still expected to load as not disabled once this value is
            ' gone.
            welcome.DeleteValue("Disabled")
        End Using
        ' 7 is none of -1, 0 or 1, so Disabled must load as DBNull, the same as clock, which has
        ' no usable value.
        Key("SOFTWARE\Microsoft\CHome\messaging", "Disabled", 7)
        Dim plugins As DataTable = Load().DataTablePlugins
        Assert.Equal(False, Row(plugins, "welcomecenter")("Disabled"))
        Assert.Equal(DBNull.Value, Row(plugins, "clock")("Disabled"))
        Assert.Equal(False, Row(plugins, "testui")("Disabled"))
        Assert.Equal(True, Row(plugins, "callhistory")("Disabled"))
        Assert.Equal(DBNull.Value, Row(plugins, "messaging")("Disabled"))
    End Sub

    <Fact>
    Public Sub PagesOrderByNameNumberInTheWelcomeCenterAndHiddenLastElsewhere()
        WriteDevice()
        ' Expected order, traced: the welcome center sorts by the number in the name, so page10
        ' comes after page3 and not after page1 as text order would put it. page3 keeps its place
        ' though hidden, while settings moves hiddenpage last.
        Dim pages As DataTable = Load().DataTablePages
        ' Returns one plugin's page names sorted by the Order column, which is what the loader
        ' fills.
        Dim ordered As Func(Of String, Object()) = Function(plugin) pages.Select("PluginName='" & plugin & "'", "Order").Select(Function(r) r("PageName")).ToArray()
        Assert.Equal({"page1", "page2", "page3", "page10"}, ordered("welcomecenter"))
        Assert.Equal(False, Row(pages, "page3")("Visible"))
        Assert.Equal({"mysettings", "general", "hiddenpage"}, ordered("settings"))
        Assert.Equal(False, Row(pages, "hiddenpage")("Visible"))
    End Sub

    <Fact>
    Public Sub SavedNamesWithCapitalsAndEditedTitlesComeBack()
        WriteDevice()
        Dim config As Global.CHomeConfig.CHomeConfig = Load()
        ' Values are positional and must follow the typed table's column order. The mixed-case
        ' name checks that saving keeps capitals.
        config.DataTablePlugins.Rows.Add("MyPlugin", CWC, True, False, True, 10, DBNull.Value, "2508;2508", False, DBNull.Value)
        config.DataTablePages.Rows.Add("welcomecenter", "Page11", CUSTOM, True, 5004, "New", "", "", "", "", "", "")
        Row(config.DataTablePages, "page2")("PageTitle") = "Edited"
        ' SaveToRegistry runs under Answering so that any confirmation it raises is handled.
        Answering(AddressOf config.SaveToRegistry)

        ' A new load, not the edited tables, so each assertion proves a round trip through the
        ' registry.
        config = Load()
        Assert.Equal(True, Row(config.DataTablePlugins, "MyPlugin")("Visible"))
        Assert.Equal(True, Row(config.DataTablePages, "Page11")("Visible"))
        Assert.Equal("Edited", Row(config.DataTablePages, "page2")("PageTitle"))
    End Sub

    <Theory, InlineData(False), InlineData(True)>
    Public Sub SavingWritesTheEditionsSecurityKey(ByVal standard As Boolean)
        WriteDevice(standard)
        Dim config As Global.CHomeConfig.CHomeConfig = Load()
        ' Hiding clock removes it from the saved Plugins list, which holds only visible plugins in
        ' order: welcomecenter, settings, callhistory.
        Row(config.DataTablePlugins, "clock")("Visible") = False
        Answering(AddressOf config.SaveToRegistry)
        Assert.Equal("welcomecenter;settings;callhistory", Value("SOFTWARE\Microsoft\CHome", "Plugins"))
        ' Only the standard edition gets a DefaultSettings copy of the list; the other edition
        ' writes it straight under Security\CHome instead.
        Assert.Equal(If(standard, "welcomecenter;settings;callhistory", Nothing), Value("Security\CHome\DefaultSettings", "Plugins"))
        Assert.Equal(If(standard, Nothing, "welcomecenter;settings;callhistory"), Value("Security\CHome", "Plugins"))
    End Sub

    <Fact>
    Public Sub DeletedPluginsAndPagesLeaveTheRegistryOnSave()
        WriteDevice()
        Dim config As Global.CHomeConfig.CHomeConfig = Load()
        ' Delete only marks the rows as deleted; saving must turn that into removing their keys.
        Row(config.DataTablePlugins, "settings").Delete()
        Row(config.DataTablePages, "page2").Delete()
        Answering(AddressOf config.SaveToRegistry)
        Assert.Null(Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\CHome\settings"))
        Assert.Null(Registry.LocalMachine.OpenSubKey("Security\CHome\welcomecenter\page2"))
        ' page2 is deleted and page3 is hidden, so the saved Pages list keeps page1 and page10 in
        ' their order.
        Assert.Equal("page1;page10", Value("Security\CHome\welcomecenter", "Pages"))
    End Sub

    <Fact>
    Public Sub DesignerUtilTellsWhichFrameworksCoreLibraryRuns()
        ' The desktop framework's core library, which Mono's also is, and not the Compact Framework's.
        Assert.True(Dataset_CHomeConfigUtil.DesignerUtil.IsDesignTime())
        ' Expected to be the opposite answer of IsDesignTime under this runner.
        Assert.False(Dataset_CHomeConfigUtil.DesignerUtil.IsRunTime())
    End Sub

End Class
