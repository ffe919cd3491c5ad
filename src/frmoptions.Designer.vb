Partial Class frmoptions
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
    Friend WithEvents ChkLog As System.Windows.Forms.CheckBox
    Friend WithEvents ChkConfirm As System.Windows.Forms.CheckBox
    Friend WithEvents CmdOk As System.Windows.Forms.Button
    Friend WithEvents GrpOptions As System.Windows.Forms.GroupBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents ChkBtns As System.Windows.Forms.CheckBox

    Private MainMenu1 As System.Windows.Forms.Menu

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.CmdOk = New System.Windows.Forms.Button
        Me.GrpOptions = New System.Windows.Forms.GroupBox
        Me.ChkConfirm = New System.Windows.Forms.CheckBox
        Me.ChkLog = New System.Windows.Forms.CheckBox
        Me.ChkBtns = New System.Windows.Forms.CheckBox
        Me.GrpOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'CmdOk
        '
        Me.CmdOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdOk.Location = New System.Drawing.Point(216, 16)
        Me.CmdOk.Name = "cmdok"
        Me.CmdOk.Size = New System.Drawing.Size(64, 24)
        Me.CmdOk.TabIndex = 0
        Me.CmdOk.Text = "OK"
        '
        'GrpOptions
        '
        Me.GrpOptions.Controls.AddRange(New System.Windows.Forms.Control() {Me.ChkConfirm, Me.ChkLog, Me.ChkBtns})
        Me.GrpOptions.Location = New System.Drawing.Point(8, 8)
        Me.GrpOptions.Name = "grpoptions"
        Me.GrpOptions.Size = New System.Drawing.Size(192, 112)
        Me.GrpOptions.TabIndex = 1
        Me.GrpOptions.TabStop = False
        Me.GrpOptions.Text = "Options"
        '
        'ChkConfirm
        '
        Me.ChkConfirm.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChkConfirm.Location = New System.Drawing.Point(16, 80)
        Me.ChkConfirm.Name = "chkconfirm"
        Me.ChkConfirm.Size = New System.Drawing.Size(152, 16)
        Me.ChkConfirm.TabIndex = 4
        Me.ChkConfirm.Text = "Confirm file deletion"
        '
        'ChkLog
        '
        Me.ChkLog.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChkLog.Location = New System.Drawing.Point(16, 56)
        Me.ChkLog.Name = "chklog"
        Me.ChkLog.Size = New System.Drawing.Size(96, 16)
        Me.ChkLog.TabIndex = 3
        Me.ChkLog.Text = "Show log"
        '
        'ChkBtns
        '
        Me.ChkBtns.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChkBtns.Location = New System.Drawing.Point(16, 32)
        Me.ChkBtns.Name = "chkbtns"
        Me.ChkBtns.Size = New System.Drawing.Size(96, 16)
        Me.ChkBtns.TabIndex = 2
        Me.ChkBtns.Text = "Show buttons"
        '
        'frmoptions
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(290, 136)
        Me.ControlBox = False
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.GrpOptions, Me.CmdOk})
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmoptions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Options"
        Me.GrpOptions.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
