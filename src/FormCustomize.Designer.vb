<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCustomize
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MenuItemDone = New System.Windows.Forms.MenuItem
        Me.MenuItemMenu = New System.Windows.Forms.MenuItem
        Me.MenuItemChangeUrl = New System.Windows.Forms.MenuItem
        Me.MenuItemInsertUrl = New System.Windows.Forms.MenuItem
        Me.MenuItemSep1 = New System.Windows.Forms.MenuItem
        Me.MenuItemPage = New System.Windows.Forms.MenuItem
        Me.MenuItemNew = New System.Windows.Forms.MenuItem
        Me.MenuItemDelete = New System.Windows.Forms.MenuItem
        Me.MenuItemSep2 = New System.Windows.Forms.MenuItem
        Me.MenuItemCopy = New System.Windows.Forms.MenuItem
        Me.MenuItemPaste = New System.Windows.Forms.MenuItem
        Me.MenuItemPasteAsNew = New System.Windows.Forms.MenuItem
        Me.MenuItemSep3 = New System.Windows.Forms.MenuItem
        Me.MenuItemOrder = New System.Windows.Forms.MenuItem
        Me.MenuItemTemplate = New System.Windows.Forms.MenuItem
        Me.MenuItemTemplateApplicationLauncher = New System.Windows.Forms.MenuItem
        Me.MenuItemTemplateContactDialer = New System.Windows.Forms.MenuItem
        Me.MenuItemTemplateInternetLink = New System.Windows.Forms.MenuItem
        Me.MenuItemSep4 = New System.Windows.Forms.MenuItem
        Me.MenuItemReloadPage = New System.Windows.Forms.MenuItem
        Me.LabelCollapsedTitle = New System.Windows.Forms.Label
        Me.TextBoxCollapsedTitle = New System.Windows.Forms.TextBox
        Me.LabelPage = New System.Windows.Forms.Label
        Me.ComboBoxPage = New System.Windows.Forms.ComboBox
        Me.TextBoxActionUrl = New System.Windows.Forms.TextBox
        Me.LabelActionUrl = New System.Windows.Forms.Label
        Me.TextBoxPicture = New System.Windows.Forms.TextBox
        Me.LabelPicture = New System.Windows.Forms.Label
        Me.TextBoxSoftkey2Text = New System.Windows.Forms.TextBox
        Me.LabelSoftKey2Text = New System.Windows.Forms.Label
        Me.TextBoxSoftkey2Url = New System.Windows.Forms.TextBox
        Me.LabelSoftkey2Url = New System.Windows.Forms.Label
        Me.TextBoxText_1 = New System.Windows.Forms.TextBox
        Me.LabelText_1 = New System.Windows.Forms.Label
        Me.TextBoxText_2 = New System.Windows.Forms.TextBox
        Me.LabelText_2 = New System.Windows.Forms.Label
        Me.TextBoxPageTitle = New System.Windows.Forms.TextBox
        Me.LabelPageTitle = New System.Windows.Forms.Label
        Me.CheckBoxVisible = New System.Windows.Forms.CheckBox
        Me.TextBoxPluginIcons = New System.Windows.Forms.TextBox
        Me.LabelPluginIcons = New System.Windows.Forms.Label
        Me.CheckBoxDisablePageCounter = New System.Windows.Forms.CheckBox
        Dim mainMenu1 As System.Windows.Forms.MainMenu
        mainMenu1 = New System.Windows.Forms.MainMenu
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        mainMenu1.MenuItems.Add(Me.MenuItemDone)
        mainMenu1.MenuItems.Add(Me.MenuItemMenu)
        '
        'MenuItemDone
        '
        Me.MenuItemDone.Text = "Done"
        '
        'MenuItemMenu
        '
        Me.MenuItemMenu.MenuItems.Add(Me.MenuItemChangeUrl)
        Me.MenuItemMenu.MenuItems.Add(Me.MenuItemInsertUrl)
        Me.MenuItemMenu.MenuItems.Add(Me.MenuItemSep1)
        Me.MenuItemMenu.MenuItems.Add(Me.MenuItemPage)
        Me.MenuItemMenu.MenuItems.Add(Me.MenuItemTemplate)
        Me.MenuItemMenu.MenuItems.Add(Me.MenuItemSep4)
        Me.MenuItemMenu.MenuItems.Add(Me.MenuItemReloadPage)
        Me.MenuItemMenu.Text = "Menu"
        '
        'MenuItemChangeUrl
        '
        Me.MenuItemChangeUrl.Text = "Change URL"
        '
        'MenuItemInsertUrl
        '
        Me.MenuItemInsertUrl.Text = "Insert URL"
        '
        'MenuItemSep1
        '
        Me.MenuItemSep1.Text = "-"
        '
        'MenuItemPage
        '
        Me.MenuItemPage.MenuItems.Add(Me.MenuItemNew)
        Me.MenuItemPage.MenuItems.Add(Me.MenuItemDelete)
        Me.MenuItemPage.MenuItems.Add(Me.MenuItemSep2)
        Me.MenuItemPage.MenuItems.Add(Me.MenuItemCopy)
        Me.MenuItemPage.MenuItems.Add(Me.MenuItemPaste)
        Me.MenuItemPage.MenuItems.Add(Me.MenuItemPasteAsNew)
        Me.MenuItemPage.MenuItems.Add(Me.MenuItemSep3)
        Me.MenuItemPage.MenuItems.Add(Me.MenuItemOrder)
        Me.MenuItemPage.Text = "Page"
        '
        'MenuItemNew
        '
        Me.MenuItemNew.Text = "New"
        '
        'MenuItemDelete
        '
        Me.MenuItemDelete.Text = "Delete"
        '
        'MenuItemSep2
        '
        Me.MenuItemSep2.Text = "-"
        '
        'MenuItemCopy
        '
        Me.MenuItemCopy.Text = "Copy"
        '
        'MenuItemPaste
        '
        Me.MenuItemPaste.Text = "Paste"
        '
        'MenuItemPasteAsNew
        '
        Me.MenuItemPasteAsNew.Text = "Paste As New"
        '
        'MenuItemSep3
        '
        Me.MenuItemSep3.Text = "-"
        '
        'MenuItemOrder
        '
        Me.MenuItemOrder.Text = "Order"
        '
        'MenuItemTemplate
        '
        Me.MenuItemTemplate.MenuItems.Add(Me.MenuItemTemplateApplicationLauncher)
        Me.MenuItemTemplate.MenuItems.Add(Me.MenuItemTemplateContactDialer)
        Me.MenuItemTemplate.MenuItems.Add(Me.MenuItemTemplateInternetLink)
        Me.MenuItemTemplate.Text = "Template"
        '
        'MenuItemTemplateApplicationLauncher
        '
        Me.MenuItemTemplateApplicationLauncher.Text = "Application Launcher"
        '
        'MenuItemTemplateContactDialer
        '
        Me.MenuItemTemplateContactDialer.Text = "Contact Dialer"
        '
        'MenuItemTemplateInternetLink
        '
        Me.MenuItemTemplateInternetLink.Text = "Internet Link"
        '
        'MenuItemSep4
        '
        Me.MenuItemSep4.Text = "-"
        '
        'MenuItemReloadPage
        '
        Me.MenuItemReloadPage.Text = "Reload Page"
        '
        'LabelCollapsedTitle
        '
        Me.LabelCollapsedTitle.Font = New System.Drawing.Font("Segoe Condensed", 8.0!, System.Drawing.FontStyle.Bold)
        Me.LabelCollapsedTitle.Location = New System.Drawing.Point(0, 6)
        Me.LabelCollapsedTitle.Name = "LabelCollapsedTitle"
        Me.LabelCollapsedTitle.Size = New System.Drawing.Size(88, 20)
        Me.LabelCollapsedTitle.Text = "Collapsed title:"
        '
        'TextBoxCollapsedTitle
        '
        Me.TextBoxCollapsedTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxCollapsedTitle.Font = New System.Drawing.Font("Segoe Condensed", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxCollapsedTitle.Location = New System.Drawing.Point(88, 4)
        Me.TextBoxCollapsedTitle.Name = "TextBoxCollapsedTitle"
        Me.TextBoxCollapsedTitle.Size = New System.Drawing.Size(220, 25)
        Me.TextBoxCollapsedTitle.TabIndex = 0
        '
        'LabelPage
        '
        Me.LabelPage.Font = New System.Drawing.Font("Segoe Condensed", 8.0!, System.Drawing.FontStyle.Bold)
        Me.LabelPage.Location = New System.Drawing.Point(0, 84)
        Me.LabelPage.Name = "LabelPage"
        Me.LabelPage.Size = New System.Drawing.Size(88, 20)
        Me.LabelPage.Text = "Page:"
        '
        'ComboBoxPage
        '
        Me.ComboBoxPage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBoxPage.Font = New System.Drawing.Font("Segoe Condensed", 8.0!, System.Drawing.FontStyle.Regular)
        Me.ComboBoxPage.Location = New System.Drawing.Point(88, 80)
        Me.ComboBoxPage.Name = "ComboBoxPage"
        Me.ComboBoxPage.Size = New System.Drawing.Size(220, 25)
        Me.ComboBoxPage.TabIndex = 3
        '
        'TextBoxActionUrl
        '
        Me.TextBoxActionUrl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxActionUrl.Font = New System.Drawing.Font("Segoe Condensed", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxActionUrl.Location = New System.Drawing.Point(88, 216)
        Me.TextBoxActionUrl.Name = "TextBoxActionUrl"
        Me.TextBoxActionUrl.Size = New System.Drawing.Size(220, 25)
        Me.TextBoxActionUrl.TabIndex = 8
        '
        'LabelActionUrl
        '
        Me.LabelActionUrl.Font = New System.Drawing.Font("Segoe Condensed", 8.0!, System.Drawing.FontStyle.Bold)
        Me.LabelActionUrl.Location = New System.Drawing.Point(0, 218)
        Me.LabelActionUrl.Name = "LabelActionUrl"
        Me.LabelActionUrl.Size = New System.Drawing.Size(88, 20)
        Me.LabelActionUrl.Text = "Action URL:"
        '
        'TextBoxPicture
        '
        Me.TextBoxPicture.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxPicture.Font = New System.Drawing.Font("Segoe Condensed", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxPicture.Location = New System.Drawing.Point(88, 301)
        Me.TextBoxPicture.Name = "TextBoxPicture"
        Me.TextBoxPicture.Size = New System.Drawing.Size(220, 25)
        Me.TextBoxPicture.TabIndex = 11
        '
        'LabelPicture
        '
        Me.LabelPicture.Font = New System.Drawing.Font("Segoe Condensed", 8.0!, System.Drawing.FontStyle.Bold)
        Me.LabelPicture.Location = New System.Drawing.Point(0, 303)
        Me.LabelPicture.Name = "LabelPicture"
        Me.LabelPicture.Size = New System.Drawing.Size(88, 20)
        Me.LabelPicture.Text = "Picture:"
        '
        'TextBoxSoftkey2Text
        '
        Me.TextBoxSoftkey2Text.AcceptsReturn = True
        Me.TextBoxSoftkey2Text.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxSoftkey2Text.Font = New System.Drawing.Font("Segoe Condensed", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxSoftkey2Text.Location = New System.Drawing.Point(88, 245)
        Me.TextBoxSoftkey2Text.Name = "TextBoxSoftkey2Text"
        Me.TextBoxSoftkey2Text.Size = New System.Drawing.Size(220, 25)
        Me.TextBoxSoftkey2Text.TabIndex = 9
        '
        'LabelSoftKey2Text
        '
        Me.LabelSoftKey2Text.Font = New System.Drawing.Font("Segoe Condensed", 8.0!, System.Drawing.FontStyle.Bold)
        Me.LabelSoftKey2Text.Location = New System.Drawing.Point(0, 247)
        Me.LabelSoftKey2Text.Name = "LabelSoftKey2Text"
        Me.LabelSoftKey2Text.Size = New System.Drawing.Size(88, 20)
        Me.LabelSoftKey2Text.Text = "Softkey 2 Text:"
        '
        'TextBoxSoftkey2Url
        '
        Me.TextBoxSoftkey2Url.AcceptsReturn = True
        Me.TextBoxSoftkey2Url.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxSoftkey2Url.Font = New System.Drawing.Font("Segoe Condensed", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxSoftkey2Url.Location = New System.Drawing.Point(88, 273)
        Me.TextBoxSoftkey2Url.Name = "TextBoxSoftkey2Url"
        Me.TextBoxSoftkey2Url.Size = New System.Drawing.Size(220, 25)
        Me.TextBoxSoftkey2Url.TabIndex = 10
        '
        'LabelSoftkey2Url
        '
        Me.LabelSoftkey2Url.Font = New System.Drawing.Font("Segoe Condensed", 8.0!, System.Drawing.FontStyle.Bold)
        Me.LabelSoftkey2Url.Location = New System.Drawing.Point(0, 275)
        Me.LabelSoftkey2Url.Name = "LabelSoftkey2Url"
        Me.LabelSoftkey2Url.Size = New System.Drawing.Size(88, 20)
        Me.LabelSoftkey2Url.Text = "Softkey 2 URL:"
        '
        'TextBoxText_1
        '
        Me.TextBoxText_1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxText_1.Font = New System.Drawing.Font("Segoe Condensed", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxText_1.Location = New System.Drawing.Point(88, 160)
        Me.TextBoxText_1.Name = "TextBoxText_1"
        Me.TextBoxText_1.Size = New System.Drawing.Size(220, 25)
        Me.TextBoxText_1.TabIndex = 6
        '
        'LabelText_1
        '
        Me.LabelText_1.Font = New System.Drawing.Font("Segoe Condensed", 8.0!, System.Drawing.FontStyle.Bold)
        Me.LabelText_1.Location = New System.Drawing.Point(0, 162)
        Me.LabelText_1.Name = "LabelText_1"
        Me.LabelText_1.Size = New System.Drawing.Size(88, 20)
        Me.LabelText_1.Text = "Text 1:"
        '
        'TextBoxText_2
        '
        Me.TextBoxText_2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxText_2.Font = New System.Drawing.Font("Segoe Condensed", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxText_2.Location = New System.Drawing.Point(88, 188)
        Me.TextBoxText_2.Name = "TextBoxText_2"
        Me.TextBoxText_2.Size = New System.Drawing.Size(220, 25)
        Me.TextBoxText_2.TabIndex = 7
        '
        'LabelText_2
        '
        Me.LabelText_2.Font = New System.Drawing.Font("Segoe Condensed", 8.0!, System.Drawing.FontStyle.Bold)
        Me.LabelText_2.Location = New System.Drawing.Point(0, 190)
        Me.LabelText_2.Name = "LabelText_2"
        Me.LabelText_2.Size = New System.Drawing.Size(88, 20)
        Me.LabelText_2.Text = "Text 2:"
        '
        'TextBoxPageTitle
        '
        Me.TextBoxPageTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxPageTitle.Font = New System.Drawing.Font("Segoe Condensed", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxPageTitle.Location = New System.Drawing.Point(88, 132)
        Me.TextBoxPageTitle.Name = "TextBoxPageTitle"
        Me.TextBoxPageTitle.Size = New System.Drawing.Size(220, 25)
        Me.TextBoxPageTitle.TabIndex = 5
        '
        'LabelPageTitle
        '
        Me.LabelPageTitle.Font = New System.Drawing.Font("Segoe Condensed", 8.0!, System.Drawing.FontStyle.Bold)
        Me.LabelPageTitle.Location = New System.Drawing.Point(0, 134)
        Me.LabelPageTitle.Name = "LabelPageTitle"
        Me.LabelPageTitle.Size = New System.Drawing.Size(88, 20)
        Me.LabelPageTitle.Text = "Page Title:"
        '
        'CheckBoxVisible
        '
        Me.CheckBoxVisible.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBoxVisible.Font = New System.Drawing.Font("Segoe Condensed", 8.0!, System.Drawing.FontStyle.Bold)
        Me.CheckBoxVisible.Location = New System.Drawing.Point(88, 108)
        Me.CheckBoxVisible.Name = "CheckBoxVisible"
        Me.CheckBoxVisible.Size = New System.Drawing.Size(220, 19)
        Me.CheckBoxVisible.TabIndex = 4
        Me.CheckBoxVisible.Text = "Visible"
        '
        'TextBoxPluginIcons
        '
        Me.TextBoxPluginIcons.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxPluginIcons.Font = New System.Drawing.Font("Segoe Condensed", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxPluginIcons.Location = New System.Drawing.Point(88, 32)
        Me.TextBoxPluginIcons.Name = "TextBoxPluginIcons"
        Me.TextBoxPluginIcons.Size = New System.Drawing.Size(220, 25)
        Me.TextBoxPluginIcons.TabIndex = 1
        '
        'LabelPluginIcons
        '
        Me.LabelPluginIcons.Font = New System.Drawing.Font("Segoe Condensed", 8.0!, System.Drawing.FontStyle.Bold)
        Me.LabelPluginIcons.Location = New System.Drawing.Point(0, 34)
        Me.LabelPluginIcons.Name = "LabelPluginIcons"
        Me.LabelPluginIcons.Size = New System.Drawing.Size(88, 20)
        Me.LabelPluginIcons.Text = "Plugin icons:"
        '
        'CheckBoxDisablePageCounter
        '
        Me.CheckBoxDisablePageCounter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBoxDisablePageCounter.Font = New System.Drawing.Font("Segoe Condensed", 8.0!, System.Drawing.FontStyle.Bold)
        Me.CheckBoxDisablePageCounter.Location = New System.Drawing.Point(88, 60)
        Me.CheckBoxDisablePageCounter.Name = "CheckBoxDisablePageCounter"
        Me.CheckBoxDisablePageCounter.Size = New System.Drawing.Size(228, 20)
        Me.CheckBoxDisablePageCounter.TabIndex = 2
        Me.CheckBoxDisablePageCounter.Text = "Disable page counter"
        '
        'FormCustomize
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(131.0!, 131.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(310, 186)
        Me.Controls.Add(Me.CheckBoxDisablePageCounter)
        Me.Controls.Add(Me.TextBoxPluginIcons)
        Me.Controls.Add(Me.LabelPluginIcons)
        Me.Controls.Add(Me.TextBoxPageTitle)
        Me.Controls.Add(Me.TextBoxText_2)
        Me.Controls.Add(Me.TextBoxText_1)
        Me.Controls.Add(Me.TextBoxSoftkey2Url)
        Me.Controls.Add(Me.LabelPageTitle)
        Me.Controls.Add(Me.LabelText_2)
        Me.Controls.Add(Me.LabelText_1)
        Me.Controls.Add(Me.LabelSoftkey2Url)
        Me.Controls.Add(Me.TextBoxSoftkey2Text)
        Me.Controls.Add(Me.LabelSoftKey2Text)
        Me.Controls.Add(Me.TextBoxPicture)
        Me.Controls.Add(Me.LabelPicture)
        Me.Controls.Add(Me.TextBoxActionUrl)
        Me.Controls.Add(Me.LabelActionUrl)
        Me.Controls.Add(Me.CheckBoxVisible)
        Me.Controls.Add(Me.TextBoxCollapsedTitle)
        Me.Controls.Add(Me.ComboBoxPage)
        Me.Controls.Add(Me.LabelPage)
        Me.Controls.Add(Me.LabelCollapsedTitle)
        Me.KeyPreview = True
        Me.Menu = mainMenu1
        Me.Name = "FormCustomize"
        Me.Text = "Customize"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MenuItemDone As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemMenu As System.Windows.Forms.MenuItem
    Friend WithEvents LabelCollapsedTitle As System.Windows.Forms.Label
    Friend WithEvents TextBoxCollapsedTitle As System.Windows.Forms.TextBox
    Friend WithEvents LabelPage As System.Windows.Forms.Label
    Friend WithEvents ComboBoxPage As System.Windows.Forms.ComboBox
    Friend WithEvents TextBoxActionUrl As System.Windows.Forms.TextBox
    Friend WithEvents LabelActionUrl As System.Windows.Forms.Label
    Friend WithEvents TextBoxPicture As System.Windows.Forms.TextBox
    Friend WithEvents LabelPicture As System.Windows.Forms.Label
    Friend WithEvents TextBoxSoftkey2Text As System.Windows.Forms.TextBox
    Friend WithEvents LabelSoftKey2Text As System.Windows.Forms.Label
    Friend WithEvents TextBoxSoftkey2Url As System.Windows.Forms.TextBox
    Friend WithEvents LabelSoftkey2Url As System.Windows.Forms.Label
    Friend WithEvents TextBoxText_1 As System.Windows.Forms.TextBox
    Friend WithEvents LabelText_1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxText_2 As System.Windows.Forms.TextBox
    Friend WithEvents LabelText_2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxPageTitle As System.Windows.Forms.TextBox
    Friend WithEvents LabelPageTitle As System.Windows.Forms.Label
    Friend WithEvents CheckBoxVisible As System.Windows.Forms.CheckBox
    Private WithEvents MenuItemChangeUrl As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemInsertUrl As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemSep1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemNew As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemDelete As System.Windows.Forms.MenuItem
    Friend WithEvents TextBoxPluginIcons As System.Windows.Forms.TextBox
    Friend WithEvents LabelPluginIcons As System.Windows.Forms.Label
    Friend WithEvents CheckBoxDisablePageCounter As System.Windows.Forms.CheckBox
    Friend WithEvents MenuItemPage As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemCopy As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemPaste As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemPasteAsNew As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemSep2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemSep3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemOrder As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemTemplate As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemTemplateApplicationLauncher As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemTemplateContactDialer As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemTemplateInternetLink As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemSep4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemReloadPage As System.Windows.Forms.MenuItem
End Class
