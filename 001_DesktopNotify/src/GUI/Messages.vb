Namespace GUI
    Public Class Feedback

        ''' <summary>
        ''' Tracks the blink phase rather than only whether an alert is on. AlertUser sets it, and
        ''' each AlertAnimate call reads it to choose the icon and then flips it.
        ''' </summary>
        Public Shared SystrayIsAlerted As Boolean = False

        ''' <summary>
        ''' Turning the alert on shows the alert icon at once and starts the blink timer. Turning it
        ''' off stops the timer before the normal icon is put back, and the flag ends up False in
        ''' both branches' final step.
        ''' </summary>
        Public Shared Sub AlertUser(ByVal ShowAlert As Boolean)
            If (ShowAlert) Then
                Common.Forms.Main.NotifyIcon.Icon = IconCache.Systray_Alert
                Common.Forms.Main.tmrSystray.Enabled = True
            Else
                Common.Forms.Main.tmrSystray.Enabled = False
                Common.Forms.Main.NotifyIcon.Icon = IconCache.Systray_Normal
            End If
            SystrayIsAlerted = ShowAlert
        End Sub


        ''' <summary>
        ''' Alternates the two icons. Each branch sets the wait before the next tick, so the alert
        ''' icon is held for 1000 ms and the normal one for 700 ms. Starting from AlertUser(True),
        ''' successive calls show alert (flag becomes False), then normal (flag True), then alert
        ''' again.
        ''' </summary>
        Public Shared Sub AlertAnimate()
            If (SystrayIsAlerted) Then
                Common.Forms.Main.NotifyIcon.Icon = IconCache.Systray_Alert
                Common.Forms.Main.tmrSystray.Interval = 1000
            Else
                Common.Forms.Main.NotifyIcon.Icon = IconCache.Systray_Normal
                Common.Forms.Main.tmrSystray.Interval = 700
            End If
            SystrayIsAlerted = Not SystrayIsAlerted

            ' If we can see the main form, disable the alert
            If Common.Forms.Main.Visible Then
                Common.Forms.Main.tmrSystray.Enabled = False
                AlertUser(False)
            End If

        End Sub

        ''' <summary>
        ''' Selection drives the delete button and the context-menu items, while Delete All depends
        ''' only on whether the list holds any items. The reply button is only ever switched off
        ''' here, when nothing is selected; it is never enabled by this method.
        ''' </summary>
        Public Shared Sub SetMessageControlState()
            Dim MessagesSelected As Boolean = Common.Forms.Main.lvwMessages.SelectedItems.Count > 0

            ' Delete Selected button
            Common.Forms.Main.cmdDeleteSelected.Enabled = MessagesSelected

            ' Context Menu
            Common.Forms.Main.ctxMessagesContext_MarkAsRead.Enabled = MessagesSelected
            Common.Forms.Main.ctxContextMessages_MarkAsUnread.Enabled = MessagesSelected
            Common.Forms.Main.ctxMessagesContext_ViewMessage.Enabled = MessagesSelected
            Common.Forms.Main.ctxMessagesContext_DeleteMessage.Enabled = MessagesSelected


            ' Reply via E-Mail button
            If Not MessagesSelected Then Common.Forms.Main.cmdReplyViaEMail.Enabled = False

            ' Delete All button
            Common.Forms.Main.cmdDeleteAll.Enabled = Common.Forms.Main.lvwMessages.Items.Count > 0
        End Sub

        ''' <summary>
        ''' The item's text names the action it would take, so it reads "Hide Window" while the main
        ''' form is shown.
        ''' </summary>
        Public Shared Sub SetSystrayMenuState()
            If (Common.Forms.Main.Visible) Then
                Common.Forms.Main.ctxSystray_ShowHide.Text = "Hide Window"
            Else
                Common.Forms.Main.ctxSystray_ShowHide.Text = "Show Window"
            End If
        End Sub


    End Class
    ''' <summary>
    ''' Both icons are read from the images folder once, the first time this class is used, and
    ''' every caller then shares the same Icon objects.
    ''' </summary>
    Public Class IconCache
        Public Shared Systray_Normal As New Icon(IO.Path.Combine(Common.Locations.Path.Images, "Systray_Normal.ico"))
        Public Shared Systray_Alert As New Icon(IO.Path.Combine(Common.Locations.Path.Images, "Systray_Alert.ico"))
    End Class

    Public Class Messages

        Public Shared Sub FirstTimeListen()
            ' The INI flag defaults to False, so the notice appears on the first run. Once True is
            ' written below, it never appears again for the same settings file.
            If Not VellaZa.IO.File.INI.ReadBoolean("Messages", "First Time Listen", False, Common.Locations.File.Settings) Then
                MessageBox.Show("When " & Application.ProductName & " starts, it immediately begins to listen for messages" & vbNewLine & _
                                "from your website (please see manual on setting them up)." & vbNewLine & vbNewLine & _
                                "If you are using a firewall or router, you will need to let them through." & vbNewLine & _
                                "Unless changed, the default port is 7070.", "Listening", MessageBoxButtons.OK, MessageBoxIcon.Information)
                VellaZa.IO.File.INI.Write("Messages", "First Time Listen", True, Common.Locations.File.Settings)
            End If
        End Sub

    End Class

End Namespace
