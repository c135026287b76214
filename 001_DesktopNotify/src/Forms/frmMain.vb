Imports VellaZa.IO.File
Imports System

Namespace Forms
Public Class frmMain : Inherits System.Windows.Forms.Form

#Region "Form Logic"

	Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

		'Appname + version
		Me.Text = Application.ProductName & " v" & Application.ProductVersion.Substring(0, 4) & " - part of the WebMultify suite."
		Dim i As Integer

		'Set banner information
		labBannerBody.Text &= " You are using the freeware version of this software."

		'Set from forms
		Me.Left = INI.ReadInteger("Interface - Window Metrics", "Left", ((Screen.PrimaryScreen.WorkingArea.Width \ 2) - (MyBase.Width \ 2)), DesktopNotify.Common.Locations.File.Settings)
		' The defaults for Left and Top centre the window on the primary working area using
		' integer division. For example, an area width of 1280 and a form width of 660 give Left =
		' 640 - 330 = 310.
		Me.Top = INI.ReadInteger("Interface - Window Metrics", "Top", ((Screen.PrimaryScreen.WorkingArea.Height \ 2) - (MyBase.Height \ 2)), DesktopNotify.Common.Locations.File.Settings)
		' Width and Height fall back to the designer size when the settings file has no value.
		Me.Width = INI.ReadInteger("Interface - Window Metrics", "Width", MyBase.Width, DesktopNotify.Common.Locations.File.Settings)
		Me.Height = INI.ReadInteger("Interface - Window Metrics", "Height", MyBase.Height, DesktopNotify.Common.Locations.File.Settings)

		'Column Widths
		For i = 0 To lvwMessages.Columns.Count - 1
			' Widths are keyed by column position, so reordering the columns would apply stored
			' widths to the wrong headers.
			lvwMessages.Columns(i).Width = INI.ReadInteger("Interface - lvwMessages Column Widths", "lvwMessages(" & i.ToString & ").Width", lvwMessages.Columns(i).Width, DesktopNotify.Common.Locations.File.Settings)
		Next

		'Load folders
		Folders.IO.Load()
		Folders.Management.LoadFolderFromDisk("Default")

		'Load allowed friends
		Lists.Friends.Load()
		' Both lists are loaded before the inbox is displayed, so senders can be marked as friends
		' or blacklisted.
		Lists.Blacklist.Load()

		'Update inbox
		Folders.Management.DisplayInbox(Nothing)

		' Listening starts only after folders, lists and the inbox are ready.
		DesktopNotify.GUI.Messages.FirstTimeListen()

		'Start listening for incoming messages
		DesktopNotify.Network.Core.Primary.Listen()
	End Sub

	Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

		' Bounds are stored only in the Normal state, so a minimized or maximized size never
		' replaces the last restorable one.
		If Me.WindowState = FormWindowState.Normal Then
			INI.Write("Interface - Window Metrics", "Left", Me.Left, DesktopNotify.Common.Locations.File.Settings)
			INI.Write("Interface - Window Metrics", "Top", Me.Top, DesktopNotify.Common.Locations.File.Settings)
			INI.Write("Interface - Window Metrics", "Width", Me.Width, DesktopNotify.Common.Locations.File.Settings)
			INI.Write("Interface - Window Metrics", "Height", Me.Height, DesktopNotify.Common.Locations.File.Settings)
		End If

		' Column widths are saved whatever the window state is.
		Dim i As Integer
		For i = 0 To lvwMessages.Columns.Count - 1
			INI.Write("Interface - lvwMessages Column Widths", "lvwMessages(" & i.ToString & ").Width", lvwMessages.Columns(i).Width, DesktopNotify.Common.Locations.File.Settings)
		Next

		' The tray animation timer is stopped before the listener is closed.
		tmrSystray.Enabled = False

		Network.Core.Primary.Close()

		' The tray icon is taken down here, while the message loop still runs; left to the
		' finalizer, Mono's X11 tray can block it and keep the process alive after Exit.
		NotifyIcon.Visible = False

	End Sub

	''' <summary>
	''' A right click does nothing here, because the NotifyIcon's own context menu handles it. After
	''' any click, the tray menu state is refreshed to match visibility.
	''' </summary>
	Private Sub NotifyIcon_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon.MouseUp

		Select Case e.Button
			Case MouseButtons.Left
				Me.Visible = Not Me.Visible
				If Me.Visible Then Me.BringToFront()

			Case MouseButtons.Right

		End Select

		DesktopNotify.GUI.Feedback.SetSystrayMenuState()

	End Sub

#End Region

