Imports System.Reflection
Imports Microsoft.Win32

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Writes the device a test starts from (registry and phone folders) and answers the modal windows
''' that a test expects, in order, from a WinForms timer that ticks inside their modal loops.
''' </summary>
Friend Module TestHelper

    Public Const CWC As String = Global.CHomeConfig.CHomeConfig.GUID_CWELCOMECENTER_PLUGIN
    Public Const CUSTOM As String = Global.CHomeConfig.CHomeConfig.GUID_CUSTOM_PAGE
    Public ReadOnly Folder As String = AppDomain.CurrentDomain.BaseDirectory

    ''' <summary>Creates the key and sets the values given as name, value pairs.</summary>
    Public Sub Key(ByVal path As String, ByVal ParamArray values() As Object)
        Using k As RegistryKey = Registry.LocalMachine.CreateSubKey(path)
            For i As Integer = 0 To values.Length - 1 Step 2
                k.SetValue(values(i), values(i + 1))
            Next
        End Using
    End Sub

    Public Function Value(ByVal path As String, ByVal name As String) As Object
        Using k As RegistryKey = Registry.LocalMachine.OpenSubKey(path)
            If k Is Nothing Then Return Nothing
            Return k.GetValue(name)
        End Using
    End Function

    Private Sub Page(ByVal plugin As String, ByVal name As String, ByVal guid As String, ByVal title As String)
        Key(plugin & "\" & name, "GUID", guid, "TitleText", title, "TEXT1", title & " text", "TEXT2", title & " more",
            "ACTIONURL", "\Windows\" & name & ".exe;", "SK2TEXT", "Open", "SK2URL", "\Windows\" & name & ".exe;", "PICTURES", "\Windows\" & name & ".png")
    End Sub

    ''' <summary>
    ''' The stand-in device: welcomecenter, clock, settings and callhistory (disabled) visible;
    ''' messaging and testui hidden, or testui visible. Neo keeps the welcome center's own values in
    ''' Security\CHome, Standard (Security\CHome\DefaultSettings present) beside its plugin key.
    ''' </summary>
    Public Sub WriteDevice(Optional ByVal standard As Boolean = False, Optional ByVal testUiVisible As Boolean = False)
        Const ROOT As String = "SOFTWARE\Microsoft\CHome"
        Dim welcome As String = If(standard, ROOT, "Security\CHome") & "\welcomecenter"
        Registry.LocalMachine.DeleteSubKeyTree(ROOT, False)
        Registry.LocalMachine.DeleteSubKeyTree("Security\CHome", False)
        Key(ROOT, "Plugins", "welcomecenter;clock;settings;callhistory" & If(testUiVisible, ";testui", ""))
        Key("Security\CHome")
        If standard Then Key("Security\CHome\DefaultSettings")
        Key(ROOT & "\welcomecenter", "GUID", CWC)
        Key(ROOT & "\clock", "GUID", "{8A3E4B10-52C1-4d5e-9B7F-1C2D3E4F5A60}")
        Key(ROOT & "\callhistory", "GUID", "{5B6C7D8E-9F01-4a2b-8c3d-4E5F60718293}", "Disabled", 1)
        Key(ROOT & "\messaging", "GUID", "{0F1E2D3C-4B5A-4697-8877-665544332211}")
        Key(ROOT & "\testui", "GUID", Global.CHomeConfig.CHomeConfig.GUID_CTESTUIPLUGIN_PLUGIN, "Disabled", 0)
        Key(ROOT & "\settings", "GUID", Global.CHomeConfig.CHomeConfig.GUID_SETTINGS_PLUGIN, "Pages", "mysettings;general")
        Page(ROOT & "\settings", "general", "{7E8F9A0B-1C2D-4e3f-A4B5-C6D7E8F90A1B}", "Settings")
        Page(ROOT & "\settings", "mysettings", CUSTOM, "My settings")
        Page(ROOT & "\settings", "hiddenpage", CUSTOM, "Hidden")
        Key(welcome, "GUID", CWC, "Pages", "page1;page2;page10;", "CONDENSEDTITLE", "Welcome", "ICONPATHS", "\Windows\welcome.png",
            "Disabled", 0, "DisablePageCounter", 0)
        Page(welcome, "page1", CUSTOM, "Welcome")
        Page(welcome, "page2", CUSTOM, "Mail")
        Page(welcome, "page3", CUSTOM, "Music")
        Page(welcome, "page10", CUSTOM, "Internet")
        For Each file As String In {"/Windows/Start Menu/Programs/Calculator.lnk", "/Windows/Start Menu/Calendar.lnk"}
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(file))
            IO.File.WriteAllText(file, "22#\Windows\" & IO.Path.GetFileNameWithoutExtension(file) & ".exe")
        Next
        IO.Directory.CreateDirectory("/Windows/Favorites")
        IO.File.WriteAllText("/Windows/Favorites/Example.url", "[InternetShortcut]" & vbCrLf & "URL=http://www.example.com/" & vbCrLf)
    End Sub

    ''' <summary>Starts the program's main window as its start does, on the device written last.</summary>
    Public Function Start() As FormSettings
        Dim form As New FormSettings
        form.Show()
        Return form
    End Function

    Public Function Item(ByVal form As FormSettings, ByVal name As String) As ListViewItem
        Return form.ListViewPlugins.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = name)
    End Function

    Public Function Names(ByVal list As ListView) As String()
        Return list.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray()
    End Function

    Public Sub Selects(ByVal form As FormSettings, ByVal name As String)
        form.ListViewPlugins.SelectedItems.Clear()
        Item(form, name).Selected = True
    End Sub

    ''' <summary>Sends Enter to a control, as the keyboard does.</summary>
    Public Sub SendEnter(ByVal control As Control)
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {New KeyPressEventArgs(ChrW(13))})
    End Sub

    Private Function MenuItems(ByVal items As Menu.MenuItemCollection) As IEnumerable(Of MenuItem)
        Return items.Cast(Of MenuItem).SelectMany(Function(m) {m}.Concat(MenuItems(m.MenuItems)))
    End Function

    ''' <summary>Clicks the menu item or button with this text; False where the window has none.</summary>
    Public Function Click(ByVal form As Form, ByVal text As String) As Boolean
        Dim button As Button = form.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text = text)
        Dim menuItem As MenuItem = If(form.Menu Is Nothing, Nothing, MenuItems(form.Menu.MenuItems).FirstOrDefault(Function(m) m.Text = text))
        If button IsNot Nothing Then
            button.PerformClick()
        ElseIf menuItem IsNot Nothing Then
            menuItem.PerformClick()
        End If
        Return button IsNot Nothing Or menuItem IsNot Nothing
    End Function

    ''' <summary>The answers a test gives, and the titles of the windows they answered.</summary>
    Public ReadOnly Answered As New List(Of String)

    Public Function Press(ByVal text As String) As Func(Of Form, Boolean)
        Return Function(f) Click(f, text)
    End Function

    ''' <summary>Types into the input box, then presses OK.</summary>
    Public Function Enters(ByVal text As String) As Func(Of Form, Boolean)
        Return Function(f)
                   If Not TypeOf f Is FormInputBox Then Return False
                   DirectCast(f, FormInputBox).TextBoxData.Text = text
                   Return Click(f, "OK")
               End Function
    End Function

    ''' <summary>Selects the list item that shows this text, then presses the button or, without one, Enter.</summary>
    Public Function Choose(ByVal text As String, Optional ByVal button As String = Nothing) As Func(Of Form, Boolean)
        Return Function(f)
                   Dim list As ListView = f.Controls.OfType(Of ListView).FirstOrDefault()
                   If list Is Nothing Then Return False
                   list.Items.Cast(Of ListViewItem).First(Function(i) i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Any(Function(s) s.Text = text)).Selected = True
                   If button IsNot Nothing Then Return Click(f, button)
                   SendEnter(list)
                   Return True
               End Function
    End Function

    ''' <summary>Types a path into the file dialog's file name box, then presses Open.</summary>
    Public Function PickFile(ByVal path As String) As Func(Of Form, Boolean)
        Return Function(f)
                   Dim box As ComboBox = f.Controls.OfType(Of ComboBox).FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                   If box Is Nothing Then Return False
                   box.Text = path
                   Return Click(f, "Open")
               End Function
    End Function

    ''' <summary>Runs a form of the program's while it is the open modal window.</summary>
    Public Function Session(Of T As Form)(ByVal work As Action(Of T)) As Func(Of Form, Boolean)
        Return Function(f)
                   If Not TypeOf f Is T Then Return False
                   work(DirectCast(f, T))
                   Return True
               End Function
    End Function

    ''' <summary>
    ''' Runs the action while the answers wait, each for the newest modal window that is open and
    ''' unanswered; fails on a window that gets no answer and on answers left over.
    ''' </summary>
    Public Sub Answering(ByVal action As Action, ByVal ParamArray answers() As Func(Of Form, Boolean))
        Dim pending As New List(Of Func(Of Form, Boolean))(answers)
        Dim failure As Exception = Nothing
        Dim waited As Integer = 0
        Answered.Clear()
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    Dim top As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso f.DialogResult = DialogResult.None)
                    If top Is Nothing Then Return
                    waited += 1
                    If pending.Count = 0 Or waited > 100 Then
                        failure = If(failure, New Exception("No answer for the window " & top.Text))
                        top.DialogResult = DialogResult.Cancel
                        Return
                    End If
                    ' The answer runs from the message loop, so the timer ticks in the windows it opens.
                    timer.Stop()
                    top.BeginInvoke(New Action(
                        Sub()
                            timer.Start()
                            ' Taken before it runs, so that the windows it opens get the next answers.
                            Dim answer As Func(Of Form, Boolean) = pending(0)
                            pending.RemoveAt(0)
                            Answered.Add(top.Text)
                            Try
                                If answer(top) Then
                                    waited = 0
                                Else
                                    pending.Insert(0, answer)
                                    Answered.RemoveAt(Answered.Count - 1)
                                End If
                            Catch ex As Exception
                                failure = If(failure, ex)
                                top.DialogResult = DialogResult.Cancel
                            End Try
                        End Sub))
                End Sub
            timer.Start()
            action()
        End Using
        If failure IsNot Nothing Then Throw New Exception("Answering failed: " & failure.Message, failure)
        Assert.Empty(pending)
    End Sub

    ''' <summary>Runs the action and returns what it wrote to standard output.</summary>
    Public Function Output(ByVal action As Action) As String
        Dim writer As New IO.StringWriter
        Dim saved As IO.TextWriter = Console.Out
        Console.SetOut(writer)
        Try
            action()
        Finally
            Console.SetOut(saved)
        End Try
        Return writer.ToString()
    End Function

End Module
