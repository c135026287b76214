Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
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
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents seperatorBottom As VellaZa.Controls.Seperator
    Friend WithEvents labDisclaimer As System.Windows.Forms.Label
    Friend WithEvents labVersion As System.Windows.Forms.Label
    Friend WithEvents lnkWebsite As System.Windows.Forms.LinkLabel
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmAbout))
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.seperatorBottom = New VellaZa.Controls.Seperator()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.labDisclaimer = New System.Windows.Forms.Label()
        Me.labVersion = New System.Windows.Forms.Label()
        Me.lnkWebsite = New System.Windows.Forms.LinkLabel()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdClose.Location = New System.Drawing.Point(417, 116)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(84, 25)
        Me.cmdClose.TabIndex = 0
        Me.cmdClose.Text = "Close"
        Me.ToolTip.SetToolTip(Me.cmdClose, "Close window")
        '
        'seperatorBottom
        '
        Me.seperatorBottom.Alignment = VellaZa.Controls.Seperator.ENum_Alignment.Left
        Me.seperatorBottom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.seperatorBottom.BackColor = System.Drawing.SystemColors.Control
        Me.seperatorBottom.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.seperatorBottom.Location = New System.Drawing.Point(-11, 99)
        Me.seperatorBottom.Name = "seperatorBottom"
        Me.seperatorBottom.Size = New System.Drawing.Size(538, 14)
        Me.seperatorBottom.TabIndex = 1
        Me.seperatorBottom.TextString = Nothing
        '
        'picLogo
        '
        Me.picLogo.Image = CType(resources.GetObject("picLogo.Image"), System.Drawing.Image)
        Me.picLogo.Location = New System.Drawing.Point(8, -2)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(76, 76)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picLogo.TabIndex = 2
        Me.picLogo.TabStop = False
        '
        'labDisclaimer
        '
        Me.labDisclaimer.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.labDisclaimer.Location = New System.Drawing.Point(98, 52)
        Me.labDisclaimer.Name = "labDisclaimer"
        Me.labDisclaimer.Size = New System.Drawing.Size(397, 46)
        Me.labDisclaimer.TabIndex = 8
        Me.labDisclaimer.Text = "The software provided is provided ""as is"" without any express or implied warranty " & _
            "of any kind. Under no circumstances will Sam Example be held liable for any direct" & _
            ", indirect, incidental, special, exemplary or consequential damages."
        '
        'labVersion
        '
        Me.labVersion.AutoSize = True
        Me.labVersion.BackColor = System.Drawing.SystemColors.Control
        Me.labVersion.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.labVersion.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labVersion.Location = New System.Drawing.Point(96, 10)
        Me.labVersion.Name = "labVersion"
        Me.labVersion.Size = New System.Drawing.Size(119, 19)
        Me.labVersion.TabIndex = 7
        Me.labVersion.Text = "RENVIZA MultiTrainer"
        '
        'lnkWebsite
        '
        Me.lnkWebsite.AutoSize = True
        Me.lnkWebsite.Location = New System.Drawing.Point(96, 27)
        Me.lnkWebsite.Name = "lnkWebsite"
        Me.lnkWebsite.Size = New System.Drawing.Size(137, 17)
        Me.lnkWebsite.TabIndex = 6
        Me.lnkWebsite.TabStop = True
        Me.lnkWebsite.Text = "www.trainer-home.example"
        '
        'frmAbout
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(508, 148)
        Me.Controls.Add(Me.labDisclaimer)
        Me.Controls.Add(Me.labVersion)
        Me.Controls.Add(Me.lnkWebsite)
        Me.Controls.Add(Me.picLogo)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.seperatorBottom)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAbout"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About"
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
