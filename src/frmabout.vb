' An about box: clicking its picture closes it, and its two link labels pass a mail link and a web
' address to OpenTarget.
Option Strict Off
Option Explicit On

Public Class frmabout
    Inherits System.Windows.Forms.Form
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
    Private Sub PicAbout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicAbout.Click
        ' Dispose destroys the form rather than hiding it, so showing the box again needs a new
        ' instance.
        Me.Dispose()
    End Sub
    Private Sub LblEmailLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LblEmailLink.LinkClicked
        OpenTarget("mailto:info@vendor.example?subject=Without A Trace 4")
    End Sub
    Private Sub LblWebLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LblWebLink.LinkClicked
        OpenTarget("http://www.vendor.example")
    End Sub
    ''' <summary>
    ''' This handler has no Handles clause. It runs only if wired elsewhere, and it calls
    ''' Process.Start directly instead of OpenTarget.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.EventArgs)
        System.Diagnostics.Process.Start("http://www.freedb.org")
    End Sub
End Class
