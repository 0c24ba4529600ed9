<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormInputBox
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
        Me.mainMenuInputBox = New System.Windows.Forms.MainMenu
        Me.MenuItemOK = New System.Windows.Forms.MenuItem
        Me.MenuItemCancel = New System.Windows.Forms.MenuItem
        Me.TextBoxData = New System.Windows.Forms.TextBox
        Me.LabelPrompt = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'mainMenuInputBox
        '
        Me.mainMenuInputBox.MenuItems.Add(Me.MenuItemOK)
        Me.mainMenuInputBox.MenuItems.Add(Me.MenuItemCancel)
        '
        'MenuItemOK
        '
        Me.MenuItemOK.Text = "OK"
        '
        'MenuItemCancel
        '
        Me.MenuItemCancel.Text = "Cancel"
        '
        'TextBoxData
        '
        Me.TextBoxData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxData.Font = New System.Drawing.Font("Segoe Condensed", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextBoxData.Location = New System.Drawing.Point(4, 28)
        Me.TextBoxData.Name = "TextBoxData"
        Me.TextBoxData.Size = New System.Drawing.Size(312, 25)
        Me.TextBoxData.TabIndex = 0
        '
        'LabelPrompt
        '
        Me.LabelPrompt.Font = New System.Drawing.Font("Segoe Condensed", 8.0!, System.Drawing.FontStyle.Bold)
        Me.LabelPrompt.Location = New System.Drawing.Point(4, 8)
        Me.LabelPrompt.Name = "LabelPrompt"
        Me.LabelPrompt.Size = New System.Drawing.Size(312, 20)
        Me.LabelPrompt.Text = "Prompt:"
        '
        'FormInputBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(131.0!, 131.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(320, 186)
        Me.Controls.Add(Me.TextBoxData)
        Me.Controls.Add(Me.LabelPrompt)
        Me.Menu = Me.mainMenuInputBox
        Me.Name = "FormInputBox"
        Me.Text = "Input"
        Me.ResumeLayout(False)

    End Sub
    Private mainMenuInputBox As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItemOK As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemCancel As System.Windows.Forms.MenuItem
    Friend WithEvents TextBoxData As System.Windows.Forms.TextBox
    Friend WithEvents LabelPrompt As System.Windows.Forms.Label
End Class
