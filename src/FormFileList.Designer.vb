<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormFileList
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
        Me.mainMenuFileList = New System.Windows.Forms.MainMenu
        Me.MenuItemOK = New System.Windows.Forms.MenuItem
        Me.MenuItemCancel = New System.Windows.Forms.MenuItem
        Me.ListViewFileList = New System.Windows.Forms.ListView
        Me.ColumnHeaderFilename = New System.Windows.Forms.ColumnHeader
        Me.SuspendLayout()
        '
        'mainMenuFileList
        '
        Me.mainMenuFileList.MenuItems.Add(Me.MenuItemOK)
        Me.mainMenuFileList.MenuItems.Add(Me.MenuItemCancel)
        '
        'MenuItemOK
        '
        Me.MenuItemOK.Text = "OK"
        '
        'MenuItemCancel
        '
        Me.MenuItemCancel.Text = "Cancel"
        '
        'ListViewFileList
        '
        Me.ListViewFileList.Columns.Add(Me.ColumnHeaderFilename)
        Me.ListViewFileList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListViewFileList.Font = New System.Drawing.Font("Segoe Condensed", 8.0!, System.Drawing.FontStyle.Bold)
        Me.ListViewFileList.FullRowSelect = True
        Me.ListViewFileList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListViewFileList.Location = New System.Drawing.Point(0, 0)
        Me.ListViewFileList.Name = "ListViewFileList"
        Me.ListViewFileList.Size = New System.Drawing.Size(320, 186)
        Me.ListViewFileList.TabIndex = 1
        Me.ListViewFileList.View = System.Windows.Forms.View.Details
        '
        'ColumnHeaderFilename
        '
        Me.ColumnHeaderFilename.Text = "Filename"
        Me.ColumnHeaderFilename.Width = 229
        '
        'FormFileList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(131.0!, 131.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(320, 186)
        Me.Controls.Add(Me.ListViewFileList)
        Me.Menu = Me.mainMenuFileList
        Me.Name = "FormFileList"
        Me.Text = "File list"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MenuItemOK As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemCancel As System.Windows.Forms.MenuItem
    Friend WithEvents ListViewFileList As System.Windows.Forms.ListView
    Private mainMenuFileList As System.Windows.Forms.MainMenu
    Friend WithEvents ColumnHeaderFilename As System.Windows.Forms.ColumnHeader
End Class
