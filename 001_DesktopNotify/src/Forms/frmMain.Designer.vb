Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lvwMessages As System.Windows.Forms.ListView
    Friend WithEvents colMessages_From As System.Windows.Forms.ColumnHeader
    Friend WithEvents colMessages_Date As System.Windows.Forms.ColumnHeader
    Friend WithEvents colMessages_Size As System.Windows.Forms.ColumnHeader
    Friend WithEvents panelBanner As System.Windows.Forms.Panel
    Friend WithEvents Seperator1 As VellaZa.Controls.Seperator
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents labBannerTitle As System.Windows.Forms.Label
    Friend WithEvents labBannerBody As System.Windows.Forms.Label
    Friend WithEvents Seperator2 As VellaZa.Controls.Seperator
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents NotifyIcon As System.Windows.Forms.NotifyIcon
    Friend WithEvents cmdHide As System.Windows.Forms.Button
    Friend WithEvents cmdReplyViaEMail As System.Windows.Forms.Button
    Friend WithEvents cmdDeleteSelected As System.Windows.Forms.Button
    Friend WithEvents cmdDeleteAll As System.Windows.Forms.Button
    Friend WithEvents tvwFolders As System.Windows.Forms.TreeView
    Friend WithEvents imlImages As System.Windows.Forms.ImageList
    Friend WithEvents panelLegend As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdMenu As System.Windows.Forms.Button
    Friend WithEvents labLegendFriend As System.Windows.Forms.Label
    Friend WithEvents tmrSystray As System.Windows.Forms.Timer
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ctxMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents ctxMenu_ListManagement As System.Windows.Forms.MenuItem
    Friend WithEvents colMessages_Message As System.Windows.Forms.ColumnHeader
    Friend WithEvents ctxMenu_About As System.Windows.Forms.MenuItem
    Friend WithEvents ctxMenu_Exit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMenu_Seperator1 As System.Windows.Forms.MenuItem
    Friend WithEvents ctxMessagesContext As System.Windows.Forms.ContextMenu
    Friend WithEvents ctxMessagesContext_MarkAsRead As System.Windows.Forms.MenuItem
    Friend WithEvents ctxContextMessages_MarkAsUnread As System.Windows.Forms.MenuItem
    Friend WithEvents ctxSystray As System.Windows.Forms.ContextMenu
    Friend WithEvents ctxSystray_ShowHide As System.Windows.Forms.MenuItem
    Friend WithEvents ctxSystray_Exit As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents ctxMessagesContext_ViewMessage As System.Windows.Forms.MenuItem
    Friend WithEvents ctxMessagesContext_DeleteMessage As System.Windows.Forms.MenuItem
    Friend WithEvents ctxMessageContext_Seperator1 As System.Windows.Forms.MenuItem
    Friend WithEvents ctxMenu_Register As System.Windows.Forms.MenuItem

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMain))
        Me.lvwMessages = New System.Windows.Forms.ListView
        Me.colMessages_Message = New System.Windows.Forms.ColumnHeader
        Me.colMessages_From = New System.Windows.Forms.ColumnHeader
        Me.colMessages_Date = New System.Windows.Forms.ColumnHeader
        Me.colMessages_Size = New System.Windows.Forms.ColumnHeader
        Me.ctxMessagesContext = New System.Windows.Forms.ContextMenu
        Me.ctxMessagesContext_ViewMessage = New System.Windows.Forms.MenuItem
        Me.ctxMessagesContext_DeleteMessage = New System.Windows.Forms.MenuItem
        Me.ctxMessageContext_Seperator1 = New System.Windows.Forms.MenuItem
        Me.ctxMessagesContext_MarkAsRead = New System.Windows.Forms.MenuItem
        Me.ctxContextMessages_MarkAsUnread = New System.Windows.Forms.MenuItem
        Me.panelBanner = New System.Windows.Forms.Panel
        Me.panelLegend = New System.Windows.Forms.Panel
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.labLegendFriend = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.labBannerBody = New System.Windows.Forms.Label
        Me.labBannerTitle = New System.Windows.Forms.Label
        Me.picLogo = New System.Windows.Forms.PictureBox
        Me.Seperator1 = New VellaZa.Controls.Seperator
        Me.Seperator2 = New VellaZa.Controls.Seperator
        Me.cmdExit = New System.Windows.Forms.Button
        Me.cmdHide = New System.Windows.Forms.Button
        Me.cmdMenu = New System.Windows.Forms.Button
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdReplyViaEMail = New System.Windows.Forms.Button
        Me.cmdDeleteSelected = New System.Windows.Forms.Button
        Me.cmdDeleteAll = New System.Windows.Forms.Button
        Me.NotifyIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ctxSystray = New System.Windows.Forms.ContextMenu
        Me.ctxSystray_ShowHide = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.ctxSystray_Exit = New System.Windows.Forms.MenuItem
        Me.tvwFolders = New System.Windows.Forms.TreeView
        Me.imlImages = New System.Windows.Forms.ImageList(Me.components)
        Me.tmrSystray = New System.Windows.Forms.Timer(Me.components)
        Me.ctxMenu = New System.Windows.Forms.ContextMenu
        Me.ctxMenu_ListManagement = New System.Windows.Forms.MenuItem
        Me.mnuMenu_Seperator1 = New System.Windows.Forms.MenuItem
        Me.ctxMenu_About = New System.Windows.Forms.MenuItem
        Me.ctxMenu_Exit = New System.Windows.Forms.MenuItem
        Me.ctxMenu_Register = New System.Windows.Forms.MenuItem
        Me.panelBanner.SuspendLayout()
        Me.panelLegend.SuspendLayout()
        Me.SuspendLayout()
        '
        'lvwMessages
        '
        Me.lvwMessages.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lvwMessages.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colMessages_Message, Me.colMessages_From, Me.colMessages_Date, Me.colMessages_Size})
        Me.lvwMessages.ContextMenu = Me.ctxMessagesContext
        Me.lvwMessages.FullRowSelect = True
        Me.lvwMessages.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwMessages.Location = New System.Drawing.Point(137, 79)
        Me.lvwMessages.Name = "lvwMessages"
        Me.lvwMessages.Size = New System.Drawing.Size(502, 186)
        Me.lvwMessages.TabIndex = 0
        Me.lvwMessages.View = System.Windows.Forms.View.Details
        '
        'colMessages_Message
        '
        Me.colMessages_Message.Text = "Message"
        Me.colMessages_Message.Width = 200
        '
        'colMessages_From
        '
        Me.colMessages_From.Text = "From"
        Me.colMessages_From.Width = 107
        '
        'colMessages_Date
        '
        Me.colMessages_Date.Text = "Date"
        Me.colMessages_Date.Width = 121
        '
        'colMessages_Size
        '
        Me.colMessages_Size.Text = "Size"
        Me.colMessages_Size.Width = 50
        '
        'ctxMessagesContext
        '
        Me.ctxMessagesContext.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ctxMessagesContext_ViewMessage, Me.ctxMessagesContext_DeleteMessage, Me.ctxMessageContext_Seperator1, Me.ctxMessagesContext_MarkAsRead, Me.ctxContextMessages_MarkAsUnread})
        '
        'ctxMessagesContext_ViewMessage
        '
        Me.ctxMessagesContext_ViewMessage.Enabled = False
        Me.ctxMessagesContext_ViewMessage.Index = 0
        Me.ctxMessagesContext_ViewMessage.Text = "View Message"
        '
        'ctxMessagesContext_DeleteMessage
        '
        Me.ctxMessagesContext_DeleteMessage.Enabled = False
        Me.ctxMessagesContext_DeleteMessage.Index = 1
        Me.ctxMessagesContext_DeleteMessage.Text = "Delete Message"
        '
        'ctxMessageContext_Seperator1
        '
        Me.ctxMessageContext_Seperator1.Index = 2
        Me.ctxMessageContext_Seperator1.Text = "-"
        '
        'ctxMessagesContext_MarkAsRead
        '
        Me.ctxMessagesContext_MarkAsRead.Enabled = False
        Me.ctxMessagesContext_MarkAsRead.Index = 3
        Me.ctxMessagesContext_MarkAsRead.Text = "Mark As Read"
        '
        'ctxContextMessages_MarkAsUnread
        '
        Me.ctxContextMessages_MarkAsUnread.Enabled = False
        Me.ctxContextMessages_MarkAsUnread.Index = 4
        Me.ctxContextMessages_MarkAsUnread.Text = "Mark As Unread"
        '
        'panelBanner
        '
        Me.panelBanner.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelBanner.BackColor = System.Drawing.Color.White
        Me.panelBanner.Controls.Add(Me.panelLegend)
        Me.panelBanner.Controls.Add(Me.labBannerBody)
        Me.panelBanner.Controls.Add(Me.labBannerTitle)
        Me.panelBanner.Controls.Add(Me.picLogo)
        Me.panelBanner.Controls.Add(Me.Seperator1)
        Me.panelBanner.Location = New System.Drawing.Point(-14, -40)
        Me.panelBanner.Name = "panelBanner"
        Me.panelBanner.Size = New System.Drawing.Size(676, 114)
        Me.panelBanner.TabIndex = 2
        '
        'panelLegend
        '
        Me.panelLegend.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelLegend.Controls.Add(Me.Label5)
        Me.panelLegend.Controls.Add(Me.Label4)
        Me.panelLegend.Controls.Add(Me.labLegendFriend)
        Me.panelLegend.Controls.Add(Me.Label3)
        Me.panelLegend.Controls.Add(Me.Label2)
        Me.panelLegend.Controls.Add(Me.Label1)
        Me.panelLegend.Location = New System.Drawing.Point(576, 49)
        Me.panelLegend.Name = "panelLegend"
        Me.panelLegend.Size = New System.Drawing.Size(79, 54)
        Me.panelLegend.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label5.Location = New System.Drawing.Point(22, 35)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 17)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Normal"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label4.Location = New System.Drawing.Point(22, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 17)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Blacklisted"
        '
        'labLegendFriend
        '
        Me.labLegendFriend.AutoSize = True
        Me.labLegendFriend.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.labLegendFriend.Location = New System.Drawing.Point(22, 5)
        Me.labLegendFriend.Name = "labLegendFriend"
        Me.labLegendFriend.Size = New System.Drawing.Size(35, 17)
        Me.labLegendFriend.TabIndex = 3
        Me.labLegendFriend.Text = "Friend"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Location = New System.Drawing.Point(4, 35)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(14, 14)
        Me.Label3.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Location = New System.Drawing.Point(4, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(14, 14)
        Me.Label2.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Location = New System.Drawing.Point(4, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(14, 14)
        Me.Label1.TabIndex = 0
        '
        'labBannerBody
        '
        Me.labBannerBody.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.labBannerBody.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.labBannerBody.Location = New System.Drawing.Point(90, 64)
        Me.labBannerBody.Name = "labBannerBody"
        Me.labBannerBody.Size = New System.Drawing.Size(475, 40)
        Me.labBannerBody.TabIndex = 7
        Me.labBannerBody.Text = "Before using this software, please make sure you read the included documentation " & _
            "for information on how to setup your website(s) to allow your visitors to send me" & _
            "ssages directly to your desktop."
        '
        'labBannerTitle
        '
        Me.labBannerTitle.AutoSize = True
        Me.labBannerTitle.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.labBannerTitle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labBannerTitle.Location = New System.Drawing.Point(89, 49)
        Me.labBannerTitle.Name = "labBannerTitle"
        Me.labBannerTitle.Size = New System.Drawing.Size(89, 17)
        Me.labBannerTitle.TabIndex = 6
        Me.labBannerTitle.Text = "Desktop Notify"
        '
        'picLogo
        '
        Me.picLogo.Image = CType(resources.GetObject("picLogo.Image"), System.Drawing.Image)
        Me.picLogo.Location = New System.Drawing.Point(28, 53)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(48, 48)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picLogo.TabIndex = 5
        Me.picLogo.TabStop = False
        '
        'Seperator1
        '
        Me.Seperator1.Alignment = VellaZa.Controls.Seperator.ENum_Alignment.Left
        Me.Seperator1.BackColor = System.Drawing.Color.White
        Me.Seperator1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Seperator1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Seperator1.Location = New System.Drawing.Point(0, 104)
        Me.Seperator1.Name = "Seperator1"
        Me.Seperator1.Size = New System.Drawing.Size(676, 10)
        Me.Seperator1.TabIndex = 4
        Me.Seperator1.TextString = Nothing
        '
        'Seperator2
        '
        Me.Seperator2.Alignment = VellaZa.Controls.Seperator.ENum_Alignment.Left
        Me.Seperator2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Seperator2.BackColor = System.Drawing.SystemColors.Control
        Me.Seperator2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Seperator2.Location = New System.Drawing.Point(-29, 292)
        Me.Seperator2.Name = "Seperator2"
        Me.Seperator2.Size = New System.Drawing.Size(702, 12)
        Me.Seperator2.TabIndex = 3
        Me.Seperator2.TextString = Nothing
        '
        'cmdExit
        '
        Me.cmdExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdExit.Location = New System.Drawing.Point(555, 307)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(86, 25)
        Me.cmdExit.TabIndex = 4
        Me.cmdExit.Text = "Exit"
        Me.ToolTip.SetToolTip(Me.cmdExit, "Exit the application")
        '
        'cmdHide
        '
        Me.cmdHide.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdHide.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdHide.Location = New System.Drawing.Point(466, 307)
        Me.cmdHide.Name = "cmdHide"
        Me.cmdHide.Size = New System.Drawing.Size(86, 25)
        Me.cmdHide.TabIndex = 5
        Me.cmdHide.Text = "Hide"
        Me.ToolTip.SetToolTip(Me.cmdHide, "Hide the window to the system tray")
        '
        'cmdMenu
        '
        Me.cmdMenu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdMenu.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdMenu.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMenu.Location = New System.Drawing.Point(5, 307)
        Me.cmdMenu.Name = "cmdMenu"
        Me.cmdMenu.Size = New System.Drawing.Size(86, 25)
        Me.cmdMenu.TabIndex = 6
        Me.cmdMenu.Text = "Menu"
        Me.ToolTip.SetToolTip(Me.cmdMenu, "Display the settings window")
        '
        'cmdReplyViaEMail
        '
        Me.cmdReplyViaEMail.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdReplyViaEMail.Enabled = False
        Me.cmdReplyViaEMail.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdReplyViaEMail.Location = New System.Drawing.Point(136, 270)
        Me.cmdReplyViaEMail.Name = "cmdReplyViaEMail"
        Me.cmdReplyViaEMail.Size = New System.Drawing.Size(96, 25)
        Me.cmdReplyViaEMail.TabIndex = 7
        Me.cmdReplyViaEMail.Text = "Reply via EMail"
        Me.ToolTip.SetToolTip(Me.cmdReplyViaEMail, "Reply to the selected message if it has a return address specified")
        '
        'cmdDeleteSelected
        '
        Me.cmdDeleteSelected.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDeleteSelected.Enabled = False
        Me.cmdDeleteSelected.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdDeleteSelected.Location = New System.Drawing.Point(447, 270)
        Me.cmdDeleteSelected.Name = "cmdDeleteSelected"
        Me.cmdDeleteSelected.Size = New System.Drawing.Size(96, 25)
        Me.cmdDeleteSelected.TabIndex = 8
        Me.cmdDeleteSelected.Text = "Delete Selected"
        Me.ToolTip.SetToolTip(Me.cmdDeleteSelected, "Delete all of the selected messages")
        '
        'cmdDeleteAll
        '
        Me.cmdDeleteAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDeleteAll.Enabled = False
        Me.cmdDeleteAll.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdDeleteAll.Location = New System.Drawing.Point(545, 270)
        Me.cmdDeleteAll.Name = "cmdDeleteAll"
        Me.cmdDeleteAll.Size = New System.Drawing.Size(96, 25)
        Me.cmdDeleteAll.TabIndex = 9
        Me.cmdDeleteAll.Text = "Delete All"
        Me.ToolTip.SetToolTip(Me.cmdDeleteAll, "Delete all of the messages")
        '
        'NotifyIcon
        '
        Me.NotifyIcon.ContextMenu = Me.ctxSystray
        Me.NotifyIcon.Icon = CType(resources.GetObject("NotifyIcon.Icon"), System.Drawing.Icon)
        Me.NotifyIcon.Text = "Desktop Notify"
        Me.NotifyIcon.Visible = True
        '
        'ctxSystray
        '
        Me.ctxSystray.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ctxSystray_ShowHide, Me.MenuItem3, Me.ctxSystray_Exit})
        '
        'ctxSystray_ShowHide
        '
        Me.ctxSystray_ShowHide.Index = 0
        Me.ctxSystray_ShowHide.Text = "Show Window"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 1
        Me.MenuItem3.Text = "-"
        '
        'ctxSystray_Exit
        '
        Me.ctxSystray_Exit.Index = 2
        Me.ctxSystray_Exit.Text = "Exit"
        '
        'tvwFolders
        '
        Me.tvwFolders.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tvwFolders.FullRowSelect = True
        Me.tvwFolders.ImageList = Me.imlImages
        Me.tvwFolders.Location = New System.Drawing.Point(5, 79)
        Me.tvwFolders.Name = "tvwFolders"
        Me.tvwFolders.ShowRootLines = False
        Me.tvwFolders.Size = New System.Drawing.Size(129, 216)
        Me.tvwFolders.TabIndex = 10
        '
        'imlImages
        '
        Me.imlImages.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.imlImages.ImageSize = New System.Drawing.Size(16, 16)
        Me.imlImages.ImageStream = CType(resources.GetObject("imlImages.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlImages.TransparentColor = System.Drawing.Color.Transparent
        '
        'tmrSystray
        '
        Me.tmrSystray.Interval = 1250
        '
        'ctxMenu
        '
        Me.ctxMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ctxMenu_ListManagement, Me.mnuMenu_Seperator1, Me.ctxMenu_Register, Me.ctxMenu_About, Me.ctxMenu_Exit})
        '
        'ctxMenu_ListManagement
        '
        Me.ctxMenu_ListManagement.Index = 0
        Me.ctxMenu_ListManagement.Shortcut = System.Windows.Forms.Shortcut.CtrlL
        Me.ctxMenu_ListManagement.ShowShortcut = False
        Me.ctxMenu_ListManagement.Text = "List Management"
        '
        'mnuMenu_Seperator1
        '
        Me.mnuMenu_Seperator1.Index = 1
        Me.mnuMenu_Seperator1.Text = "-"
        '
        'ctxMenu_About
        '
        Me.ctxMenu_About.Index = 3
        Me.ctxMenu_About.Text = "About"
        '
        'ctxMenu_Exit
        '
        Me.ctxMenu_Exit.Index = 4
        Me.ctxMenu_Exit.Text = "Exit"
        '
        'ctxMenu_Register
        '
        Me.ctxMenu_Register.Enabled = True
        Me.ctxMenu_Register.Index = 2
        Me.ctxMenu_Register.Text = "Register"
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(646, 337)
        Me.Controls.Add(Me.tvwFolders)
        Me.Controls.Add(Me.cmdDeleteAll)
        Me.Controls.Add(Me.cmdDeleteSelected)
        Me.Controls.Add(Me.cmdReplyViaEMail)
        Me.Controls.Add(Me.cmdMenu)
        Me.Controls.Add(Me.cmdHide)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.panelBanner)
        Me.Controls.Add(Me.lvwMessages)
        Me.Controls.Add(Me.Seperator2)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "DesktopNotify"
        Me.panelBanner.ResumeLayout(False)
        Me.panelLegend.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