#Region "Hide Button"

	Private Sub cmdHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHide.Click

		Me.Visible = Not Me.Visible
		If Me.Visible Then Me.BringToFront()

		DesktopNotify.GUI.Feedback.SetSystrayMenuState()

	End Sub

#End Region

#Region "Exit Button"

	Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click

		Me.Close()

	End Sub

#End Region

#Region "Delete All Button"

	Private Sub cmdDeleteAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeleteAll.Click

		' An empty list returns early, before the confirmation prompt.
		If lvwMessages.Items.Count = 0 Then Return

		'Confirm delete
		If MessageBox.Show("Really delete all of the messages in the list?", "Delete All Messages", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

			'Clear list and files
			lvwMessages.Items.Clear()

			'Update the file
			Folders.Management.ClearFolder("Default")

		End If

		' This runs whether or not the user confirmed the delete.
		DesktopNotify.GUI.Feedback.SetMessageControlState()

	End Sub

#End Region

#Region "Update Displayed Message"

	Private Sub lvwMessages_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwMessages.SelectedIndexChanged

		' The Reply button and the viewer are updated only while the message window is open.
		' Control states are refreshed every time.
		If Not Common.Forms.ViewMessage Is Nothing Then

			If lvwMessages.SelectedItems.Count > 0 Then

				'Convert
				Dim handle As Collections.Message = CType(lvwMessages.SelectedItems(0).Tag, Collections.Message)

				'Sanity check
				If handle Is Nothing Then Exit Sub

				' Reply is possible only when the sender left an e-mail address.
				cmdReplyViaEMail.Enabled = handle.Friend.Email.Length > 0

				'Add the new control if the message window is open
				Common.Forms.ViewNewMessage(handle)

			End If

		End If

		'Update button statuses
		DesktopNotify.GUI.Feedback.SetMessageControlState()

	End Sub

	Private Sub lvwMessages_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwMessages.DoubleClick

		If lvwMessages.SelectedItems.Count > 0 Then

			'Show message
			Common.Forms.ViewNewMessage(CType(lvwMessages.SelectedItems(0).Tag, Collections.Message))

		End If

	End Sub

#End Region

#Region "Menu Button"

	Private Sub cmdMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMenu.Click

		' The menu opens at the button's centre, which is (43, 12) for an 86x25 button.
		ctxMenu.Show(cmdMenu, New Point(cmdMenu.Width \ 2, cmdMenu.Height \ 2))

	End Sub

#End Region

#Region "Systray Timer"

	Private Sub tmrSystray_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrSystray.Tick

		DesktopNotify.GUI.Feedback.AlertAnimate()

	End Sub

#End Region

#Region "List Management Button"

	Private Sub ctxMenu_ListManagement_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxMenu_ListManagement.Click

		' A new window is created on each click.
		Common.Forms.ListManagement = New frmListManagement
		Common.Forms.ListManagement.Show()

	End Sub

#End Region

#Region "Register Button"

	Private Sub ctxMenu_Register_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxMenu_Register.Click

		Common.Forms.Register = New frmRegister
		Common.Forms.Register.ShowDialog()

	End Sub

#End Region

#Region "About Button"

	Private Sub ctxMenu_About_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxMenu_About.Click

		Common.Forms.About = New frmAbout
		Using About As frmAbout = Common.Forms.About
			About.ShowDialog()
		End Using

	End Sub

#End Region

#Region "Exit Button"

	Private Sub ctxMenu_Exit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxMenu_Exit.Click

		Me.Close()

	End Sub

#End Region

#Region "Select Foler"

	''' <summary>
	''' A left click does nothing. Only the Default folder is supported.
	''' </summary>
	Private Sub tvwFolders_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tvwFolders.MouseUp

		Select Case e.Button
			Case MouseButtons.Left


			Case MouseButtons.Right

				MessageBox.Show("This version only supports the Default website.", "Default", MessageBoxButtons.OK, MessageBoxIcon.Information)

		End Select

	End Sub

#End Region

#Region "Messages Context Menu"

	Private Sub ctxMessagesContext_ViewMessage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxMessagesContext_ViewMessage.Click

		If lvwMessages.SelectedItems.Count > 0 Then

			'Convert
			Dim handle As Collections.Message = CType(lvwMessages.SelectedItems(0).Tag, Collections.Message)

			'View message
			Common.Forms.ViewNewMessage(handle)

		End If

	End Sub

	''' <summary>
	''' Only the first selected message is deleted, and the file is saved before the row leaves the
	''' view.
	''' </summary>
	Private Sub ctxMessagesContext_DeleteMessage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxMessagesContext_DeleteMessage.Click

		If lvwMessages.SelectedItems.Count > 0 Then

			'Convert
			Dim handle As Collections.Message = CType(lvwMessages.SelectedItems(0).Tag, Collections.Message)

			'Remove message from array
			Folders.Management.RemoveMessageFromFolder(handle, "Default")
			Folders.Management.SaveFolderToDisk("Default")

			'Remove from view
			lvwMessages.SelectedItems(0).Remove()

		End If

	End Sub

	Private Sub ctxMessagesContext_MarkAsRead_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxMessagesContext_MarkAsRead.Click

		If lvwMessages.SelectedItems.Count > 0 Then

			Dim i As Integer
			Dim handle As Collections.Message

			' Every selected message is changed, and the folder is saved once after the loop.
			For i = 0 To lvwMessages.SelectedItems.Count - 1

				'Convert
				handle = CType(lvwMessages.SelectedItems(i).Tag, Collections.Message)

				'Set it read
				handle.HasBeenRead = True

			Next

			'Save the folder so the new read status will hold next time you open Desktop Notify
			Folders.Management.SaveFolderToDisk("Default")

			'Load the inbox so the read statuses are updated
			Folders.Management.DisplayInbox(Nothing)

		End If

	End Sub

	Private Sub ctxContextMessages_MarkAsUnread_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxContextMessages_MarkAsUnread.Click

		If lvwMessages.SelectedItems.Count > 0 Then

			Dim i As Integer
			Dim handle As Collections.Message

			For i = 0 To lvwMessages.SelectedItems.Count - 1

				'Convert
				handle = CType(lvwMessages.SelectedItems(i).Tag, Collections.Message)

				'Set it unread
				handle.HasBeenRead = False

			Next

			'Save the folder so the new read status will hold next time you open Desktop Notify
			Folders.Management.SaveFolderToDisk("Default")

			'Load the inbox so the read statuses are updated
			Folders.Management.DisplayInbox(Nothing)

		End If


	End Sub

#End Region

#Region "Delete Button"

	Private Sub cmdDeleteSelected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeleteSelected.Click

		If lvwMessages.SelectedItems.Count = 0 Then Exit Sub

		Dim i As Integer
		' Selected items are copied into a separate list first, because item.Remove() below
		' shrinks SelectedItems and would disturb a loop over it.
		Dim items As New ArrayList(lvwMessages.SelectedItems.Count)
		For i = 0 To lvwMessages.SelectedItems.Count - 1
			If lvwMessages.SelectedItems(i).Selected Then items.Add(lvwMessages.SelectedItems(i))
		Next

		Dim handle As DesktopNotify.Collections.Message
		Dim item As ListViewItem

		For Each item In items

			handle = CType(item.Tag, DesktopNotify.Collections.Message)

			'Remove from array
			Folders.Management.RemoveMessageFromFolder(handle, "Default")

			'Display
			item.Remove()

		Next

		' The folder is saved once, after every selected message has been removed from it.
		Folders.Management.SaveFolderToDisk("Default")


		'Update button statuses
		DesktopNotify.GUI.Feedback.SetMessageControlState()

	End Sub

#End Region

#Region "Reply Via EMail"

	''' <summary>
	''' Each CRLF in the message becomes %0D%0A followed by "&gt; ", so every line is quoted, and
	''' two blank lines follow for the reply. For example, "Hi" CRLF "Bye" gives the body "&gt;
	''' Hi%0D%0A&gt; Bye%0D%0A%0D%0A". The text is percent-encoded first, so an ampersand, hash or
	''' percent sign in it stays in the body.
	''' </summary>
	Private Sub cmdReplyViaEMail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdReplyViaEMail.Click

		If lvwMessages.SelectedItems.Count > 0 Then

			'Convert the listview item to a message object
			Dim message As DesktopNotify.Collections.Message = CType(lvwMessages.SelectedItems(0).Tag, DesktopNotify.Collections.Message)

			'Check if the current message is valid
			If message Is Nothing Then Exit Sub

			'Start the default EMail application with a prefilled mailto Link... Magic!
			System.Diagnostics.Process.Start("mailto:" & message.Friend.Email & "?body=" & "> " & Uri.EscapeDataString(message.Message).Replace("%0D%0A", "%0D%0A" & "> ") & "%0D%0A%0D%0A")

		End If

	End Sub

#End Region

#Region "Systray Menu"

	Private Sub ctxSystray_ShowHide_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxSystray_ShowHide.Click

		If Me.Visible Then
			'Hide
			Me.Visible = False
		Else
			'Show window and bring to front
			Me.Visible = True
			Me.BringToFront()
		End If

		DesktopNotify.GUI.Feedback.SetSystrayMenuState()

	End Sub

	Private Sub ctxSystray_Exit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxSystray_Exit.Click

		Me.Close()

	End Sub

#End Region

End Class
End Namespace
