Partial Class frmabout
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents LblEmailLink As System.Windows.Forms.LinkLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents PicAbout As System.Windows.Forms.PictureBox
    Friend WithEvents LblWebLink As System.Windows.Forms.LinkLabel
    Friend WithEvents LblVersion As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.PicAbout = New System.Windows.Forms.PictureBox
        Me.LblVersion = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.LblEmailLink = New System.Windows.Forms.LinkLabel
        Me.LblWebLink = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'PicAbout
        '
        Me.PicAbout.BackColor = System.Drawing.Color.White
        Me.PicAbout.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicAbout.Location = New System.Drawing.Point(8, 8)
        Me.PicAbout.Name = "PicAbout"
        Me.PicAbout.Size = New System.Drawing.Size(64, 64)
        Me.PicAbout.TabIndex = 0
        Me.PicAbout.TabStop = False
        '
        'LblVersion
        '
        Me.LblVersion.Location = New System.Drawing.Point(80, 8)
        Me.LblVersion.Name = "LblVersion"
        Me.LblVersion.Size = New System.Drawing.Size(168, 16)
        Me.LblVersion.TabIndex = 1
        Me.LblVersion.Text = "Without A Trace " & Application.ProductVersion
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(80, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(168, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Secure file deletion"
        '
        'LblEmailLink
        '
        Me.LblEmailLink.Location = New System.Drawing.Point(80, 48)
        Me.LblEmailLink.Name = "LblEmailLink"
        Me.LblEmailLink.Size = New System.Drawing.Size(168, 16)
        Me.LblEmailLink.TabIndex = 3
        Me.LblEmailLink.TabStop = True
        Me.LblEmailLink.Text = "info@vendor.example"
        '
        'LblWebLink
        '
        Me.LblWebLink.Location = New System.Drawing.Point(80, 68)
        Me.LblWebLink.Name = "LblWebLink"
        Me.LblWebLink.Size = New System.Drawing.Size(168, 16)
        Me.LblWebLink.TabIndex = 4
        Me.LblWebLink.TabStop = True
        Me.LblWebLink.Text = "www.vendor.example"
        '
        'frmabout
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(256, 96)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.PicAbout, Me.LblVersion, Me.Label2, Me.LblEmailLink, Me.LblWebLink})
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmabout"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About Without A Trace"
        Me.ResumeLayout(False)

    End Sub

End Class
