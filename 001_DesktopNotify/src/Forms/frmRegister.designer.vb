Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRegister
    Inherits VellaZa.Forms.WizardDialog

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not (components Is Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents labName As System.Windows.Forms.Label
    Friend WithEvents labSerial As System.Windows.Forms.Label
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdRegister As System.Windows.Forms.Button
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents txtSerial As System.Windows.Forms.TextBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmRegister))
        Me.txtName = New System.Windows.Forms.TextBox
        Me.labName = New System.Windows.Forms.Label
        Me.labSerial = New System.Windows.Forms.Label
        Me.txtSerial = New System.Windows.Forms.TextBox
        Me.cmdClose = New System.Windows.Forms.Button
        Me.cmdRegister = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(55, 95)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(297, 21)
        Me.txtName.TabIndex = 0
        Me.txtName.Text = "Jane Sample"
        Me.txtName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'labName
        '
        Me.labName.AutoSize = True
        Me.labName.Location = New System.Drawing.Point(16, 98)
        Me.labName.Name = "labName"
        Me.labName.Size = New System.Drawing.Size(33, 17)
        Me.labName.TabIndex = 14
        Me.labName.Text = "Name"
        '
        'labSerial
        '
        Me.labSerial.AutoSize = True
        Me.labSerial.Location = New System.Drawing.Point(17, 122)
        Me.labSerial.Name = "labSerial"
        Me.labSerial.Size = New System.Drawing.Size(32, 17)
        Me.labSerial.TabIndex = 16
        Me.labSerial.Text = "Serial"
        '
        'txtSerial
        '
        Me.txtSerial.Location = New System.Drawing.Point(54, 120)
        Me.txtSerial.Name = "txtSerial"
        Me.txtSerial.Size = New System.Drawing.Size(297, 21)
        Me.txtSerial.TabIndex = 1
        Me.txtSerial.Text = ""
        Me.txtSerial.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdClose
        '
        Me.cmdClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdClose.Location = New System.Drawing.Point(281, 168)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(75, 25)
        Me.cmdClose.TabIndex = 3
        Me.cmdClose.Text = "Close"
        '
        'cmdRegister
        '
        Me.cmdRegister.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdRegister.Location = New System.Drawing.Point(202, 168)
        Me.cmdRegister.Name = "cmdRegister"
        Me.cmdRegister.Size = New System.Drawing.Size(75, 25)
        Me.cmdRegister.TabIndex = 2
        Me.cmdRegister.Text = "Register"
        '
        'frmRegister
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(366, 200)
        Me.Controls.Add(Me.cmdRegister)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.labSerial)
        Me.Controls.Add(Me.txtSerial)
        Me.Controls.Add(Me.labName)
        Me.Controls.Add(Me.txtName)
        Me.Description = "To register your copy, please enter the name and serial that you received via em" & _
            "ail when you registered. Please note that both strings are case sensitive."
        Me.Image = CType(resources.GetObject("$this.Image"), System.Drawing.Image)
        Me.Name = "frmRegister"
        Me.Text = "Register"
        Me.Title = "Register Your Copy"
        Me.TrimBottomImageTop = 161
        Me.Controls.SetChildIndex(Me.txtName, 0)
        Me.Controls.SetChildIndex(Me.labName, 0)
        Me.Controls.SetChildIndex(Me.txtSerial, 0)
        Me.Controls.SetChildIndex(Me.labSerial, 0)
        Me.Controls.SetChildIndex(Me.cmdClose, 0)
        Me.Controls.SetChildIndex(Me.cmdRegister, 0)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
