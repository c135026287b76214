' Shows one received message with its sender's details, marks it read, and lets the user edit,
' copy or reply to it by email. The message comes in through the constructor or SetNewMessage and
' is kept in thisMessage. ShowMessage runs on Load and on each SetNewMessage: it fills the
' controls, works out the sender's status, saves the "Default" folder and redraws the inbox. Only
' cmdClose offers to save edits; closing with Escape skips that prompt, and the Closing handler
' clears the shared form reference.
Imports VellaZa.FileHelper
Imports VellaZa.StringHelper
Imports VellaZa.ClipboardHelper

Namespace Forms
    Public Class frmViewMessage

        Public Sub New(ByVal theMessage As Collections.Message)
            MyBase.New()

            'This call is required by the Windows Form Designer.
            InitializeComponent()

            ' thisMessage must be set here because Load calls ShowMessage, which dereferences it
            ' at once.
            thisMessage = theMessage

            'Add any initialization after the InitializeComponent() call

        End Sub

        Public thisMessage As Collections.Message

        Private Sub frmViewMessage_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

            ShowMessage()

        End Sub

        Private Sub frmViewMessage_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

            ' Let's just clean things up
            GUI.Feedback.SetMessageControlState()
            ' Drops the shared reference to this form held in Common.Forms.ViewMessage as the form
            ' closes.
            Common.Forms.ViewMessage = Nothing

        End Sub

        Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click

            ' Only the text is compared, so an unchanged message closes without a prompt.
            If thisMessage.Message <> txtMessage.Text Then

                ' ask the user if the changes should be saved
                If MessageBox.Show("Save the changes that were made to the message?", "Message Changed", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                    ' remove the message and setup to save
                    Folders.Management.RemoveMessageFromFolder(thisMessage, "Default")

                    thisMessage.Message = txtMessage.Text

                    Folders.Management.AddMessageToFolder(thisMessage, "Default", True, True)

                End If

            End If

            Me.Close()

        End Sub

        Public Sub ShowMessage()

            labName.Text = thisMessage.Friend.Name
            lnkEmail.Text = thisMessage.Friend.Email

            labIP.Text = thisMessage.Friend.IPAddress
            labDate.Text = thisMessage.Date

            labEnvironment.Text = thisMessage.Environment
            labBrowser.Text = thisMessage.Browser
            labReferrer.Text = thisMessage.Referrer

            txtMessage.Text = thisMessage.Message

            ' The checks run in order, so a later match overwrites an earlier one: a friend who is
            ' also blacklisted shows "Blacklisted".
            labStatus.Text = "Normal"

            If Lists.Friends.IsFriend(thisMessage.Friend) Then

                labStatus.Text = "Friend"

            End If

            If Lists.Blacklist.IsBlackListed(thisMessage.Friend) Then

                labStatus.Text = "Blacklisted"

            End If

            ' The read flag is set before "Default" is saved so that the flag is stored on disk.
            thisMessage.HasBeenRead = True

            Folders.Management.SaveFolderToDisk("Default")

            Folders.Management.DisplayInbox(Nothing)


        End Sub

        ''' <summary>
        ''' Reuses the open form for another message; ShowMessage overwrites any text typed into
        ''' txtMessage, with no save prompt.
        ''' </summary>
        Public Sub SetNewMessage(ByVal newMessage As Collections.Message)

            ' set the new message
            thisMessage = newMessage

            ' show it
            ShowMessage()

        End Sub

        Private Sub cmdCopyToClipboard_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCopyToClipboard.Click

            Dim text As String = ""

            ' build the text to copy
            text &= "Name       : " & thisMessage.Friend.Name & vbCrLf
            text &= "Email      : " & thisMessage.Friend.Email & vbCrLf
            text &= "Date       : " & thisMessage.Date & vbCrLf
            text &= "IP Address : " & thisMessage.Friend.IPAddress & vbCrLf
            text &= "Environment: " & thisMessage.Environment & vbCrLf
            text &= "Browser    : " & thisMessage.Browser & vbCrLf
            text &= "Referrer   : " & thisMessage.Referrer & vbCrLf
            text &= "Settings   : " & thisMessage.Settings & vbCrLf
            text &= "Status     : " & labStatus.Text & vbCrLf & vbCrLf
            ' Each line of the body is indented 13 spaces to line up under the labels, so "Hi" +
            ' CRLF + "Bye" becomes two lines that each start with 13 spaces.
            text &= "Message    : [" & thisMessage.Size.ToString & " bytes]" & vbCrLf & "             " & thisMessage.Message.Replace(vbCrLf, vbCrLf & "             ")
            ' copy it
            Windows.Forms.Clipboard.SetDataObject(text, True)

        End Sub

        Private Sub cmdClose_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmdClose.KeyUp

            ' Escape closes the form directly, so the save prompt in cmdClose_Click is never
            ' reached.
            If e.KeyCode = Keys.Escape Then

                e.Handled = True
                Me.Close()

            End If

        End Sub

        Private Sub txtMessage_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMessage.KeyUp

            If e.KeyCode = Keys.Escape Then

                e.Handled = True
                Me.Close()

            End If

        End Sub

        Private Sub cmdCopyToClipboard_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmdCopyToClipboard.KeyUp

            ' Just close the form, we don't care how you do it.
            cmdClose_KeyUp(cmdClose, e)

        End Sub

        Private Sub lnkEmail_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEmail.LinkClicked

            ' Launch the default email client and user's email address
            If lnkEmail.Text.Length > 0 Then Process.Start("mailto:" & Uri.EscapeDataString(thisMessage.Friend.Email).Replace("%40", "@") & "?body=" & Uri.EscapeDataString("> " & thisMessage.Message.Replace(vbCrLf, vbCrLf & "> ") & vbCrLf & vbCrLf))

        End Sub

    End Class
End Namespace
