Partial Class frmwat
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents FileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents DeleteButton As System.Windows.Forms.Button
    Friend WithEvents StatusBar As System.Windows.Forms.StatusBar
    Friend WithEvents OptionsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents RecycleButton As System.Windows.Forms.Button
    Friend WithEvents MainMenu As System.Windows.Forms.MainMenu
    Friend WithEvents UpdateMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents FileSeparatorMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ExitMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents HelpMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents IndexMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents WebMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents AboutMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents FileMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents DirectoryButton As System.Windows.Forms.Button
    Friend WithEvents DeleteFileMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents FolderMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ToolTipHelper As System.Windows.Forms.ToolTip
    Friend WithEvents OptionsButton As System.Windows.Forms.Button
    Friend WithEvents ExtraMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ShowButtonMenuItem As System.Windows.Forms.MenuItem

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.FileDialog = New System.Windows.Forms.OpenFileDialog
        Me.ProgressBar = New System.Windows.Forms.ProgressBar
        Me.DeleteButton = New System.Windows.Forms.Button
        Me.StatusBar = New System.Windows.Forms.StatusBar
        Me.OptionsGroupBox = New System.Windows.Forms.GroupBox
        Me.RecycleButton = New System.Windows.Forms.Button
        Me.MainMenu = New System.Windows.Forms.MainMenu
        Me.FileMenuItem = New System.Windows.Forms.MenuItem
        Me.DeleteFileMenuItem = New System.Windows.Forms.MenuItem
        Me.FolderMenuItem = New System.Windows.Forms.MenuItem
        Me.FileSeparatorMenuItem = New System.Windows.Forms.MenuItem
        Me.ExitMenuItem = New System.Windows.Forms.MenuItem
        Me.ExtraMenuItem = New System.Windows.Forms.MenuItem
        Me.UpdateMenuItem = New System.Windows.Forms.MenuItem
        Me.ShowButtonMenuItem = New System.Windows.Forms.MenuItem
        Me.HelpMenuItem = New System.Windows.Forms.MenuItem
        Me.IndexMenuItem = New System.Windows.Forms.MenuItem
        Me.WebMenuItem = New System.Windows.Forms.MenuItem
        Me.AboutMenuItem = New System.Windows.Forms.MenuItem
        Me.DirectoryButton = New System.Windows.Forms.Button
        Me.ToolTipHelper = New System.Windows.Forms.ToolTip(Me.components)
        Me.OptionsButton = New System.Windows.Forms.Button
        Me.OptionsGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'FileDialog
        '
        Me.FileDialog.Multiselect = True
        Me.FileDialog.Title = "Choose file(s) to delete"
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(8, 16)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(232, 16)
        Me.ProgressBar.TabIndex = 0
        '
        'DeleteButton
        '
        Me.DeleteButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DeleteButton.Location = New System.Drawing.Point(8, 8)
        Me.DeleteButton.Name = "DeleteButton"
        Me.DeleteButton.Size = New System.Drawing.Size(56, 48)
        Me.DeleteButton.TabIndex = 0
        Me.DeleteButton.Text = "Delete"
        '
        'DirectoryButton
        '
        Me.DirectoryButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DirectoryButton.Location = New System.Drawing.Point(72, 8)
        Me.DirectoryButton.Name = "DirectoryButton"
        Me.DirectoryButton.Size = New System.Drawing.Size(56, 48)
        Me.DirectoryButton.TabIndex = 1
        Me.DirectoryButton.Text = "Folder"
        '
        'RecycleButton
        '
        Me.RecycleButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RecycleButton.Location = New System.Drawing.Point(136, 8)
        Me.RecycleButton.Name = "RecycleButton"
        Me.RecycleButton.Size = New System.Drawing.Size(56, 48)
        Me.RecycleButton.TabIndex = 2
        Me.RecycleButton.Text = "Recycle"
        '
        'OptionsButton
        '
        Me.OptionsButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OptionsButton.Location = New System.Drawing.Point(200, 8)
        Me.OptionsButton.Name = "OptionsButton"
        Me.OptionsButton.Size = New System.Drawing.Size(56, 48)
        Me.OptionsButton.TabIndex = 3
        Me.OptionsButton.Text = "Options"
        '
        'OptionsGroupBox
        '
        Me.OptionsGroupBox.Controls.AddRange(New System.Windows.Forms.Control() {Me.ProgressBar})
        Me.OptionsGroupBox.Location = New System.Drawing.Point(8, 64)
        Me.OptionsGroupBox.Name = "OptionsGroupBox"
        Me.OptionsGroupBox.Size = New System.Drawing.Size(248, 40)
        Me.OptionsGroupBox.TabIndex = 4
        Me.OptionsGroupBox.TabStop = False
        Me.OptionsGroupBox.Text = "Progress"
        '
        'StatusBar
        '
        Me.StatusBar.Name = "StatusBar"
        Me.StatusBar.Size = New System.Drawing.Size(264, 22)
        Me.StatusBar.TabIndex = 5
        '
        'MainMenu
        '
        Me.MainMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.FileMenuItem, Me.ExtraMenuItem, Me.HelpMenuItem})
        '
        'FileMenuItem
        '
        Me.FileMenuItem.Index = 0
        Me.FileMenuItem.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.DeleteFileMenuItem, Me.FolderMenuItem, Me.FileSeparatorMenuItem, Me.ExitMenuItem})
        Me.FileMenuItem.Text = "&File"
        '
        'DeleteFileMenuItem
        '
        Me.DeleteFileMenuItem.Index = 0
        Me.DeleteFileMenuItem.Text = "&Delete file(s)"
        '
        'FolderMenuItem
        '
        Me.FolderMenuItem.Index = 1
        Me.FolderMenuItem.Text = "Delete f&older"
        '
        'FileSeparatorMenuItem
        '
        Me.FileSeparatorMenuItem.Index = 2
        Me.FileSeparatorMenuItem.Text = "-"
        '
        'ExitMenuItem
        '
        Me.ExitMenuItem.Index = 3
        Me.ExitMenuItem.Text = "E&xit"
        '
        'ExtraMenuItem
        '
        Me.ExtraMenuItem.Index = 1
        Me.ExtraMenuItem.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.UpdateMenuItem, Me.ShowButtonMenuItem})
        Me.ExtraMenuItem.Text = "&Extra"
        '
        'UpdateMenuItem
        '
        Me.UpdateMenuItem.Index = 0
        Me.UpdateMenuItem.Text = "&Update"
        '
        'ShowButtonMenuItem
        '
        Me.ShowButtonMenuItem.Checked = True
        Me.ShowButtonMenuItem.Index = 1
        Me.ShowButtonMenuItem.Text = "Show &buttons"
        '
        'HelpMenuItem
        '
        Me.HelpMenuItem.Index = 2
        Me.HelpMenuItem.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.IndexMenuItem, Me.WebMenuItem, Me.AboutMenuItem})
        Me.HelpMenuItem.Text = "&Help"
        '
        'IndexMenuItem
        '
        Me.IndexMenuItem.Index = 0
        Me.IndexMenuItem.Text = "&Index"
        '
        'WebMenuItem
        '
        Me.WebMenuItem.Index = 1
        Me.WebMenuItem.Text = "&Web"
        '
        'AboutMenuItem
        '
        Me.AboutMenuItem.Index = 2
        Me.AboutMenuItem.Text = "&About"
        '
        'frmwat
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.DeleteButton, Me.DirectoryButton, Me.RecycleButton, Me.OptionsButton, Me.OptionsGroupBox, Me.StatusBar})
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu
        Me.Name = "frmwat"
        Me.Size = New System.Drawing.Size(272, 192)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Without A Trace"
        Me.OptionsGroupBox.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
