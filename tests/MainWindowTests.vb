Imports System.Linq

''' <summary>
''' What a user does with the program, through frmwat's own buttons, menu items and handlers.
''' </summary>
Public Class MainWindowTests
    <Fact>
    Public Sub StartReadsDefaultsOnFirstRunAndExitSavesThem()
        NoSettings()
        ' RunProgram types alt+f x (File, Exit) into the window until the program exits. Exit
        ' writes the settings, so LoadSettings reads the defaults back as on.
        Assert.Equal(0, RunProgram("", "alt+f x"))
        LoadSettings()
        Assert.True(ScreenSize And LogScreen And ConfirmDelete)
        ' This run has no root powers and a read-only registry folder, yet it must still exit with
        ' code 0.
        Assert.Equal(0, RunProgram("", "alt+f x", withoutRights:=True))
    End Sub

    <Fact>
    Public Sub DeleteButtonWipesAndRemovesThePickedFilesOnly()
        ' Log and confirmation are off, so the file picker is the only dialog that opens.
        Settings(True, False, False)
        Dim folder = NewFolder()
        Dim full = NewFile(folder, "full.bin", 1000), empty = NewFile(folder, "empty.txt", 0), kept = NewFile(folder, "kept.txt", 10)
        Dim window As New frmwat
        ' Cancelling the picker must leave every file in place.
        Answering(DialogResult.Cancel, Sub() Press(window.DeleteButton))
        Assert.True(File.Exists(full))
        ' Picking types both quoted names into the dialog and clicks Open. kept.txt was not
        ' picked, so it must be the only file left.
        Answering(Picking(full, empty), Sub() Press(window.DeleteButton))
        Assert.Equal({kept}, Directory.GetFiles(folder))
        Assert.Equal("Ready", window.StatusBar.Text)
    End Sub

    <Fact>
    Public Sub CommandLineDeletesFilesAndFoldersAndShowsUsageOtherwise()
        Settings(True, False, False)
        Dim folder = NewFolder(), tree = NewFolder()
        Dim one = NewFile(folder, "one", 10), two = NewFile(folder, "two", 0)
        NewFile(tree, "three", 600)
        ' -f takes several files and -d takes a folder with its contents; each run must exit with
        ' code 0.
        Assert.Equal(0, RunProgram("-f " & one & " " & two))
        Assert.Equal(0, RunProgram("-d " & tree))
        Assert.Empty(Directory.GetFiles(folder))
        Assert.False(Directory.Exists(tree))
        Dim other = NewFile(folder, "other", 10)
        ' An unknown switch shows the usage text instead. Return dismisses it, and the named file
        ' must survive.
        Assert.Equal(0, RunProgram("-x " & other, "Return"))
        Assert.True(File.Exists(other))
    End Sub

    <Fact>
    Public Sub OptionsDialogChoicesGoToTheSettingsAndTheLayout()
        Settings(True, True, True)
        Dim window As New frmwat
        ' The options dialog is answered by unchecking buttons and confirmation and pressing OK,
        ' with the log left on.
        Answering(Sub(dialog)
                      Dim options = DirectCast(dialog, frmoptions)
                      options.ChkBtns.Checked = False
                      options.ChkConfirm.Checked = False
                      Press(options.CmdOk)
                  End Sub, Sub() Press(window.OptionsButton))
        Assert.False(ScreenSize Or ConfirmDelete)
        Assert.True(LogScreen)
        ' With the buttons hidden, the options group moves up to the top of the window.
        Assert.Equal(8, window.OptionsGroupBox.Top)
        Assert.False(window.ShowButtonMenuItem.Checked)
    End Sub

    <Fact>
    Public Sub ShowButtonsMenuItemHidesAndShowsTheButtons()
        Dim window As New frmwat
        window.ShowButtonMenuItem.PerformClick()
        ' Hidden buttons give group top 8 and height 144. Shown, they give 64 and 192, a shift of
        ' 56 and 48.
        Assert.Equal({8, 144}, {window.OptionsGroupBox.Top, window.Height})
        Assert.False(ScreenSize Or window.ShowButtonMenuItem.Checked)
        window.ShowButtonMenuItem.PerformClick()
        Assert.Equal({64, 192}, {window.OptionsGroupBox.Top, window.Height})
        Assert.True(ScreenSize And window.ShowButtonMenuItem.Checked)
    End Sub

    <Fact>
    Public Sub ClosingTheWindowSavesTheSettings()
        Settings(True, True, True)
        Dim window As New frmwat
        'With its handle made, Close raises Closing as it does for a shown window
        Dim created = window.Handle
        ' The value is changed before Close and restored after it, so reading false back can only
        ' come from what Close saved.
        ConfirmDelete = False
        window.Close()
        ConfirmDelete = True
        LoadSettings()
        Assert.False(ConfirmDelete)
    End Sub

    <Fact>
    Public Sub LogListsDeletedItemsAndHidesOnClickKeepingThem()
        Settings(True, True, False)
        Dim folder = NewFolder()
        Dim file = NewFile(folder, "logged.txt", 10)
        Dim window As New frmwat
        window.FileDelete(file)
        window.FileSystemDelete(folder)
        ' LogForm is shared and may hold entries from earlier tests, so only the last two items
        ' are compared.
        Assert.Equal({file, folder}, LogForm.ListBox1.Items.Cast(Of String).ToArray().Skip(LogForm.ListBox1.Items.Count - 2))
        Assert.True(LogForm.Visible)
        ' Clicking the list hides the log window without clearing it.
        Press(LogForm.ListBox1)
        Assert.False(LogForm.Visible)
        Assert.Contains(file, LogForm.ListBox1.Items.Cast(Of String))
    End Sub

    <Fact>
    Public Sub ConfirmationAsksOncePerFileOrFolderAndNoKeepsIt()
        ' Confirmation is on and the log is off, so each answered dialog is a confirmation.
        Settings(True, False, True)
        Dim folder = NewFolder()
        Dim asked = NewFile(folder, "asked.txt", 10)
        NewFile(folder, "inside.txt", 10)
        Dim window As New frmwat
        ' Deleting a file asks exactly once, and answering No keeps it.
        Assert.Single(Answering(DialogResult.No, Sub() window.FileDelete(asked)))
        ' Deleting a folder also asks once for the whole folder, not once for each file inside it.
        Assert.Single(Answering(DialogResult.No, Sub() window.FileSystemDelete(folder)))
        Assert.True(File.Exists(asked))
        ' Answering Yes removes the folder together with inside.txt.
        Assert.Single(Answering(DialogResult.Yes, Sub() window.FileSystemDelete(folder)))
        Assert.False(Directory.Exists(folder))
    End Sub

    <Fact>
    Public Sub DirectoryButtonDeletesThePickedFolder()
        Settings(True, False, False)
        Dim folder = NewFolder()
        Directory.CreateDirectory(Path.Combine(folder, "a", "b"))
        NewFile(folder, "top.txt", 5)
        NewFile(Path.Combine(folder, "a", "b"), "deep.txt", 300)
        ' The picker is answered by expanding each folder from the root down to the chosen one and
        ' pressing OK.
        Answering(PickingFolder(folder), Sub() Press(New frmwat().DirectoryButton))
        Assert.False(Directory.Exists(folder))
    End Sub

    <Fact>
    Public Sub HelpIndexOpensTheHelpFileBesideTheProgram()
        ' Opened puts a recording xdg-open first on PATH. alt+h i opens Help, Index, and the path
        ' it receives must exist.
        Dim helpfile = Opened(Sub() RunProgram("", "alt+h i alt+f x"))
        Assert.Equal("wat.chm", Path.GetFileName(helpfile))
        Assert.True(File.Exists(helpfile), helpfile)
    End Sub

    <Fact>
    Public Sub HelpWebOpensTheSite()
        ' The Web menu item hands a fixed address to xdg-open.
        Assert.Equal("http://www.softwarehouse.example", Opened(Sub() Call New frmwat().WebMenuItem.PerformClick()))
    End Sub

    <Fact>
    Public Sub AboutBoxOpensItsLinksAndClosesOnThePicture()
        Dim about As New frmabout
        ' Each link in the about box goes to xdg-open, and clicking the picture disposes the box.
        Assert.Equal("mailto:info@vendor.example?subject=Without A Trace 4", Opened(Sub() ClickLink(about.LblEmailLink)))
        Assert.Equal("http://www.vendor.example", Opened(Sub() ClickLink(about.LblWebLink)))
        Press(about.PicAbout)
        Assert.True(about.IsDisposed)
    End Sub

    <Fact>
    Public Sub RecycleButtonEmptiesTheTrash()
        ' The Trash is built under XDG_DATA_HOME with files and info folders holding one entry
        ' each; the button must empty both and report success once.
        Dim data = NewFolder()
        Dim trashed = Path.Combine(data, "Trash", "files", "folder")
        Directory.CreateDirectory(Path.Combine(data, "Trash", "info"))
        Directory.CreateDirectory(trashed)
        NewFile(trashed, "inside.txt", 10)
        NewFile(Path.Combine(data, "Trash", "info"), "folder.trashinfo", 10)
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", data)
        Assert.Equal({"Success: Emptied Recycle Bin"}, Answering(DialogResult.OK, Sub() Press(New frmwat().RecycleButton)))
        Assert.Empty(Directory.GetFileSystemEntries(Path.Combine(data, "Trash", "files")))
        Assert.Empty(Directory.GetFileSystemEntries(Path.Combine(data, "Trash", "info")))
    End Sub

    <Fact>
    Public Sub UpdateOffersANewerVersionOnlyAndSaysWhenTheFileCantBeHad()
        Dim site = NewFolder(), port = FreePort()
        Directory.CreateDirectory(Path.Combine(site, "software"))
        Dim versionFile = Path.Combine(site, "software", "watver.txt")
        ' http_proxy points at the local port, so the program's update request reaches
        ' updateserver.py serving the site folder.
        Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:" & port)
        Dim server = Process.Start(New ProcessStartInfo("python3", "updateserver.py " & site & " " & port) With {.UseShellExecute = False})
        Dim window As New frmwat, seen As List(Of String) = Nothing
        Try
            ' The loop polls for up to 100 tries of 100 ms until the server accepts a connection.
            For waited = 1 To 100
                Try
                    Call New Net.Sockets.TcpClient("127.0.0.1", port).Close()
                    Exit For
                Catch ex As Net.Sockets.SocketException
                    Threading.Thread.Sleep(100)
                End Try
            Next
            ' A version of 4.1.0 is offered as an update; answering Yes hands the file's web
            ' address to xdg-open.
            File.WriteAllText(versionFile, "ver = 4.1.0" & vbLf & "web = http://www.softwarehouse.example/new" & vbLf)
            Dim handed = Opened(Sub() seen = Answering(DialogResult.Yes, Sub() window.UpdateMenuItem.PerformClick()))
            Assert.Equal({"Update: Update Available. Go to website?"}, seen)
            Assert.Equal("http://www.softwarehouse.example/new", handed)
            ' A version of 4.0.0 is not offered, and an empty file counts as one that could not be
            ' retrieved.
            File.WriteAllText(versionFile, "ver = 4.0.0" & vbLf & "web = http://www.softwarehouse.example/new" & vbLf)
            Assert.Equal({"Update: No Update Available"}, Answering(DialogResult.OK, Sub() window.UpdateMenuItem.PerformClick()))
            File.WriteAllText(versionFile, "")
            Assert.Equal({"Error: Could Not Retrieve Update File"}, Answering(DialogResult.OK, Sub() window.UpdateMenuItem.PerformClick()))
        Finally
            server.Kill()
            server.WaitForExit()
        End Try
        ' With the server gone, nothing answers on the proxy port, which gives the same error, and
        ' the status bar still returns to Ready.
        Assert.Equal({"Error: Could Not Retrieve Update File"}, Answering(DialogResult.OK, Sub() window.UpdateMenuItem.PerformClick()))
        Assert.Equal("Ready", window.StatusBar.Text)
    End Sub
End Class
