Imports System.IO
Imports Microsoft.Win32

Module AppSettings
    Public LogScreen As Boolean
    Public ScreenSize As Boolean
    Public ConfirmDelete As Boolean

    ''' <summary>
    ''' Times are held in shared fields, so only one file can be tracked at a time and SaveFileTimes
    ''' must run before RestoreFileTimes for that file.
    ''' </summary>
    Private sdate As Object
    Private adate As Object
    Private wdate As Object

    Public _passCount As Integer
    Public LogForm As frmlog

    Public nLoop As Integer

    Public _dirPaths() As String

    'Save the current time information of the file
    Public Sub SaveFileTimes(ByVal strfilename As String)
        adate = IO.File.GetLastAccessTime(strfilename)
        sdate = IO.File.GetCreationTime(strfilename)
        wdate = IO.File.GetLastWriteTime(strfilename)
    End Sub

    Public Sub RestoreFileTimes(ByVal filename As String)
        'Restore our time information back to its original value.
        IO.File.SetCreationTime(filename, sdate)
        IO.File.SetLastAccessTime(filename, adate)
        IO.File.SetLastWriteTime(filename, wdate)
    End Sub

    ''' <summary>
    ''' Fills _dirPaths depth first, each parent before its children, starting at the current nLoop;
    ''' the caller must size the array and set nLoop first. An error listing sDir itself propagates,
    ''' while an error deeper down silently ends the scan of that level's remaining folders.
    ''' </summary>
    Public Sub CollectSubdirectories(ByVal sDir As String)
        Dim dra As IO.DirectoryInfo
        Dim di As New IO.DirectoryInfo(sDir)
        Dim diar1 As IO.DirectoryInfo() = di.GetDirectories
        Try
            For Each dra In diar1
                addtoarray(dra.FullName)
                CollectSubdirectories(dra.FullName)
            Next
        Catch xs As Exception
        End Try
    End Sub

    Private Sub addtoarray(ByVal strstring As String)
        _dirPaths(nLoop) = strstring
        nLoop += 1
    End Sub

    'File wiping functionality, prints W characters to file(overwrites original data)
    Public Function WipeFile(ByVal nameofile As String, ByVal prg As ProgressBar, ByVal sbr As StatusBar)
        Dim block As String
        'Get the next available file handle
        Dim wiper As Integer = FreeFile()
        Dim fsize As Object = FileLen(nameofile)
        Dim i As Integer
        'An empty file holds nothing to overwrite
        If fsize = 0 Then Return "Ready"
        ' Blocks are the file size capped at 256 characters; for example, 1000 bytes gives
        ' 256-character blocks and Ceiling(1000 / 256) = 4 writes, covering 1024 characters.
        If fsize < 256 Then
            i = CInt(fsize)
        Else
            i = 256
        End If

        Dim v As Object
        For v = 1 To i
            block = block & "W"
        Next
        'Get the number of blocks and round up
        fsize = System.Math.Ceiling(fsize / i)
        sbr.Text = "Deleting file " & nameofile
        'Set the maximum value of the loop to the fsize
        prg.Maximum = fsize
        prg.Value = 1
        'Remove read-only attribute so we can write to the file
        File.SetAttributes(nameofile, FileAttributes.Normal)
        'Open the file to use the file handle to alter its contents
        FileOpen(wiper, nameofile, OpenMode.Output, , )
        Try
            For v = 1 To fsize
                Print(wiper, block)
                prg.Value = v
            Next
        Finally
            'Give back the file handle
            FileClose(wiper)
        End Try
        prg.Value = 0
        WipeFile = "Ready"
    End Function

    'Opens a link or a document; where Process.Start can't (Mono on Linux), xdg-open is handed it
    Public Sub OpenTarget(ByVal target As String)
        Try
            Process.Start(target)
        Catch ex As System.ComponentModel.Win32Exception
            Process.Start(New ProcessStartInfo("xdg-open", """" & target & """") With {.UseShellExecute = False})
        End Try
    End Sub

    Public Sub CreateSettingsKey()
        'Writes initial values in registry on first run; a user without rights to the machine-wide
        'key gets the defaults all the same
        Try
            Dim regkey As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE", True)
            regkey.CreateSubKey("wat").Close()
            regkey.Close()
        Catch xe As Exception
        End Try

        ScreenSize = True
        LogScreen = True
        ConfirmDelete = True

    End Sub

    'Saves the current settings to the registry
    Public Sub SaveSettings()
        Dim WriteReg As RegistryKey

        'Write to the registry; without rights to it the settings hold for this run only
        Try
            WriteReg = Registry.LocalMachine.OpenSubKey("Software\wat", True)
            WriteReg.SetValue("scrnsize", ScreenSize)
            WriteReg.SetValue("logscrn", LogScreen)
            WriteReg.SetValue("confirm", ConfirmDelete)
            WriteReg.Close()
        Catch xe As Exception
        End Try
    End Sub

    'Reads in registry values
    Public Sub LoadSettings()
        ' Any failure, including a missing key, falls back to the defaults; a missing value reads
        ' as Nothing, which CBool turns into False.
        Try
            Dim readreg As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\wat", False)
            ScreenSize = CBool(readreg.GetValue("scrnsize"))
            LogScreen = CBool(readreg.GetValue("logscrn"))
            ConfirmDelete = CBool(readreg.GetValue("confirm"))
            readreg.Close()
        Catch xe As Exception
            'create regkey
            CreateSettingsKey()
        End Try
    End Sub
End Module
