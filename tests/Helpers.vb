Imports System.Linq

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: a registry and folders of their own, clicks on controls of a window that is
''' never shown (showing frmwat here would hand the test host's own arguments to cmdline), answers to
''' the program's dialogs, and runs of wat4.exe as a user starts it.
''' </summary>
Friend Module Helpers
    Sub New()
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", NewFolder())
    End Sub

    Function NewFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "wat4-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    Function NewFile(ByVal folder As String, ByVal name As String, ByVal size As Integer) As String
        Dim file As String = Path.Combine(folder, name)
        IO.File.WriteAllBytes(file, New Byte(size - 1) {})
        Return file
    End Function

    'Takes the settings key away, as before a first run
    Sub NoSettings()
        Registry.LocalMachine.DeleteSubKeyTree("Software\wat", False)
    End Sub

    'Puts the settings in the registry as a user's earlier run would have left them
    Sub Settings(ByVal showButtons As Boolean, ByVal showLog As Boolean, ByVal confirm As Boolean)
        CreateSettingsKey()
        ScreenSize = showButtons
        LogScreen = showLog
        ConfirmDelete = confirm
        SaveSettings()
    End Sub

    Private Class Clicker
        Inherits Control
        Sub Press(ByVal target As Control)
            InvokeOnClick(target, EventArgs.Empty)
        End Sub
    End Class

    Sub Press(ByVal target As Control)
        Call New Clicker().Press(target)
    End Sub

    ''' <summary>
    ''' Runs action while a timer hands each modal dialog that opens to answer once; returns the
    ''' caption and text of each.
    ''' </summary>
    Function Answering(ByVal answer As Action(Of Form), ByVal action As Action) As List(Of String)
        Dim seen As New List(Of String)
        Dim answered As New HashSet(Of Form)
        Dim textField = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Dim ticker As New Timer With {.Interval = 100}
        AddHandler ticker.Tick, Sub()
                                    For Each dialog As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                        If dialog.Modal AndAlso answered.Add(dialog) Then
                                            Dim text = dialog.GetType().GetField("msgbox_text", textField)
                                            seen.Add(dialog.Text & ": " & If(text Is Nothing, "", text.GetValue(dialog)))
                                            answer(dialog)
                                        End If
                                    Next
                                End Sub
        ticker.Start()
        Try
            action()
        Finally
            ticker.Dispose()
        End Try
        Return seen
    End Function

    Function Answering(ByVal result As DialogResult, ByVal action As Action) As List(Of String)
        Return Answering(Sub(dialog) dialog.DialogResult = result, action)
    End Function

    'Answers an open-file dialog as a user who types the names and clicks Open
    Function Picking(ByVal ParamArray files() As String) As Action(Of Form)
        Return Sub(dialog)
                   dialog.Controls.OfType(Of ComboBox).First(Function(box) box.DropDownStyle = ComboBoxStyle.DropDown).Text = String.Join(" ", files.Select(Function(file) """" & file & """"))
                   Press(dialog.Controls.OfType(Of Button).First(Function(button) button.Text = "Open"))
               End Sub
    End Function

    'Answers the folder picker as a user who opens each folder down to this one and clicks OK
    Function PickingFolder(ByVal folder As String) As Action(Of Form)
        Return Sub(dialog)
                   Dim tree = dialog.Controls.OfType(Of TreeView).First()
                   Dim node = tree.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(drive) CStr(drive.Tag) = "/")
                   For Each name In folder.Split({"/"c}, StringSplitOptions.RemoveEmptyEntries)
                       node.Expand()
                       node = node.Nodes.Cast(Of TreeNode).First(Function(child) child.Text = name)
                   Next
                   tree.SelectedNode = node
                   Press(dialog.Controls.OfType(Of Button).First(Function(button) button.Text = "OK"))
               End Sub
    End Function

    'Clicks a link label's link, as the mouse does
    Sub ClickLink(ByVal label As LinkLabel)
        GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(label, {New LinkLabelLinkClickedEventArgs(label.Links(0))})
    End Sub

    ''' <summary>
    ''' Runs action with a recording xdg-open first on PATH; returns what it was handed.
    ''' </summary>
    Function Opened(ByVal action As Action) As String
        Dim folder = NewFolder(), record = Path.Combine(NewFolder(), "record")
        IO.File.WriteAllText(Path.Combine(folder, "xdg-open"), "#!/bin/sh" & vbLf & "printf '%s' ""$*"" > " & record & ".tmp && mv " & record & ".tmp " & record & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(folder, "xdg-open")).WaitForExit()
        Dim searched = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", folder & ":" & searched)
        Try
            action()
        Finally
            Environment.SetEnvironmentVariable("PATH", searched)
        End Try
        For waited = 1 To 100
            If IO.File.Exists(record) Then Return IO.File.ReadAllText(record)
            Threading.Thread.Sleep(100)
        Next
        Return Nothing
    End Function

    'A port on this machine that nothing listens on
    Function FreePort() As Integer
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        FreePort = DirectCast(listener.LocalEndpoint, Net.IPEndPoint).Port
        listener.Stop()
    End Function

    ''' <summary>
    ''' Starts wat4.exe under mono with these arguments; where keys are given, types them into its
    ''' window (xdotool: a click on its margin, then the keys) each second until it exits. Without
    ''' rights, it runs as a user without administrator rights: with no root powers (setpriv) and a
    ''' registry folder it may not write. Returns the exit code.
    ''' </summary>
    Function RunProgram(ByVal arguments As String, Optional ByVal keys As String = Nothing, Optional ByVal withoutRights As Boolean = False) As Integer
        Dim start As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "wat4.exe") & """ " & arguments) With {.UseShellExecute = False}
        If withoutRights Then
            start.EnvironmentVariables("MONO_REGISTRY_PATH") = NewFolder()
            Process.Start("chmod", "555 " & start.EnvironmentVariables("MONO_REGISTRY_PATH")).WaitForExit()
            start.Arguments = "--bounding-set=-all mono " & start.Arguments
            start.FileName = "setpriv"
        End If
        Dim program = Process.Start(start)
        For waited = 1 To 60
            If program.WaitForExit(1000) Then Return program.ExitCode
            If keys IsNot Nothing Then
                Dim typist = Process.Start(New ProcessStartInfo("xdotool", "search --onlyvisible --name ""^Without A Trace$"" mousemove --window %1 4 60 click 1 sleep 0.3 key --delay 300 " & keys) With {.UseShellExecute = False})
                If Not typist.WaitForExit(10000) Then typist.Kill()
            End If
        Next
        program.Kill()
        Throw New TimeoutException("wat4.exe " & arguments & " did not exit")
    End Function
End Module
