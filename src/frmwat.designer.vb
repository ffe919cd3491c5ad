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
    Friend WithEvents MenuItemFour As System.Windows.Forms.MenuItem
    Friend WithEvents ExitMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents HelpMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents IndexMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents WebMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents AboutMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemOne As System.Windows.Forms.MenuItem
    Friend WithEvents DirectoryButton As System.Windows.Forms.Button
    Friend WithEvents DeleteFileMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents FolderMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ToolTipHelper As System.Windows.Forms.ToolTip
    Friend WithEvents OptionsButton As System.Windows.Forms.Button
    Friend WithEvents ExtraMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ShowButtonMenuItem As System.Windows.Forms.MenuItem
End Class
