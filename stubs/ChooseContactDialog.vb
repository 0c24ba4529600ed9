' Stand-in for the phone SDK's contact chooser and contacts store. The store is contacts.txt beside
' the program, one phone number a line, separated by tabs: the contact's name, the ContactProperty
' name of the number, the number, and optionally a picture file (beside it) that becomes
' Contact.Picture. The dialog lists the numbers; OK takes the selected one.
Imports Microsoft.WindowsMobile.PocketOutlook

Namespace Microsoft.WindowsMobile.PocketOutlook

    Public Enum ContactProperty
        AllPhone
        BusinessTelephoneNumber
        CarTelephoneNumber
        HomeTelephoneNumber
        Home2TelephoneNumber
        MobileTelephoneNumber
        PagerNumber
    End Enum

    Public Class Contact
        Public Picture As Image
    End Class

End Namespace

Namespace Microsoft.WindowsMobile.Forms

    Public Class ChooseContactDialog
        Inherits Form

        Public ChoosePropertyText As String
        ' Every line of the stand-in store is a phone number, so these ask for nothing more.
        Public ChooseContactOnly As Boolean
        Public RequiredProperties() As ContactProperty

        Public SelectedContact As Contact
        Public SelectedContactName As String
        Public SelectedProperty As ContactProperty
        Public SelectedPropertyValue As String

        Private ReadOnly m_Folder As String = AppDomain.CurrentDomain.BaseDirectory
        Friend WithEvents ListViewContacts As New ListView

        Public Sub New()
            Dim fields() As String
            Dim item As ListViewItem

            ListViewContacts.Name = "ListViewContacts"
            ListViewContacts.Dock = DockStyle.Fill
            ListViewContacts.View = View.Details
            ListViewContacts.FullRowSelect = True
            ListViewContacts.Columns.Add("Name", 150)
            ListViewContacts.Columns.Add("", 150)
            For Each line As String In IO.File.ReadAllLines(IO.Path.Combine(m_Folder, "contacts.txt"))
                fields = line.Split(ControlChars.Tab)
                If fields.Length >= 3 Then
                    item = ListViewContacts.Items.Add(fields(0))
                    item.SubItems.Add(fields(2))
                    item.Tag = fields
                End If
            Next
            Controls.Add(ListViewContacts)
            Menu = New MainMenu
            Menu.MenuItems.Add("OK", AddressOf MenuItemOK_Click)
            Menu.MenuItems.Add("Cancel", AddressOf MenuItemCancel_Click)
        End Sub

        Public Property Title() As String
            Get
                Return Text
            End Get
            Set(ByVal value As String)
                Text = value
            End Set
        End Property

        Private Sub ChooseContactDialog_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
            ListViewContacts.Columns(1).Text = ChoosePropertyText
        End Sub

        Private Sub MenuItemOK_Click(ByVal sender As Object, ByVal e As EventArgs)
            Dim fields() As String

            If ListViewContacts.SelectedItems.Count > 0 Then
                fields = CType(ListViewContacts.SelectedItems(0).Tag, String())
                SelectedContactName = fields(0)
                SelectedProperty = CType([Enum].Parse(GetType(ContactProperty), fields(1)), ContactProperty)
                SelectedPropertyValue = fields(2)
                SelectedContact = New Contact
                If fields.Length > 3 AndAlso fields(3).Length > 0 Then
                    SelectedContact.Picture = New Bitmap(IO.Path.Combine(m_Folder, fields(3)))
                End If
                DialogResult = DialogResult.OK
            End If
        End Sub

        Private Sub MenuItemCancel_Click(ByVal sender As Object, ByVal e As EventArgs)
            DialogResult = DialogResult.Cancel
        End Sub

    End Class

End Namespace
