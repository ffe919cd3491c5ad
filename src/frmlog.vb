Public Class frmlog
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        AddHandler ListBox1.Click, AddressOf ListBox1_Click
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Closing only hides the form, so the same instance and its logged entries survive until it is
    ''' shown again.
    ''' </summary>
    Private Sub frmlog_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        'Cancel the closing of the form and hide it
        e.Cancel = True
        Me.Visible = False
    End Sub

    'Clicking the list hides the log, as closing it does
    Private Sub ListBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Visible = False
    End Sub

    Private Sub frmlog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
