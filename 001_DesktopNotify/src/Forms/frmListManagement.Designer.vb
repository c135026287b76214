Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListManagement
    Inherits VellaZa.Forms.WizardDialog

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents tabMain As XPTabControl.TabControlXP
    Friend WithEvents pagFriends As XPTabControl.TabPageXP
    Friend WithEvents imlImages As System.Windows.Forms.ImageList
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents labInfoFriends As System.Windows.Forms.Label
    Friend WithEvents txtFriends As System.Windows.Forms.TextBox
    Friend WithEvents pagBlacklist As XPTabControl.TabPageXP
    Friend WithEvents labInfoBlacklist As System.Windows.Forms.Label
    Friend WithEvents txtBlacklist As System.Windows.Forms.TextBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmListManagement))
        Me.tabMain = New XPTabControl.TabControlXP
        Me.pagFriends = New XPTabControl.TabPageXP
        Me.labInfoFriends = New System.Windows.Forms.Label
        Me.txtFriends = New System.Windows.Forms.TextBox
        Me.pagBlacklist = New XPTabControl.TabPageXP
        Me.labInfoBlacklist = New System.Windows.Forms.Label
        Me.txtBlacklist = New System.Windows.Forms.TextBox
        Me.imlImages = New System.Windows.Forms.ImageList(Me.components)
        Me.cmdClose = New System.Windows.Forms.Button
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.tabMain.SuspendLayout()
        Me.pagFriends.SuspendLayout()
        Me.pagBlacklist.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.pagFriends)
        Me.tabMain.Controls.Add(Me.pagBlacklist)
        Me.tabMain.ImageList = Me.imlImages
        Me.tabMain.Location = New System.Drawing.Point(10, 87)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(529, 224)
        Me.tabMain.TabIndex = 13
        '
        'pagFriends
        '
        Me.pagFriends.Controls.Add(Me.labInfoFriends)
        Me.pagFriends.Controls.Add(Me.txtFriends)
        Me.pagFriends.ImageIndex = 0
        Me.pagFriends.Location = New System.Drawing.Point(4, 23)
        Me.pagFriends.Name = "pagFriends"
        Me.pagFriends.Size = New System.Drawing.Size(521, 197)
        Me.pagFriends.TabIndex = 0
        Me.pagFriends.Text = "Friends"
        Me.pagFriends.UseXPStyles = True
        '
        'labInfoFriends
        '
        Me.labInfoFriends.AutoSize = True
        Me.labInfoFriends.BackColor = System.Drawing.Color.Transparent
        Me.labInfoFriends.ForeColor = System.Drawing.Color.Green
        Me.labInfoFriends.Location = New System.Drawing.Point(2, 179)
        Me.labInfoFriends.Name = "labInfoFriends"
        Me.labInfoFriends.Size = New System.Drawing.Size(464, 17)
        Me.labInfoFriends.TabIndex = 1
        Me.labInfoFriends.Text = "Enter the names of your friends above, with each name being on its own line. No w" & _
            "ildcards."
        '
        'txtFriends
        '
        Me.txtFriends.Location = New System.Drawing.Point(2, 4)
        Me.txtFriends.Multiline = True
        Me.txtFriends.Name = "txtFriends"
        Me.txtFriends.Size = New System.Drawing.Size(515, 170)
        Me.txtFriends.TabIndex = 0
        Me.txtFriends.Text = ""
        '
        'pagBlacklist
        '
        Me.pagBlacklist.Controls.Add(Me.labInfoBlacklist)
        Me.pagBlacklist.Controls.Add(Me.txtBlacklist)
        Me.pagBlacklist.ImageIndex = 1
        Me.pagBlacklist.Location = New System.Drawing.Point(4, 23)
        Me.pagBlacklist.Name = "pagBlacklist"
        Me.pagBlacklist.Size = New System.Drawing.Size(521, 197)
        Me.pagBlacklist.TabIndex = 1
        Me.pagBlacklist.Text = "Blacklisted"
        Me.pagBlacklist.UseXPStyles = True
        '
        'labInfoBlacklist
        '
        Me.labInfoBlacklist.AutoSize = True
        Me.labInfoBlacklist.BackColor = System.Drawing.Color.Transparent
        Me.labInfoBlacklist.ForeColor = System.Drawing.Color.Maroon
        Me.labInfoBlacklist.Location = New System.Drawing.Point(2, 179)
        Me.labInfoBlacklist.Name = "labInfoBlacklist"
        Me.labInfoBlacklist.Size = New System.Drawing.Size(445, 17)
        Me.labInfoBlacklist.TabIndex = 3
        Me.labInfoBlacklist.Text = "Enter the names to blacklist above, with each name being on its own line. No wild" & _
            "cards."
        '
        'txtBlacklist
        '
        Me.txtBlacklist.Location = New System.Drawing.Point(2, 4)
        Me.txtBlacklist.Multiline = True
        Me.txtBlacklist.Name = "txtBlacklist"
        Me.txtBlacklist.Size = New System.Drawing.Size(515, 170)
        Me.txtBlacklist.TabIndex = 2
        Me.txtBlacklist.Text = ""
        '
        'imlImages
        '
        Me.imlImages.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imlImages.ImageSize = New System.Drawing.Size(16, 16)
        Me.imlImages.ImageStream = CType(resources.GetObject("imlImages.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlImages.TransparentColor = System.Drawing.Color.Transparent
        '
        'cmdClose
        '
        Me.cmdClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdClose.Location = New System.Drawing.Point(458, 328)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(83, 25)
        Me.cmdClose.TabIndex = 0
        Me.cmdClose.Text = "Close"
        Me.ToolTip.SetToolTip(Me.cmdClose, "Close the window, keeping any changes made")
        '
        'frmListManagement
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(547, 359)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.tabMain)
        Me.Description = "This List Management section allows you to modify the internal listings that Desk" & _
            "topNotify keeps track of. Any messages received from visitors marked as Friend w" & _
            "ill be highlighted in green, and any marked as Blacklisted will be highlighted i" & _
            "n red."
        Me.Image = CType(resources.GetObject("$this.Image"), System.Drawing.Image)
        Me.Name = "frmListManagement"
        Me.Text = "List Management"
        Me.Title = "List Management"
        Me.TrimBottomImageTop = 320
        Me.Controls.SetChildIndex(Me.tabMain, 0)
        Me.Controls.SetChildIndex(Me.cmdClose, 0)
        Me.tabMain.ResumeLayout(False)
        Me.pagFriends.ResumeLayout(False)
        Me.pagBlacklist.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
