' Shows one reused FolderBrowserDialog rooted at My Computer. Callers may set Description, then
' call ShowDialog, then read ReturnPath for the chosen folder.
Imports System.Windows.Forms.Design
''' <summary>
''' Wraps the folder browser dialog as a plain folder picker that starts at My Computer.
''' </summary>
Public Class dirbrowser
    Inherits FolderNameEditor

    Private strDescription As String = "Choose a Directory..."
    Private strReturnPath As String = ""
    ''' <summary>
    ''' The single instance is kept for the object's life, and ShowDialog reapplies the description
    ''' and root on every call.
    ''' </summary>
    Private objBrowser As FolderBrowserDialog = New FolderBrowserDialog

    Public WriteOnly Property Description() As Object
        Set(ByVal Value As Object)
            strDescription = CStr(Value)
        End Set
    End Property

    Public ReadOnly Property ReturnPath() As String
        Get
            Return strReturnPath
        End Get
    End Property

    Public Function ShowDialog() As DialogResult
        objBrowser.Description = strDescription
        objBrowser.RootFolder = Environment.SpecialFolder.MyComputer
        Dim result As DialogResult = objBrowser.ShowDialog()
        ' Any result other than OK clears ReturnPath, so an earlier choice does not survive a
        ' cancelled dialog.
        If result = DialogResult.OK Then
            strReturnPath = objBrowser.SelectedPath
        Else
            strReturnPath = ""
        End If
        Return result
    End Function
End Class
