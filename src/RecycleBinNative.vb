Module RecycleBinNative

    ''' <summary>
    ''' Flag bits for SHEmptyRecycleBinA; combine them with Or.
    ''' </summary>
    Public Const NoConfirmation As Integer = 1

    Public Const NoProgress As Integer = 2

    Public Const NoSound As Integer = 4

    Declare Function SHUpdateRecycleBinIcon Lib "shell32.dll" () As Integer

    Declare Function EmptyRecycleBinA Lib "shell32.dll" Alias "SHEmptyRecycleBinA" _
            (ByVal Wnd As Integer, ByVal fileName As String, ByVal Flags As Integer) As Integer

End Module
