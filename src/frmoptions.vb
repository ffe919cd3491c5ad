''' <summary>
''' An options dialog that ties three check boxes to AppSettings flags. Load copies the stored flags
''' into the boxes, and each box's CheckedChanged handler writes its state back at once.
''' </summary>
Public Class frmoptions
    Inherits System.Windows.Forms.Form
    Private Sub CmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdOk.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each box writes straight to AppSettings as it changes, so there is no cancel step; OK only
    ''' closes the form.
    ''' </summary>
    Private Sub ChkBtns_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkBtns.CheckedChanged
        If ChkBtns.Checked = True Then
            AppSettings.ScreenSize = True
        Else
            AppSettings.ScreenSize = False
        End If
    End Sub

    Private Sub ChkLog_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkLog.CheckedChanged
        If ChkLog.Checked = True Then
            AppSettings.LogScreen = True
        Else
            AppSettings.LogScreen = False
        End If
    End Sub

    Private Sub ChkConfirm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkConfirm.CheckedChanged
        If ChkConfirm.Checked = True Then
            AppSettings.ConfirmDelete = True
        Else
            AppSettings.ConfirmDelete = False
        End If
    End Sub
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub frmoptions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only true flags are copied; a false flag leaves its box as InitializeComponent set it.
        ' Checking a box here raises CheckedChanged when the state changes, which writes the same
        ' true value back to AppSettings.
        If AppSettings.ScreenSize = True Then ChkBtns.Checked = True
        If AppSettings.LogScreen = True Then ChkLog.Checked = True
        If AppSettings.ConfirmDelete = True Then ChkConfirm.Checked = True
    End Sub

End Class
