Namespace Forms
    Partial Class frmViewMessage
        Inherits VellaZa.Forms.WizardDialog

        'Form overrides dispose to clean up the component list.
        Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
            MyBase.Dispose(disposing)
        End Sub

        'Required by the Windows Form Designer
        Private components As System.ComponentModel.IContainer

        'NOTE: The following procedure is required by the Windows Form Designer
        'It can be modified using the Windows Form Designer.  
        'Do not modify it using the code editor.
        Friend WithEvents labHName As System.Windows.Forms.Label
        Friend WithEvents txtMessage As System.Windows.Forms.TextBox
        Friend WithEvents labName As System.Windows.Forms.Label
        Friend WithEvents labIP As System.Windows.Forms.Label
        Friend WithEvents labHIP As System.Windows.Forms.Label
        Friend WithEvents labDate As System.Windows.Forms.Label
        Friend WithEvents labHDate As System.Windows.Forms.Label
        Friend WithEvents labEnvironment As System.Windows.Forms.Label
        Friend WithEvents labHEnvironment As System.Windows.Forms.Label
        Friend WithEvents labBrowser As System.Windows.Forms.Label
        Friend WithEvents labHBrowser As System.Windows.Forms.Label
        Friend WithEvents labReferrer As System.Windows.Forms.Label
        Friend WithEvents labHReferrer As System.Windows.Forms.Label
        Friend WithEvents cmdClose As System.Windows.Forms.Button
        Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
        Friend WithEvents cmdCopyToClipboard As System.Windows.Forms.Button
        Friend WithEvents labStatus As System.Windows.Forms.Label
        Friend WithEvents labHStatus As System.Windows.Forms.Label
        Friend WithEvents labHEmail As System.Windows.Forms.Label
        Friend WithEvents lnkEmail As System.Windows.Forms.LinkLabel
        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
            Me.components = New System.ComponentModel.Container
            Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmViewMessage))
            Me.labHName = New System.Windows.Forms.Label
            Me.txtMessage = New System.Windows.Forms.TextBox
            Me.labName = New System.Windows.Forms.Label
            Me.labIP = New System.Windows.Forms.Label
            Me.labHIP = New System.Windows.Forms.Label
            Me.labDate = New System.Windows.Forms.Label
            Me.labHDate = New System.Windows.Forms.Label
            Me.labEnvironment = New System.Windows.Forms.Label
            Me.labHEnvironment = New System.Windows.Forms.Label
            Me.labBrowser = New System.Windows.Forms.Label
            Me.labHBrowser = New System.Windows.Forms.Label
            Me.labReferrer = New System.Windows.Forms.Label
            Me.labHReferrer = New System.Windows.Forms.Label
            Me.cmdClose = New System.Windows.Forms.Button
            Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
            Me.cmdCopyToClipboard = New System.Windows.Forms.Button
            Me.lnkEmail = New System.Windows.Forms.LinkLabel
            Me.labStatus = New System.Windows.Forms.Label
            Me.labHStatus = New System.Windows.Forms.Label
            Me.labHEmail = New System.Windows.Forms.Label
            Me.SuspendLayout()
            '
            'labHName
            '
            Me.labHName.AutoSize = True
            Me.labHName.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.labHName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.labHName.Location = New System.Drawing.Point(22, 91)
            Me.labHName.Name = "labHName"
            Me.labHName.Size = New System.Drawing.Size(41, 17)
            Me.labHName.TabIndex = 14
            Me.labHName.Text = "Name:"
            '
            'txtMessage
            '
            Me.txtMessage.Location = New System.Drawing.Point(338, 88)
            Me.txtMessage.Multiline = True
            Me.txtMessage.Name = "txtMessage"
            Me.txtMessage.Size = New System.Drawing.Size(236, 145)
            Me.txtMessage.TabIndex = 2
            Me.txtMessage.Text = ""
            '
            'labName
            '
            Me.labName.AutoSize = True
            Me.labName.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.labName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.labName.Location = New System.Drawing.Point(68, 91)
            Me.labName.Name = "labName"
            Me.labName.Size = New System.Drawing.Size(14, 17)
            Me.labName.TabIndex = 16
            Me.labName.Text = "..."
            Me.labName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            'labIP
            '
            Me.labIP.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.labIP.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.labIP.Location = New System.Drawing.Point(240, 91)
            Me.labIP.Name = "labIP"
            Me.labIP.Size = New System.Drawing.Size(96, 17)
            Me.labIP.TabIndex = 20
            Me.labIP.Text = "..."
            Me.labIP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            'labHIP
            '
            Me.labHIP.AutoSize = True
            Me.labHIP.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.labHIP.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.labHIP.Location = New System.Drawing.Point(216, 91)
            Me.labHIP.Name = "labHIP"
            Me.labHIP.Size = New System.Drawing.Size(21, 17)
            Me.labHIP.TabIndex = 19
            Me.labHIP.Text = "IP:"
            '
            'labDate
            '
            Me.labDate.AutoSize = True
            Me.labDate.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.labDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.labDate.Location = New System.Drawing.Point(68, 108)
            Me.labDate.Name = "labDate"
            Me.labDate.Size = New System.Drawing.Size(14, 17)
            Me.labDate.TabIndex = 22
            Me.labDate.Text = "..."
            Me.labDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            'labHDate
            '
            Me.labHDate.AutoSize = True
            Me.labHDate.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.labHDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.labHDate.Location = New System.Drawing.Point(27, 108)
            Me.labHDate.Name = "labHDate"
            Me.labHDate.Size = New System.Drawing.Size(35, 17)
            Me.labHDate.TabIndex = 21
            Me.labHDate.Text = "Date:"
            '
            'labEnvironment
            '
            Me.labEnvironment.AutoSize = True
            Me.labEnvironment.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.labEnvironment.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.labEnvironment.Location = New System.Drawing.Point(68, 126)
            Me.labEnvironment.Name = "labEnvironment"
            Me.labEnvironment.Size = New System.Drawing.Size(14, 17)
            Me.labEnvironment.TabIndex = 26
            Me.labEnvironment.Text = "..."
            Me.labEnvironment.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            'labHEnvironment
            '
            Me.labHEnvironment.AutoSize = True
            Me.labHEnvironment.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.labHEnvironment.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.labHEnvironment.Location = New System.Drawing.Point(12, 126)
            Me.labHEnvironment.Name = "labHEnvironment"
            Me.labHEnvironment.Size = New System.Drawing.Size(52, 17)
            Me.labHEnvironment.TabIndex = 25
            Me.labHEnvironment.Text = "Environ:"
            '
            'labBrowser
            '
            Me.labBrowser.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.labBrowser.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.labBrowser.Location = New System.Drawing.Point(68, 149)
            Me.labBrowser.Name = "labBrowser"
            Me.labBrowser.Size = New System.Drawing.Size(259, 42)
            Me.labBrowser.TabIndex = 24
            Me.labBrowser.Text = "..."
            Me.labBrowser.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            'labHBrowser
            '
            Me.labHBrowser.AutoSize = True
            Me.labHBrowser.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.labHBrowser.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.labHBrowser.Location = New System.Drawing.Point(8, 149)
            Me.labHBrowser.Name = "labHBrowser"
            Me.labHBrowser.Size = New System.Drawing.Size(56, 17)
            Me.labHBrowser.TabIndex = 23
            Me.labHBrowser.Text = "Browser:"
            '
            'labReferrer
            '
            Me.labReferrer.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.labReferrer.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.labReferrer.Location = New System.Drawing.Point(68, 198)
            Me.labReferrer.Name = "labReferrer"
            Me.labReferrer.Size = New System.Drawing.Size(259, 37)
            Me.labReferrer.TabIndex = 28
            Me.labReferrer.Text = "..."
            Me.labReferrer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            'labHReferrer
            '
            Me.labHReferrer.AutoSize = True
            Me.labHReferrer.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.labHReferrer.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.labHReferrer.Location = New System.Drawing.Point(6, 198)
            Me.labHReferrer.Name = "labHReferrer"
            Me.labHReferrer.Size = New System.Drawing.Size(56, 17)
            Me.labHReferrer.TabIndex = 27
            Me.labHReferrer.Text = "Referrer:"
            '
            'cmdClose
            '
            Me.cmdClose.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.cmdClose.Location = New System.Drawing.Point(494, 252)
            Me.cmdClose.Name = "cmdClose"
            Me.cmdClose.Size = New System.Drawing.Size(83, 25)
            Me.cmdClose.TabIndex = 0
            Me.cmdClose.Text = "Close"
            Me.ToolTip.SetToolTip(Me.cmdClose, "Close the message view window")
            '
            'ToolTip
            '
            '
            'cmdCopyToClipboard
            '
            Me.cmdCopyToClipboard.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.cmdCopyToClipboard.Location = New System.Drawing.Point(7, 252)
            Me.cmdCopyToClipboard.Name = "cmdCopyToClipboard"
            Me.cmdCopyToClipboard.Size = New System.Drawing.Size(102, 25)
            Me.cmdCopyToClipboard.TabIndex = 1
            Me.cmdCopyToClipboard.Text = "Copy to Clipboard"
            Me.ToolTip.SetToolTip(Me.cmdCopyToClipboard, "Copy the displayed information into the clipboard")
            '
            'lnkEmail
            '
            Me.lnkEmail.Location = New System.Drawing.Point(240, 126)
            Me.lnkEmail.Name = "lnkEmail"
            Me.lnkEmail.Size = New System.Drawing.Size(327, 23)
            Me.lnkEmail.TabIndex = 33
            Me.ToolTip.SetToolTip(Me.lnkEmail, "Reply to this message..")
            '
            'labStatus
            '
            Me.labStatus.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.labStatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.labStatus.Location = New System.Drawing.Point(240, 108)
            Me.labStatus.Name = "labStatus"
            Me.labStatus.Size = New System.Drawing.Size(96, 17)
            Me.labStatus.TabIndex = 30
            Me.labStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            'labHStatus
            '
            Me.labHStatus.AutoSize = True
            Me.labHStatus.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.labHStatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.labHStatus.Location = New System.Drawing.Point(191, 108)
            Me.labHStatus.Name = "labHStatus"
            Me.labHStatus.Size = New System.Drawing.Size(45, 17)
            Me.labHStatus.TabIndex = 29
            Me.labHStatus.Text = "Status:"
            '
            'labHEmail
            '
            Me.labHEmail.AutoSize = True
            Me.labHEmail.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.labHEmail.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.labHEmail.Location = New System.Drawing.Point(198, 126)
            Me.labHEmail.Name = "labHEmail"
            Me.labHEmail.Size = New System.Drawing.Size(40, 17)
            Me.labHEmail.TabIndex = 31
            Me.labHEmail.Text = "Email:"
            '
            'frmViewMessage
            '
            Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
            Me.ClientSize = New System.Drawing.Size(584, 284)
            Me.Controls.Add(Me.labHEmail)
            Me.Controls.Add(Me.labStatus)
            Me.Controls.Add(Me.labHStatus)
            Me.Controls.Add(Me.cmdCopyToClipboard)
            Me.Controls.Add(Me.cmdClose)
            Me.Controls.Add(Me.labReferrer)
            Me.Controls.Add(Me.labHReferrer)
            Me.Controls.Add(Me.labEnvironment)
            Me.Controls.Add(Me.labHEnvironment)
            Me.Controls.Add(Me.labBrowser)
            Me.Controls.Add(Me.labHBrowser)
            Me.Controls.Add(Me.labDate)
            Me.Controls.Add(Me.labHDate)
            Me.Controls.Add(Me.labIP)
            Me.Controls.Add(Me.labHIP)
            Me.Controls.Add(Me.labName)
            Me.Controls.Add(Me.txtMessage)
            Me.Controls.Add(Me.labHName)
            Me.Controls.Add(Me.lnkEmail)
            Me.Description = "This is a message that was recieved from one of your Notify-enabled websites. The m" & _
            "ain message that this user sent in on the right, which various pieces of informa" & _
            "tion that were obtained via their browser. Clicking on Copy to Clipboard will cop" & _
            "y all of this information to the clipboard."
            Me.Image = CType(resources.GetObject("$this.Image"), System.Drawing.Image)
            Me.Name = "frmViewMessage"
            Me.Text = "Viewing Message"
            Me.Title = "Viewing Message"
            Me.TrimBottomImageTop = 245
            Me.Controls.SetChildIndex(Me.lnkEmail, 0)
            Me.Controls.SetChildIndex(Me.labHName, 0)
            Me.Controls.SetChildIndex(Me.txtMessage, 0)
            Me.Controls.SetChildIndex(Me.labName, 0)
            Me.Controls.SetChildIndex(Me.labHIP, 0)
            Me.Controls.SetChildIndex(Me.labIP, 0)
            Me.Controls.SetChildIndex(Me.labHDate, 0)
            Me.Controls.SetChildIndex(Me.labDate, 0)
            Me.Controls.SetChildIndex(Me.labHBrowser, 0)
            Me.Controls.SetChildIndex(Me.labBrowser, 0)
            Me.Controls.SetChildIndex(Me.labHEnvironment, 0)
            Me.Controls.SetChildIndex(Me.labEnvironment, 0)
            Me.Controls.SetChildIndex(Me.labHReferrer, 0)
            Me.Controls.SetChildIndex(Me.labReferrer, 0)
            Me.Controls.SetChildIndex(Me.cmdClose, 0)
            Me.Controls.SetChildIndex(Me.cmdCopyToClipboard, 0)
            Me.Controls.SetChildIndex(Me.labHStatus, 0)
            Me.Controls.SetChildIndex(Me.labStatus, 0)
            Me.Controls.SetChildIndex(Me.labHEmail, 0)
            Me.ResumeLayout(False)

        End Sub

    End Class
End Namespace
