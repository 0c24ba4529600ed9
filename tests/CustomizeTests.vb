''' <summary>The jobs of the Customize window, opened from the main window as the program opens it.</summary>
Public Class CustomizeTests

    ''' <summary>
    ''' The file every picture prompt in these tests is answered with, and therefore the text the
    ''' boxes are expected to hold afterwards.
    ''' </summary>
    Private ReadOnly Picture As String = IO.Path.Combine(Folder, "contact.png")

    ''' <summary>Opens Customize on the plugin, runs the work in it, then presses Done.</summary>
    Private Shared Sub Customize(ByVal form As FormSettings, ByVal plugin As String, ByVal work As Action(Of FormCustomize), ByVal ParamArray answers() As Func(Of Form, Boolean))
        ' Selecting first is needed because the Customize menu acts on the selected list item.
        Selects(form, plugin)
        ' The Customize session is answered first, and the caller's answers follow, in the order
        ' the dialogs open during the work or on Done.
        Answering(Sub() form.MenuItemCustomize.PerformClick(),
                  {Session(Of FormCustomize)(Sub(c)
                                                work(c)
                                                ' Done closes the window, which ends the session;
                                                ' without it Answering would not return.
                                                c.MenuItemDone.PerformClick()
                                            End Sub)}.Concat(answers).ToArray())
    End Sub

    Private Shared Function Fields(ByVal c As FormCustomize) As String()
        ' The seven page boxes in a fixed order: title, text 1, text 2, action URL, second softkey
        ' text, second softkey URL, picture. Tests index into this array.
        Return {c.TextBoxPageTitle.Text, c.TextBoxText_1.Text, c.TextBoxText_2.Text, c.TextBoxActionUrl.Text, c.TextBoxSoftkey2Text.Text, c.TextBoxSoftkey2Url.Text, c.TextBoxPicture.Text}
    End Function

    Private Shared Function Pages(ByVal c As FormCustomize) As String()
        ' The page names in the order the drop-down lists them, which is the page order.
        Return c.ComboBoxPage.Items.Cast(Of String).ToArray()
    End Function

    <Fact>
    Public Sub PageEditsAreKeptAcrossPagesAndReachTheRegistryOnSave()
        WriteDevice()
        Using page1 As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Security\CHome\welcomecenter\page1", True)
            ' With TEXT2 gone, the later null check proves that saving does not write back an
            ' empty TEXT2 for a value that was absent.
            page1.DeleteValue("TEXT2")
        End Using
        Using form As FormSettings = Start()
            Customize(form, "welcomecenter", Sub(c)
                                                 c.TextBoxText_1.Text = "No second text"
                                                 ' Switching pages must store the open page's edits
                                                 ' before it shows the next page; coming back to
                                                 ' page2 shows "Edited" again.
                                                 c.ComboBoxPage.SelectedItem = "page2"
                                                 c.TextBoxPageTitle.Text = "Edited"
                                                 c.ComboBoxPage.SelectedItem = "page1"
                                                 Assert.Equal("Welcome", c.TextBoxPageTitle.Text)
                                                 c.ComboBoxPage.SelectedItem = "page2"
                                                 Assert.Equal("Edited", c.TextBoxPageTitle.Text)
                                                 ' page10 is edited last and never left, so its text
                                                 ' reaches the registry only if Done also stores the
                                                 ' page that is open.
                                                 c.ComboBoxPage.SelectedItem = "page10"
                                                 c.TextBoxText_1.Text = "Kept on Done"
                                             End Sub)
            ' Exit with Yes saves to the registry; Output captures the line the notify call
            ' prints.
            Output(Sub() Answering(Sub() form.MenuItemExit.PerformClick(), Press("Yes")))
        End Using
        Assert.Equal("Edited", Value("Security\CHome\welcomecenter\page2", "TitleText"))
        Assert.Equal("Kept on Done", Value("Security\CHome\welcomecenter\page10", "TEXT1"))
        Assert.Null(Value("Security\CHome\welcomecenter\page1", "TEXT2"))
    End Sub

    <Fact>
    Public Sub OnlyTheWelcomeCenterKeepsItsCollapsedTitleIconsAndPageCounter()
        WriteDevice()
        ' A page counter value other than 0 or 1 loads as unset.
        Key("Security\CHome\welcomecenter", "DisablePageCounter", 2)
        Using form As FormSettings = Start()
            Customize(form, "welcomecenter", Sub(c)
                                                 c.TextBoxCollapsedTitle.Text = "Hello"
                                                 c.TextBoxPluginIcons.Text = "\Windows\a.png"
                                                 ' Checked after loading from 2, which came in as
                                                 ' unset.
                                                 c.CheckBoxDisablePageCounter.Checked = True
                                             End Sub)
            ' Settings has no collapsed title of its own, so this edit is dropped and the row
            ' keeps DBNull.
            Customize(form, "settings", Sub(c) c.TextBoxCollapsedTitle.Text = "Not kept")
            ' Each list item's Tag holds its plugin's DataRow, so the form's edits can be read
            ' without saving.
            Dim welcome As DataRow = CType(Item(form, "welcomecenter").Tag, DataRow)
            Assert.Equal({"Hello", "\Windows\a.png", True}, {welcome("CollapsedTitle"), welcome("IconPaths"), welcome("DisablePageCounter")})
            Assert.Equal(DBNull.Value, CType(Item(form, "settings").Tag, DataRow)("CollapsedTitle"))
        End Using
    End Sub

    <Fact>
    Public Sub NewWelcomeCenterPageIsNamedAfterTheLastPage()
        WriteDevice()
        Using form As FormSettings = Start()
            Customize(form, "welcomecenter", Sub(c)
                                                 c.MenuItemNew.PerformClick()
                                                 ' The last page is page10, so the new one is Page11:
                                                 ' its number plus one, with a capital P.
                                                 Assert.Equal({"page1", "page2", "page3", "page10", "Page11"}, Pages(c))
                                                 Assert.Equal("Page11", c.ComboBoxPage.Text)
                                             End Sub, Press("Yes"))
        End Using
    End Sub

    <Fact>
    Public Sub NewSettingsPageIsNamedByTheUserWithANameNotListed()
        WriteDevice()
        Using form As FormSettings = Start()
            Customize(form, "settings", Sub(c)
                                            c.MenuItemNew.PerformClick()
                                            c.MenuItemNew.PerformClick()
                                            ' Traced: the first New is confirmed, "general" is
                                            ' entered and refused with an error, so no page is
                                            ' added; the second New is confirmed and "extra" is
                                            ' added at the end.
                                            Assert.Equal({"mysettings", "general", "hiddenpage", "extra"}, Pages(c))
                                        End Sub, Press("Yes"), Enters("general"), Press("OK"), Press("Yes"), Enters("extra"))
            ' Titles in the order they were answered: each New asks for confirmation and then a
            ' name, and the error comes between the two tries.
            Assert.Equal({"Customize", "New page", "New page", "Error", "New page", "New page"}, Answered)
        End Using
    End Sub

    <Fact>
    Public Sub DeleteRemovesCustomPagesOnly()
        WriteDevice()
        Using form As FormSettings = Start()
            Customize(form, "welcomecenter", Sub(c)
                                                 c.ComboBoxPage.SelectedItem = "page2"
                                                 c.MenuItemDelete.PerformClick()
                                                 ' Deleting page2 removes only that entry and moves
                                                 ' the selection to the page that followed it.
                                                 Assert.Equal({"page1", "page3", "page10"}, Pages(c))
                                                 Assert.Equal("page3", c.ComboBoxPage.Text)
                                             End Sub, Press("Yes"))
            Customize(form, "settings", Sub(c)
                                            c.ComboBoxPage.SelectedItem = "general"
                                            ' general is not a custom page, so Delete is turned
                                            ' off rather than refused.
                                            Assert.False(c.MenuItemDelete.Enabled)
                                        End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub CopyPasteAndPasteAsNew()
        WriteDevice()
        Using form As FormSettings = Start()
            Customize(form, "welcomecenter", Sub(c)
                                                 ' page1 is the open page when the window opens, so
                                                 ' this holds page1's fields.
                                                 Dim copied As String() = Fields(c)
                                                 c.MenuItemCopy.PerformClick()
                                                 c.ComboBoxPage.SelectedItem = "page2"
                                                 Dim mail As String() = Fields(c)
                                                 ' Paste as new adds Page11 filled with the copied
                                                 ' fields and opens it, leaving page2 as it was.
                                                 c.MenuItemPasteAsNew.PerformClick()
                                                 Assert.Equal("Page11", c.ComboBoxPage.Text)
                                                 Assert.Equal(copied, Fields(c))
                                                 c.ComboBoxPage.SelectedItem = "page2"
                                                 Assert.Equal(mail, Fields(c))
                                                 ' Plain Paste overwrites the open page, page2, with
                                                 ' the copied fields.
                                                 c.MenuItemPaste.PerformClick()
                                                 Assert.Equal(copied, Fields(c))
                                             End Sub, Press("Yes"), Press("Yes"))
            ' Copy asks nothing; each paste asks for confirmation under its own title.
            Assert.Equal({"Customize", "Paste as new", "Paste"}, Answered)
        End Using
    End Sub

    <Fact>
    Public Sub PageOrderKeepsTheOrderOnDoneAndNotOnCancel()
        WriteDevice()
        ' Builds an answer for the page order window that presses Move down the given number of
        ' times on the selected entry and then the named button.
        Dim moveDown As Func(Of String, Integer, Func(Of Form, Boolean)) =
            Function(button, places) Session(Of FormPageOrder)(Sub(o)
                                                                   For n As Integer = 1 To places
                                                                       o.MenuItemMoveDown.PerformClick()
                                                                   Next
                                                                   Click(o, button)
                                                               End Sub)
        Using form As FormSettings = Start()
            ' The welcome center's pages keep their names, and their contents trade places.
            Customize(form, "welcomecenter", Sub(c)
                                                 ' The first order, done, moves page1's content down
                                                 ' one. page1 keeps its name but now shows page2's
                                                 ' old title, Mail, and the second order, cancelled,
                                                 ' leaves that as it is.
                                                 c.MenuItemOrder.PerformClick()
                                                 Assert.Equal("Mail", c.TextBoxPageTitle.Text)
                                                 c.MenuItemOrder.PerformClick()
                                                 c.ComboBoxPage.SelectedItem = "page2"
                                                 Assert.Equal("Welcome", c.TextBoxPageTitle.Text)
                                             End Sub, moveDown("Done", 1), moveDown("Cancel", 1))
            Customize(form, "welcomecenter", Sub(c)
                                                 c.MenuItemOrder.PerformClick()
                                                 ' Reads each page's title by opening it. Before the
                                                 ' move the contents were Mail, Welcome, Music,
                                                 ' Internet, and moving the first one down three
                                                 ' places gives this list.
                                                 Assert.Equal({"Welcome", "Music", "Internet", "Mail"}, Pages(c).Select(Function(p)
                                                                                                                           c.ComboBoxPage.SelectedItem = p
                                                                                                                           Return c.TextBoxPageTitle.Text
                                                                                                                       End Function).ToArray())
                                             End Sub, moveDown("Done", 3))
            Customize(form, "settings", Sub(c)
                                            c.MenuItemOrder.PerformClick()
                                            ' Settings pages have no numbered names, so here the
                                            ' names themselves change places.
                                            Assert.Equal({"general", "mysettings", "hiddenpage"}, Pages(c))
                                        End Sub, moveDown("Done", 1))
        End Using
    End Sub

    <Fact>
    Public Sub ReloadPageDropsUnsavedEdits()
        WriteDevice()
        Using form As FormSettings = Start()
            Customize(form, "welcomecenter", Sub(c)
                                                 c.TextBoxPageTitle.Text = "Unsaved"
                                                 ' Reloading brings back the page as loaded and drops
                                                 ' the unsaved title; Yes answers the confirmation.
                                                 c.MenuItemReloadPage.PerformClick()
                                                 Assert.Equal("Welcome", c.TextBoxPageTitle.Text)
                                             End Sub, Press("Yes"))
        End Using
    End Sub

    <Fact>
    Public Sub ChangeAndInsertUrlWriteTheChosenFileIntoTheFocusedBox()
        WriteDevice()
        Using form As FormSettings = Start()
            Customize(form, "welcomecenter", Sub(c)
                                                 ' The focused box decides where the chosen file
                                                 ' goes.
                                                 c.TextBoxActionUrl.Focus()
                                                 ' Change URL replaces the whole box with the chosen
                                                 ' path.
                                                 Click(c, "Change URL")
                                                 Assert.Equal(Picture, c.TextBoxActionUrl.Text)
                                                 c.TextBoxPicture.Focus()
                                                 ' With part of the picture box selected, Insert URL
                                                 ' is expected to leave the chosen path followed by
                                                 ' \Windows\page1.png.
                                                 c.TextBoxPicture.Select(0, 3)
                                                 Click(c, "Insert URL")
                                                 Assert.Equal(Picture & "\Windows\page1.png", c.TextBoxPicture.Text)
                                             End Sub, PickFile(Picture), PickFile(Picture))
        End Using
    End Sub

    <Fact>
    Public Sub ApplicationLauncherFillsThePageFromAShortcut()
        WriteDevice()
        Using form As FormSettings = Start()
            Customize(form, "welcomecenter", Sub(c)
                                                 c.MenuItemTemplateApplicationLauncher.PerformClick()
                                                 ' Traced: OK with no program chosen gives an error,
                                                 ' then Calculator is chosen, then a description is
                                                 ' entered, then a picture is picked. The URL goes to
                                                 ' both the action and the second softkey, and the
                                                 ' title is the launcher's folder.
                                                 Assert.Equal({"My Programs", "Calculator", "Adds numbers", "\Windows\Calculator.exe;", "Launch", "\Windows\Calculator.exe;", Picture}, Fields(c))
                                             End Sub, Press("OK"), Press("OK"), Choose("Calculator"), Enters("Adds numbers"), PickFile(Picture))
            Assert.Equal({"Customize", "Choose a program", "Error", "Choose a program", "Description", "Select a picture"}, Answered)
        End Using
    End Sub

    <Fact>
    Public Sub InternetLinkFillsThePageFromAFavorite()
        WriteDevice()
        Using form As FormSettings = Start()
            Customize(form, "welcomecenter", Sub(c)
                                                 c.MenuItemTemplateInternetLink.PerformClick()
                                                 ' Only the first six fields are compared because the
                                                 ' picture's full path depends on where the program
                                                 ' runs.
                                                 Assert.Equal({"Internet", "Example", "", ":MSPIE;www.example.com/", "Open", ":MSPIE;www.example.com/"}, Fields(c).Take(6))
                                                 ' The picture prompt was cancelled, so a default
                                                 ' picture is expected instead of an empty box.
                                                 Assert.EndsWith("Internet.png", c.TextBoxPicture.Text)
                                             End Sub, Choose("Example"), Enters(""), Press("Cancel"))
        End Using
    End Sub

    <Fact>
    Public Sub ContactDialerFillsThePageFromAContact()
        WriteDevice()
        Using form As FormSettings = Start()
            Customize(form, "welcomecenter", Sub(c)
                                                 ' The contact chooser reads contacts.txt beside the
                                                 ' program, and the chosen row gives the name, the
                                                 ' number and its kind.
                                                 c.MenuItemTemplateContactDialer.PerformClick()
                                                 Dim page As String() = Fields(c)
                                                 ' The second text is the number's kind, Home,
                                                 ' followed by the number.
                                                 Assert.Equal({"Contacts", "Bob Durand", "Home: +33 1 23 45 67 89", "Call"}, {page(0), page(1), page(2), page(4)})
                                                 Assert.EndsWith("Dialer.exe;+33 1 23 45 67 89", page(3))
                                                 Assert.Equal(page(3), page(5))
                                                 ' Yes to the picture prompt writes the contact's
                                                 ' picture to a file named in the box. The test
                                                 ' deletes it so that later runs start without it.
                                                 Assert.True(IO.File.Exists(page(6)), page(6))
                                                 IO.File.Delete(page(6))
                                             End Sub, Choose("+33 1 23 45 67 89", "OK"), Press("No"), Press("Yes"))
            ' No answers the SMS question before the picture question is asked.
            Assert.Equal({"Customize", "Choose a contact", "SMS Support", "Picture"}, Answered)
        End Using
    End Sub

End Class
