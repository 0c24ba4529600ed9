<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormPageOrder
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
        Me.MenuItemMoveUp = New System.Windows.Forms.MenuItem
        Me.MenuItemMoveDown = New System.Windows.Forms.MenuItem
        Me.MenuItemSep1 = New System.Windows.Forms.MenuItem
        Me.MenuItemCancel = New System.Windows.Forms.MenuItem
        Me.ListViewPages = New System.Windows.Forms.ListView
        Me.ColumnHeaderPage = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeaderText1 = New System.Windows.Forms.ColumnHeader
        Dim MenuMain As System.Windows.Forms.MainMenu
        MenuMain = New System.Windows.Forms.MainMenu
        Me.SuspendLayout()
        '
        'MenuMain
        '
        MenuMain.MenuItems.Add(Me.MenuItemDone)
        MenuMain.MenuItems.Add(Me.MenuItemMenu)
        '
        'MenuItemDone
        '
        Me.MenuItemDone.Text = "Done"
        '
        'MenuItemMenu
        '
        Me.MenuItemMenu.MenuItems.Add(Me.MenuItemMoveUp)
        Me.MenuItemMenu.MenuItems.Add(Me.MenuItemMoveDown)
        Me.MenuItemMenu.MenuItems.Add(Me.MenuItemSep1)
        Me.MenuItemMenu.MenuItems.Add(Me.MenuItemCancel)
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
        'MenuItemCancel
        '
        Me.MenuItemCancel.Text = "Cancel"
        '
        'ListViewPages
        '
        Me.ListViewPages.Columns.Add(Me.ColumnHeaderPage)
        Me.ListViewPages.Columns.Add(Me.ColumnHeaderText1)
        Me.ListViewPages.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListViewPages.Font = New System.Drawing.Font("Segoe Condensed", 8.0!, System.Drawing.FontStyle.Bold)
        Me.ListViewPages.FullRowSelect = True
        Me.ListViewPages.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListViewPages.Location = New System.Drawing.Point(0, 0)
        Me.ListViewPages.MultiSelect = False
        Me.ListViewPages.Name = "ListViewPages"
        Me.ListViewPages.Size = New System.Drawing.Size(320, 186)
        Me.ListViewPages.TabIndex = 1
        Me.ListViewPages.View = System.Windows.Forms.View.Details
        '
        'ColumnHeaderPage
        '
        Me.ColumnHeaderPage.Text = "Page"
        Me.ColumnHeaderPage.Width = 53
        '
        'ColumnHeaderText1
        '
        Me.ColumnHeaderText1.Text = "Text 1"
        Me.ColumnHeaderText1.Width = 179
        '
        'FormPageOrder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(131.0!, 131.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(320, 186)
        Me.Controls.Add(Me.ListViewPages)
        Me.Menu = MenuMain
        Me.Name = "FormPageOrder"
        Me.Text = "Page Order"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MenuItemDone As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemMenu As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemMoveUp As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemMoveDown As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemSep1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemCancel As System.Windows.Forms.MenuItem
    Friend WithEvents ListViewPages As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeaderPage As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderText1 As System.Windows.Forms.ColumnHeader
End Class
