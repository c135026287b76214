Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents labStatus As System.Windows.Forms.Label
    Friend WithEvents cmdAbout As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.labStatus = New System.Windows.Forms.Label
        Me.cmdAbout = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'labStatus
        '
        Me.labStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.labStatus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.labStatus.Name = "labStatus"
        Me.labStatus.Size = New System.Drawing.Size(320, 20)
        Me.labStatus.TabIndex = 1
        '
        'cmdAbout
        '
        Me.cmdAbout.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdAbout.Location = New System.Drawing.Point(12, 12)
        Me.cmdAbout.Name = "cmdAbout"
        Me.cmdAbout.Size = New System.Drawing.Size(86, 25)
        Me.cmdAbout.TabIndex = 0
        Me.cmdAbout.Text = "About"
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(320, 80)
        Me.Controls.Add(Me.cmdAbout)
        Me.Controls.Add(Me.labStatus)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmMain"
        Me.Text = "MultiTrainer"
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
