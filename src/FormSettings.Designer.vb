<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormSettings
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim MainMenu1 As System.Windows.Forms.MainMenu
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormSettings))
        Me.MenuItemAction = New System.Windows.Forms.MenuItem
        Me.MenuItemMenu = New System.Windows.Forms.MenuItem
        Me.MenuItemMoveUp = New System.Windows.Forms.MenuItem
        Me.MenuItemMoveDown = New System.Windows.Forms.MenuItem
        Me.MenuItemSep1 = New System.Windows.Forms.MenuItem
        Me.MenuItemPlugin = New System.Windows.Forms.MenuItem
        Me.MenuItemNew = New System.Windows.Forms.MenuItem
        Me.MenuItemDelete = New System.Windows.Forms.MenuItem
        Me.MenuItemSep6 = New System.Windows.Forms.MenuItem
        Me.MenuItemCustomize = New System.Windows.Forms.MenuItem
        Me.MenuItemDisable = New System.Windows.Forms.MenuItem
        Me.MenuItemSep2 = New System.Windows.Forms.MenuItem
        Me.MenuItemAbout = New System.Windows.Forms.MenuItem
        Me.MenuItemExit = New System.Windows.Forms.MenuItem
        Me.ListViewPlugins = New System.Windows.Forms.ListView
        Me.ColumnHeaderPlugin = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeaderCustomizable = New System.Windows.Forms.ColumnHeader
        MainMenu1 = New System.Windows.Forms.MainMenu
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        MainMenu1.MenuItems.Add(Me.MenuItemAction)
        MainMenu1.MenuItems.Add(Me.MenuItemMenu)
        '
        'MenuItemAction
        '
        Me.MenuItemAction.Text = " "
        '
        'MenuItemMenu
        '
        Me.MenuItemMenu.MenuItems.Add(Me.MenuItemMoveUp)
        Me.MenuItemMenu.MenuItems.Add(Me.MenuItemMoveDown)
        Me.MenuItemMenu.MenuItems.Add(Me.MenuItemSep1)
        Me.MenuItemMenu.MenuItems.Add(Me.MenuItemPlugin)
        Me.MenuItemMenu.MenuItems.Add(Me.MenuItemSep2)
        Me.MenuItemMenu.MenuItems.Add(Me.MenuItemAbout)
        Me.MenuItemMenu.MenuItems.Add(Me.MenuItemExit)
        Me.MenuItemMenu.Text = "Menu"
        '
        'MenuItemMoveUp
        '
        Me.MenuItemMoveUp.Text = "Move Up"
        '
        'MenuItemMoveDown
        '
        Me.MenuItemMoveDown.Text = "Move Down"
        '
        'MenuItemSep1
        '
        Me.MenuItemSep1.Text = "-"
        '
        'MenuItemPlugin
        '
        Me.MenuItemPlugin.MenuItems.Add(Me.MenuItemNew)
        Me.MenuItemPlugin.MenuItems.Add(Me.MenuItemDelete)
        Me.MenuItemPlugin.MenuItems.Add(Me.MenuItemSep6)
        Me.MenuItemPlugin.MenuItems.Add(Me.MenuItemCustomize)
        Me.MenuItemPlugin.MenuItems.Add(Me.MenuItemDisable)
        Me.MenuItemPlugin.Text = "Plugin"
        '
        'MenuItemNew
        '
        Me.MenuItemNew.Text = "New"
        '
        'MenuItemDelete
        '
        Me.MenuItemDelete.Text = "Delete"
        '
        'MenuItemSep6
        '
        Me.MenuItemSep6.Text = "-"
        '
        'MenuItemCustomize
        '
        Me.MenuItemCustomize.Text = "Customize"
        '
        'MenuItemDisable
        '
        Me.MenuItemDisable.Text = "Disable"
        '
        'MenuItemSep2
        '
        Me.MenuItemSep2.Text = "-"
        '
        'MenuItemAbout
        '
        Me.MenuItemAbout.Text = "About"
        '
        'MenuItemExit
        '
        Me.MenuItemExit.Text = "Exit"
        '
        'ListViewPlugins
        '
        Me.ListViewPlugins.Columns.Add(Me.ColumnHeaderPlugin)
        Me.ListViewPlugins.Columns.Add(Me.ColumnHeaderCustomizable)
        Me.ListViewPlugins.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListViewPlugins.Font = New System.Drawing.Font("Segoe Condensed", 8.0!, System.Drawing.FontStyle.Bold)
        Me.ListViewPlugins.FullRowSelect = True
        Me.ListViewPlugins.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListViewPlugins.Location = New System.Drawing.Point(0, 0)
        Me.ListViewPlugins.Name = "ListViewPlugins"
        Me.ListViewPlugins.Size = New System.Drawing.Size(320, 186)
        Me.ListViewPlugins.TabIndex = 0
        Me.ListViewPlugins.View = System.Windows.Forms.View.Details
        '
        'ColumnHeaderPlugin
        '
        Me.ColumnHeaderPlugin.Text = "Plugin"
        Me.ColumnHeaderPlugin.Width = 200
        '
        'ColumnHeaderCustomizable
        '
        Me.ColumnHeaderCustomizable.Text = ""
        Me.ColumnHeaderCustomizable.Width = 30
        '
        'FormSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(131.0!, 131.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(320, 186)
        Me.Controls.Add(Me.ListViewPlugins)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Menu = MainMenu1
        Me.Name = "FormSettings"
        Me.Text = "CHome Configurator"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ListViewPlugins As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeaderPlugin As System.Windows.Forms.ColumnHeader
    Friend WithEvents MenuItemAction As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemMenu As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemExit As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemMoveUp As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemMoveDown As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemSep1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemSep2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemDisable As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemAbout As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemPlugin As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemNew As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemDelete As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemSep6 As System.Windows.Forms.MenuItem
    Friend WithEvents ColumnHeaderCustomizable As System.Windows.Forms.ColumnHeader
    Friend WithEvents MenuItemCustomize As System.Windows.Forms.MenuItem


End Class
