' Fetches a short version file over HTTP into a temporary file beside the executable, then reads
' it to decide whether a newer build exists. CheckForUpdate drives the flow: it calls
' DownloadVersionFile, reads the first two lines from the shared temp path, compares versions and
' deletes the file. If the user agrees, it hands the listed web address to OpenTarget. Download
' errors only show a message, and reading then depends on the file-existence check.
Imports System.IO
Friend Class UpdateChecker
    ' Downloads a text file directly from the server, saving it to the application directory.
    Public Shared Sub DownloadVersionFile(ByVal strUrl As String)
        Try
            Dim req As System.Net.HttpWebRequest = DirectCast(System.Net.HttpWebRequest.Create(strUrl), System.Net.HttpWebRequest)
            Dim WebResponse As System.Net.HttpWebResponse = DirectCast(req.GetResponse(), System.Net.HttpWebResponse)

            Dim fs As FileStream

            Dim Strm As Stream = WebResponse.GetResponseStream()
            'create variables
            Dim Buffer(100000) As Byte
            ' The array bound 100000 gives 100001 bytes. intRead counts the space still free, so
            ' no more than that much of the response is kept.
            Dim intRead As Integer = Buffer.Length
            Dim TD As Integer = 0
            'loop read
            While intRead > 0
                ' Each read fills the buffer from offset TD onward. For example, 4000 bytes read
                ' first leave TD = 4000 and intRead = 97001. A zero-byte read means the response
                ' has ended.
                Dim Size As Integer = Strm.Read(Buffer, TD, intRead)
                If Size = 0 Then
                    Exit While
                End If
                TD = TD + Size
                intRead = intRead - Size
            End While

            Dim strFilePath As String = Application.StartupPath + "\ver.tmp"
            fs = New FileStream(strFilePath, FileMode.OpenOrCreate, FileAccess.Write)
            fs.Write(Buffer, 0, TD)

            Strm.Close()
            fs.Close()

        Catch ex As Exception
            MsgBox("Could Not Retrieve Update File", MsgBoxStyle.Exclamation, "Error")
        End Try
    End Sub
    'Checks for a newer version of the software then redirects the user to a website.
    Public Shared Sub CheckForUpdate(ByVal GoVer As String, ByVal strUrl As String)
        Dim strFilePath As String = Application.StartupPath + "\ver.tmp"
        UpdateChecker.DownloadVersionFile(strUrl)

        If File.Exists(strFilePath) = True Then
            'Read File
            Dim objReader As New StreamReader(strFilePath)
            Dim ServVer As String = objReader.ReadLine
            Dim ServWeb As String = objReader.ReadLine
            objReader.Close()
            Dim srch() As String
            ' Lines take the form "name = value". For example, "Version = 4.1" splits into
            ' {"Version", "4.1"}, and index 1 holds the value.
            srch = Split(ServVer, " = ")
            Dim ServVer2 As String = Nothing
            ' An empty file, or a first line without " = ", holds no version.
            If UBound(srch) > 0 Then ServVer2 = srch(1)

            ' The server value is compared with GoVer as strings, character by character; "4.1" >
            ' "4.0" because "1" > "0".
            If ServVer2 Is Nothing Then
                MsgBox("Could Not Retrieve Update File", MsgBoxStyle.Exclamation, "Error")
            ElseIf ServVer2 > GoVer Then
                Dim Response As DialogResult
                Response = MessageBox.Show("Update Available. Go to website?", "Update", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                If Response = DialogResult.Yes Then

                    srch = Split(ServWeb, " = ")
                    ' Only http or https links from the file are opened.
                    If UBound(srch) > 0 AndAlso (srch(1).StartsWith("http://", StringComparison.OrdinalIgnoreCase) OrElse srch(1).StartsWith("https://", StringComparison.OrdinalIgnoreCase)) Then
                        OpenTarget(srch(1))
                    End If
                End If
            Else
                MsgBox("No Update Available", MsgBoxStyle.Information, "Update")
            End If
            ' The file is deleted after each successful read, so the next check starts from a new
            ' download.
            File.Delete(strFilePath)
        End If
    End Sub
End Class
