Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents lnkWebsite As System.Windows.Forms.LinkLabel
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents labVersion As System.Windows.Forms.Label
    Friend WithEvents sepBottom As VellaZa.Controls.Seperator
    Friend WithEvents labDisclaimer As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmAbout))
        Me.sepBottom = New VellaZa.Controls.Seperator
        Me.cmdClose = New System.Windows.Forms.Button
        Me.lnkWebsite = New System.Windows.Forms.LinkLabel
        Me.picLogo = New System.Windows.Forms.PictureBox
        Me.labVersion = New System.Windows.Forms.Label
        Me.labDisclaimer = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'sepBottom
        '
        Me.sepBottom.Alignment = VellaZa.Controls.Seperator.ENum_Alignment.Horizontal
        Me.sepBottom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.sepBottom.BackColor = System.Drawing.SystemColors.Control
        Me.sepBottom.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sepBottom.Location = New System.Drawing.Point(-7, 127)
        Me.sepBottom.Name = "sepBottom"
        Me.sepBottom.Size = New System.Drawing.Size(632, 14)
        Me.sepBottom.TabIndex = 0
        Me.sepBottom.TextString = Nothing
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdClose.Location = New System.Drawing.Point(396, 144)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(81, 25)
        Me.cmdClose.TabIndex = 0
        Me.cmdClose.Text = "Close"
        '
        'lnkWebsite
        '
        Me.lnkWebsite.AutoSize = True
        Me.lnkWebsite.Location = New System.Drawing.Point(70, 38)
        Me.lnkWebsite.Name = "lnkWebsite"
        Me.lnkWebsite.Size = New System.Drawing.Size(137, 17)
        Me.lnkWebsite.TabIndex = 2
        Me.lnkWebsite.TabStop = True
        Me.lnkWebsite.Text = "www.notify-software.example"
        '
        'picLogo
        '
        Me.picLogo.Image = CType(resources.GetObject("picLogo.Image"), System.Drawing.Image)
        Me.picLogo.Location = New System.Drawing.Point(11, 13)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(48, 48)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picLogo.TabIndex = 3
        Me.picLogo.TabStop = False
        '
        'labVersion
        '
        Me.labVersion.AutoSize = True
        Me.labVersion.BackColor = System.Drawing.SystemColors.Control
        Me.labVersion.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.labVersion.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labVersion.Location = New System.Drawing.Point(70, 20)
        Me.labVersion.Name = "labVersion"
        Me.labVersion.Size = New System.Drawing.Size(101, 19)
        Me.labVersion.TabIndex = 4
        Me.labVersion.Text = "DesktopNotify"
        '
        'labDisclaimer
        '
        Me.labDisclaimer.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.labDisclaimer.Location = New System.Drawing.Point(70, 71)
        Me.labDisclaimer.Name = "labDisclaimer"
        Me.labDisclaimer.Size = New System.Drawing.Size(397, 46)
        Me.labDisclaimer.TabIndex = 5
        Me.labDisclaimer.Text = "The software provided is provided ""as is"" without any express or implied warrant" & _
            "y of any kind. Under no circumstances will Alex Morgan be held liable for any dir" & _
            "ect, indirect, incidental, special, exemplary or consequential damages."
        '
        'frmAbout
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(484, 176)
        Me.Controls.Add(Me.labDisclaimer)
        Me.Controls.Add(Me.labVersion)
        Me.Controls.Add(Me.picLogo)
        Me.Controls.Add(Me.lnkWebsite)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.sepBottom)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAbout"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About"
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
