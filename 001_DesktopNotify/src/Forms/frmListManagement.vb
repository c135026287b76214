' On load, the form fills two text boxes with the names from the friends list and the blacklist,
' one name per line. The close button rebuilds both lists from the edited text, saves them, calls
' the inbox display and then closes the form. Closing the form by any route sets the shared
' Common.Forms.ListManagement reference to Nothing.
Imports XPTabControl
Namespace Forms
Public Class frmListManagement
    Private Sub frmListManagement_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call ShowFriends()
        Call ShowBlacklist()
    End Sub
    Private Sub frmListManagement_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Common.Forms.ListManagement = Nothing
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' Order matters: the old blacklist is emptied first, so a name moved from it to the friends
        ' is kept, then the blacklist is checked against the rebuilt friends. A name typed in both
        ' boxes ends up only a friend.
        Call Lists.Blacklist.Clear()
        Call AddFriends()
        Call AddBlacklist()

        Call Lists.Friends.Save()
        Call Lists.Blacklist.Save()

        Call Folders.Management.DisplayInbox(Nothing)
        Me.Close()
    End Sub
#Region " Private methods "
    Private Sub ShowFriends()
        Dim files As Collections.Friend
        For Each files In Lists.Friends.List
            Me.txtFriends.AppendText(files.Name & vbCrLf)
        Next
    End Sub
    Private Sub ShowBlacklist()
        Dim files As Collections.Friend
        For Each files In Lists.Blacklist.List
            Me.txtBlacklist.AppendText(files.Name & vbCrLf)
        Next
    End Sub
    Private Sub AddFriends()
        ' Converting vbCrLf to a Char keeps only the carriage return, so the split leaves a line
        ' feed at the start of each later entry, and the trim below strips it. For "Ann" CR LF
        ' "Bob" CR LF, the parts are "Ann", LF "Bob" and LF, which become "Ann", "Bob" and an
        ' empty entry that is skipped.
        Dim arrEntries As String() = Me.txtFriends.Text.Split(New Char() {vbCrLf})

        Dim i As Integer
        Lists.Friends.Clear()
        For i = 0 To arrEntries.Length - 1
            arrEntries(i) = arrEntries(i).Trim((vbCrLf & vbCrLf).ToCharArray())
            If arrEntries(i).Length > 0 Then
                Dim newObj As New Collections.Friend
                newObj.Name = arrEntries(i)
                ' The IsFriend check drops repeated names, so a name typed twice is added only
                ' once.
                If Not Lists.Friends.IsFriend(newObj) AndAlso Not Lists.Blacklist.IsBlackListed(newObj) Then
                    Call Lists.Friends.Add(newObj)
                End If
            End If
        Next
    End Sub
    Private Sub AddBlacklist()
        Dim arrEntries As String() = Me.txtBlacklist.Text.Split(New Char() {vbCrLf})

        Dim i As Integer
        Lists.Blacklist.Clear()
        For i = 0 To arrEntries.Length - 1
            arrEntries(i) = arrEntries(i).Trim((vbCrLf & vbCrLf).ToCharArray())
            If arrEntries(i).Length > 0 Then
                Dim newObj As New Collections.Friend
                newObj.Name = arrEntries(i)
                ' This follows the same rule as AddFriends: repeated names are dropped, and a name
                ' already among the friends is not blacklisted.
                If Not Lists.Blacklist.IsBlackListed(newObj) AndAlso Not Lists.Friends.IsFriend(newObj) Then
                    Call Lists.Blacklist.Add(newObj)
                End If
            End If
        Next
    End Sub
#End Region
End Class
End Namespace
