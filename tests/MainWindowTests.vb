''' <summary>The jobs of the main window, driven through FormSettings as the program starts it.</summary>
Public Class MainWindowTests

    <Fact>
    Public Sub StartListsPluginsWithColoursAndMarks()
        WriteDevice()
        Using form As FormSettings = Start()
            ' Expected order, traced: the visible plugins first, then the hidden ones (messaging
            ' and testui).
            Assert.Equal({"welcomecenter", "clock", "settings", "callhistory", "messaging", "testui"}, Names(form.ListViewPlugins))
            ' Colours mark the state: clock is visible, callhistory is red because it is disabled,
            ' and messaging is grey because it is hidden.
            Assert.Equal(SystemColors.WindowText.ToArgb, Item(form, "clock").ForeColor.ToArgb)
            Assert.Equal(Color.Red.ToArgb, Item(form, "callhistory").ForeColor.ToArgb)
            Assert.Equal(SystemColors.GrayText.ToArgb, Item(form, "messaging").ForeColor.ToArgb)
            ' The star marks the plugins that can be customized, welcomecenter and settings; the
            ' tests below open Customize and Delete only for those.
            Assert.Equal({"*", "", "*", "", "", ""}, form.ListViewPlugins.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text))
            Assert.Equal("Hide", form.MenuItemAction.Text)
            Selects(form, "messaging")
            ' The action reads Show or Hide according to whether the selected plugin is visible.
            Assert.Equal("Show", form.MenuItemAction.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ShowAndHideMovePluginsToTheEndOfTheirBlock()
        WriteDevice()
        Using form As FormSettings = Start()
            Selects(form, "clock")
            form.MenuItemAction.PerformClick()
            ' The hidden clock goes just after the visible block, ahead of the plugins that were
            ' already hidden.
            Assert.Equal({"welcomecenter", "settings", "callhistory", "clock", "messaging", "testui"}, Names(form.ListViewPlugins))
            Assert.Equal(SystemColors.GrayText.ToArgb, Item(form, "clock").ForeColor.ToArgb)
            Assert.False(CBool(CType(Item(form, "clock").Tag, DataRow)("Visible")))

            Selects(form, "testui")
            Assert.Equal("Show", form.MenuItemAction.Text)
            form.MenuItemAction.PerformClick()
            ' The shown testui goes to the end of the visible block, after callhistory.
            Assert.Equal({"welcomecenter", "settings", "callhistory", "testui", "clock", "messaging"}, Names(form.ListViewPlugins))
            Assert.Equal(SystemColors.WindowText.ToArgb, Item(form, "testui").ForeColor.ToArgb)
            Assert.True(CBool(CType(Item(form, "testui").Tag, DataRow)("Visible")))
        End Using
        ' With every plugin visible the hidden one goes last; with every plugin hidden the shown one goes first.
        Key("SOFTWARE\Microsoft\CHome", "Plugins", "welcomecenter;clock;settings;callhistory;messaging;testui")
        Using form As FormSettings = Start()
            Selects(form, "clock")
            form.MenuItemAction.PerformClick()
            Assert.Equal({"welcomecenter", "settings", "callhistory", "messaging", "testui", "clock"}, Names(form.ListViewPlugins))
        End Using
        Key("SOFTWARE\Microsoft\CHome", "Plugins", "")
        Using form As FormSettings = Start()
            Selects(form, "settings")
            form.MenuItemAction.PerformClick()
            ' With none visible, the shown plugin takes the first place, and its Order becomes 0.
            Assert.Equal({"settings", "callhistory", "clock", "messaging", "testui", "welcomecenter"}, Names(form.ListViewPlugins))
            Assert.Equal(0, CType(Item(form, "settings").Tag, DataRow)("Order"))
        End Using
    End Sub

    <Fact>
    Public Sub MoveUpAndDownStayWithinTheVisibleBlock()
        WriteDevice()
        Using form As FormSettings = Start()
            Selects(form, "settings")
            form.MenuItemMoveUp.PerformClick()
            ' settings swaps with clock, the plugin above it, and its Order becomes 1, its new
            ' index.
            Assert.Equal({"welcomecenter", "settings", "clock", "callhistory", "messaging", "testui"}, Names(form.ListViewPlugins))
            Assert.Equal(1, CType(Item(form, "settings").Tag, DataRow)("Order"))
            Selects(form, "callhistory")
            form.MenuItemMoveDown.PerformClick()
            ' callhistory is the last visible plugin, so Move down does not take it into the
            ' hidden block and the order stays the same.
            Assert.Equal({"welcomecenter", "settings", "clock", "callhistory", "messaging", "testui"}, Names(form.ListViewPlugins))
        End Using
    End Sub

    <Fact>
    Public Sub NewPluginIsHiddenAndCustomizableAfterAnEmptyNameIsRefused()
        WriteDevice()
        Using form As FormSettings = Start()
            ' Answers: Yes to the confirmation, an empty name that is refused and asked for again,
            ' then MyPlugin.
            Answering(Sub() form.MenuItemNew.PerformClick(), Press("Yes"), Enters(""), Enters("MyPlugin"))
            ' A new plugin starts hidden and can be customized.
            Assert.Equal(SystemColors.GrayText.ToArgb, Item(form, "MyPlugin").ForeColor.ToArgb)
            Assert.Equal("*", Item(form, "MyPlugin").SubItems(1).Text)
        End Using
    End Sub

    <Fact>
    Public Sub NewPluginRefusesAUsedName()
        WriteDevice()
        Using form As FormSettings = Start()
            ' clock is already used, so the error is answered and nothing is added; the count
            ' stays at six.
            Answering(Sub() form.MenuItemNew.PerformClick(), Press("Yes"), Enters("clock"), Press("OK"))
            Assert.Equal({"New Plugin", "New plugin", "Error"}, Answered)
            Assert.Equal(6, form.ListViewPlugins.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub DeleteRemovesCustomizablePluginsOnly()
        WriteDevice()
        Using form As FormSettings = Start()
            Selects(form, "settings")
            ' settings can be customized, so deleting it asks for confirmation.
            Answering(Sub() form.MenuItemDelete.PerformClick(), Press("Yes"))
            Selects(form, "clock")
            ' clock cannot be customized; the delete opens no dialog and leaves the list as it
            ' was.
            Answering(Sub() form.MenuItemDelete.PerformClick())
            Assert.Equal({"welcomecenter", "clock", "callhistory", "messaging", "testui"}, Names(form.ListViewPlugins))
        End Using
    End Sub

    <Fact>
    Public Sub DisableMenuDisablesAndEnablesPlugins()
        WriteDevice()
        Using form As FormSettings = Start()
            Dim entry As Func(Of String, MenuItem) = Function(name) form.MenuItemDisable.MenuItems.Cast(Of MenuItem).Single(Function(m) m.Text = name)
            ' The menu lists the three plugins whose Disabled loaded as a Boolean; clock and
            ' messaging loaded DBNull and are left out.
            Assert.Equal({"callhistory", "testui", "welcomecenter"}, form.MenuItemDisable.MenuItems.Cast(Of MenuItem).Select(Function(m) m.Text))
            ' callhistory is disabled, so its entry asks to enable it; welcomecenter is enabled
            ' and asks to disable it.
            Answering(Sub() entry("callhistory").PerformClick(), Press("Yes"))
            Assert.Equal({"Enable plugin"}, Answered)
            Answering(Sub() entry("welcomecenter").PerformClick(), Press("Yes"))
            Assert.Equal({"Disable plugin"}, Answered)
            Assert.Equal(SystemColors.WindowText.ToArgb, Item(form, "callhistory").ForeColor.ToArgb)
            Assert.False(entry("callhistory").Checked)
            Assert.Equal(Color.Red.ToArgb, Item(form, "welcomecenter").ForeColor.ToArgb)
            Assert.True(CBool(CType(Item(form, "welcomecenter").Tag, DataRow)("Disabled")))
        End Using
    End Sub

    <Fact>
    Public Sub EnterOpensCustomizeForCustomizablePluginsOnly()
        WriteDevice()
        Using form As FormSettings = Start()
            Dim pages As String() = Nothing
            ' The welcome center is the first item and has a star, so Enter opens Customize on it.
            Answering(Sub() SendEnter(form.ListViewPlugins),
                      Session(Of FormCustomize)(Sub(c)
                                                   pages = c.ComboBoxPage.Items.Cast(Of String).ToArray()
                                                   c.MenuItemDone.PerformClick()
                                               End Sub))
            Assert.Equal({"page1", "page2", "page3", "page10"}, pages)
            Selects(form, "clock")
            ' With no answer given, Customize must open no window for clock.
            Answering(Sub() form.MenuItemCustomize.PerformClick())
        End Using
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersion()
        WriteDevice()
        Using form As FormSettings = Start()
            Dim version As String = Nothing
            Answering(Sub() form.MenuItemAbout.PerformClick(),
                      Session(Of FormAbout)(Sub(about)
                                                version = about.LabelVersion.Text
                                                Click(about, "OK")
                                            End Sub))
            ' The label shows the word version and then the program assembly's version number.
            Assert.Equal("version " & GetType(FormSettings).Assembly.GetName().Version.ToString(), version)
        End Using
    End Sub

    <Fact>
    Public Sub ExitIsRefusedWithoutAVisibleEnabledPlugin()
        WriteDevice()
        ' The only visible plugin, callhistory, is disabled, so exit has nothing visible and
        ' enabled to show.
        Key("SOFTWARE\Microsoft\CHome", "Plugins", "callhistory")
        Using form As FormSettings = Start()
            Answering(Sub() form.MenuItemExit.PerformClick(), Press("OK"))
            ' Title as the program spells it.
            Assert.Equal({"Invalide configuration"}, Answered)
            Assert.True(form.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub ExitSavesAndNotifiesTheShell()
        WriteDevice()
        Dim printed As String
        Using form As FormSettings = Start()
            Selects(form, "clock")
            form.MenuItemAction.PerformClick()
            ' Yes answers the save question; Output catches the line the notify call prints.
            printed = Output(Sub() Answering(Sub() form.MenuItemExit.PerformClick(), Press("Yes")))
        End Using
        ' The notify call prints the Guid in "B" format in lower case, so GUID_CHOME must hold
        ' that same braced text.
        Assert.Equal("SHOnPluginDataChange " & Global.CHomeConfig.CHomeConfig.GUID_CHOME.ToLower(), printed.Trim())
        Assert.Equal("welcomecenter;settings;callhistory", Value("SOFTWARE\Microsoft\CHome", "Plugins"))
        Assert.Equal("welcomecenter;settings;callhistory", Value("Security\CHome", "Plugins"))
        ' A fresh start that still shows clock grey proves the hide was saved.
        Using form As FormSettings = Start()
            Assert.Equal(SystemColors.GrayText.ToArgb, Item(form, "clock").ForeColor.ToArgb)
        End Using
    End Sub

    <Fact>
    Public Sub ExitOffersTheRebootWhenTheTestUiPluginIsActive()
        ' With the testui plugin active, exit asks about the save and then asks to reboot.
        WriteDevice(testUiVisible:=True)
        Dim printed As String
        Using form As FormSettings = Start()
            Selects(form, "clock")
            form.MenuItemAction.PerformClick()
            printed = Output(Sub() Answering(Sub() form.MenuItemExit.PerformClick(), Press("Yes"), Press("Yes")))
        End Using
        Assert.Equal({"Save changes", "Reboot required"}, Answered)
        ' Only the warm boot is printed, so in this case the shell is not notified.
        Assert.Equal("WarmBoot", printed.Trim())
    End Sub

End Class
