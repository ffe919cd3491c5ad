Partial Public Class frmwat
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#Region "Variables"
    Dim m_info() As String
    Dim m_selfiles() As String

    Dim mdl As New UpdateChecker

#End Region
    'Main entry point for the app
    <STAThread()> Shared Sub Main()
        Application.Run(New frmwat)
    End Sub

    'Gets a list of files to be deleted
    Private Sub FileDialog_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles FileDialog.FileOk
        ' FileOk fires only when the user confirms, so cancelling the dialog leaves the previous
        ' selection in place.
        m_selfiles = FileDialog.FileNames
    End Sub

    'Deletes the files the user picks
    Private Sub delfile()
        If FileDialog.ShowDialog() = DialogResult.OK Then
            For Each strfile As String In m_selfiles
                FileDelete(strfile)
            Next
        End If
    End Sub

    'Asks before an item is deleted when ConfirmDelete is on
    Private Function confirmed(ByVal item As String) As Boolean
        Return Not ConfirmDelete OrElse MsgBox("Delete " & item & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Without A Trace") = MsgBoxResult.Yes
    End Function

    'Lists a deleted item in the log window when LogScreen is on
    Private Sub logitem(ByVal item As String)
        If LogScreen Then
            If LogForm Is Nothing Then LogForm = New frmlog
            LogForm.ListBox1.Items.Add(item)
            LogForm.Show()
        End If
    End Sub

    'Wipes a file, puts its times back and removes it; a folder's files are not asked for one by one
    Public Sub FileDelete(ByVal strfile As String, Optional ByVal ask As Boolean = True)
        If ask AndAlso Not confirmed(strfile) Then Exit Sub
        SaveFileTimes(strfile)
        StatusBar.Text = WipeFile(strfile, ProgressBar, StatusBar)
        RestoreFileTimes(strfile)
        IO.File.Delete(strfile)
        logitem(strfile)
    End Sub

    'Deletes every file in a folder and its subfolders, then the folders, deepest first
    Public Sub FileSystemDelete(ByVal strdir As String)
        Dim k As Integer
        If Not confirmed(strdir) Then Exit Sub
        ReDim _dirPaths(IO.Directory.GetDirectories(strdir, "*", IO.SearchOption.AllDirectories).Length)
        _dirPaths(0) = strdir
        nLoop = 1
        CollectSubdirectories(strdir)
        For k = 0 To nLoop - 1
            For Each strfile As String In IO.Directory.GetFiles(_dirPaths(k))
                FileDelete(strfile, False)
            Next
        Next
        For k = nLoop - 1 To 0 Step -1
            IO.Directory.Delete(_dirPaths(k))
            logitem(_dirPaths(k))
        Next
    End Sub

    'Function for getting the directory name from a user using a special control
    Private Sub delfolder()
        Dim dirb As New dirbrowser
        dirb.Description = "Choose directory to delete"
        If dirb.ShowDialog = DialogResult.OK Then
            FileSystemDelete(dirb.ReturnPath)
        End If
    End Sub

    'Handles loading the form
    Private Sub frmwat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        doreg()
        m_info = Environment.GetCommandLineArgs
        ' Element 0 of GetCommandLineArgs is the program itself, so a length of 1 means no
        ' arguments and the form runs interactively.
        If m_info.Length = 1 Then
            StatusBar.Text = "Ready"
            addtooltips()
        Else
            cmdline()
        End If
    End Sub

    'Adds tooltips to the relevent buttons
    Private Sub addtooltips()
        ToolTipHelper.SetToolTip(DeleteButton, "Delete file(s)")
        ToolTipHelper.SetToolTip(DirectoryButton, "Delete a folder")
        ToolTipHelper.SetToolTip(RecycleButton, "Empty recycle bin")
        ToolTipHelper.SetToolTip(OptionsButton, "Options")
    End Sub

    'Hides buttons
    Private Sub hidebuttons()
        DirectoryButton.Visible = False
        RecycleButton.Visible = False
        DeleteButton.Visible = False
        OptionsButton.Visible = False
        ' The options group moves up into the space the buttons leave and the form shrinks;
        ' showbuttons reverses these two values, so change both together.
        OptionsGroupBox.Top = 8
        Me.Height = 144
    End Sub

    'Shows buttons
    Private Sub showbuttons()
        DirectoryButton.Visible = True
        RecycleButton.Visible = True
        DeleteButton.Visible = True
        OptionsButton.Visible = True
        OptionsGroupBox.Top = 64
        Me.Height = 192
    End Sub

    'Handles command line instructions
    Private Sub cmdline()
        ' Command-line mode works without showing the window.
        Me.Hide()
        Dim j As Integer
        ' Index 1 holds the switch and paths start at index 2, so "-d" or "-f" alone deletes
        ' nothing and just exits.
        If m_info(1) = "-d" Then
            For j = 2 To m_info.GetUpperBound(0)
                FileSystemDelete(m_info(j))
            Next j
        ElseIf m_info(1) = "-f" Then
            For j = 2 To m_info.GetUpperBound(0)
                FileDelete(m_info(j))
            Next j
        Else
            MsgBox("Usage:" & vbCrLf & "wat.exe -d folder 1" & vbCrLf & "wat.exe -f file 1 file 2...", MsgBoxStyle.Exclamation, "Without A Trace")
        End If
        ' Exits after any command-line run, including the usage message, so the window never stays
        ' open in this mode.
        Application.Exit()
        End
    End Sub

    'Reads in the registry settings on load
    Private Sub doreg()
        LoadSettings()
        ' The saved setting picks the layout before the form first appears; the checkmark is
        ' cleared so it matches the hidden buttons.
        If ScreenSize = False Then
            hidebuttons()
            ShowButtonMenuItem.Checked = False
        End If
    End Sub

    Private Sub DeleteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteButton.Click
        delfile()
    End Sub

    Public Sub cmddir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DirectoryButton.Click
        delfolder()
    End Sub

    Private Sub RecycleButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecycleButton.Click
        Dim winhand As Integer = Me.Handle.ToInt32()
        ' The window handle owns any shell dialog, and NoConfirmation asks the shell to skip its
        ' confirmation prompt.
        EmptyRecycleBinA(winhand, "", NoConfirmation)

        MsgBox("Emptied Recycle Bin", MsgBoxStyle.Information, "Success")
    End Sub

    Private Sub OptionsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsButton.Click
        Dim myform As frmoptions
        myform = New frmoptions
        myform.Owner = Me
        myform.ShowDialog()
        ' The checkmark is set opposite to the setting because PerformClick toggles it; for
        ' example, True leaves it unchecked and the click then shows the buttons and checks it
        ' again.
        If ScreenSize = True Then
            ShowButtonMenuItem.Checked = False
        End If
        If ScreenSize = False Then
            ShowButtonMenuItem.Checked = True
        End If
        ShowButtonMenuItem.PerformClick()

    End Sub

    Private Sub UpdateMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateMenuItem.Click
        StatusBar.Text = "Checking for update"
        Dim appVersion, site As String
        appVersion = Application.ProductVersion
        site = "http://www.softwarehouse.example/software/watver.txt"
        UpdateChecker.CheckForUpdate(appVersion, site)
        StatusBar.Text = "Ready"
    End Sub

    Private Sub ExitMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitMenuItem.Click
        SaveSettings()
        Application.Exit()
    End Sub

    Private Sub FolderMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FolderMenuItem.Click
        delfolder()
    End Sub

    Private Sub DeleteFileMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteFileMenuItem.Click
        delfile()
    End Sub

    Private Sub WebMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WebMenuItem.Click
        OpenTarget("http://www.softwarehouse.example")
    End Sub

    Private Sub AboutMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutMenuItem.Click
        Dim myform As frmabout
        myform = New frmabout
        myform.Owner = Me

        ' Shown modeless so the main window stays usable; as an owned form it stays above the main
        ' window and closes with it.
        myform.Show()
    End Sub

    Private Sub ShowButtonMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowButtonMenuItem.Click
        ' Layout, checkmark and ScreenSize change together so they always agree; the value reaches
        ' the registry only when SaveSettings runs.
        If ShowButtonMenuItem.Checked = True Then
            hidebuttons()
            ShowButtonMenuItem.Checked = False
            ScreenSize = False
        Else
            showbuttons()
            ShowButtonMenuItem.Checked = True
            ScreenSize = True
        End If

    End Sub

    Private Sub IndexMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IndexMenuItem.Click
        Dim helpfile As String

        ' The help file is expected in the same folder as the executable.
        helpfile = IO.Path.Combine(Application.StartupPath, "wat.chm")
        OpenTarget(helpfile)
    End Sub

    'Saves the settings when the window is closed, as File > Exit does
    Private Sub frmwat_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        SaveSettings()
    End Sub

    Private Sub OptionsGroupBox_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsGroupBox.Enter

    End Sub
End Class
