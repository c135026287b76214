' Keeps the one in-memory message list behind the main window and mirrors it to a tab-separated
' text file and to the message list view. AddMessageToFolder, RemoveMessageFromFolder and
' ClearFolder change the shared Inbox and then save it, and every path except
' RemoveMessageFromFolder redraws the list view through DisplayInbox. LoadFolderFromDisk rebuilds
' Inbox from the file by passing each parsed message back through AddMessageToFolder with saving
' and alerts off. The Folder argument only picks the file name and error text, since every folder
' name reads and writes the same Inbox.
Imports System.IO

Namespace Folders
Public Class Management
#Region "Globals"
    ''' <summary>
    ''' Holds Collections.Message objects in arrival or file order, and DisplayInbox shows them in
    ''' that order.
    ''' </summary>
    Public Shared Inbox As New ArrayList
#End Region
#Region "Messages"
    Public Shared Sub AddMessageToFolder(ByVal Message As DesktopNotify.Collections.Message, Optional ByVal Folder As String = "Default", Optional ByVal SaveToDisk As Boolean = True, Optional ByVal AlertUser As Boolean = True)
        Try
            Dim thisMessage As New DesktopNotify.Collections.Message
            ' The Message reference is stored as it is, so the caller's object and the Inbox entry
            ' are the same object.
            thisMessage = Message
            Management.Inbox.Add(thisMessage)
            ' The list view is rebuilt on every add, including once per line during a load.
            Management.DisplayInbox()
            If AlertUser = True Then
                GUI.Feedback.AlertUser(True)
                VellaZa.Win32.WinMM.PlaySystemSound(VellaZa.Win32.WinMM.SystemSound.MB_ICONEXCLAMATION)
            End If
            If SaveToDisk = True Then
                SaveFolderToDisk(Folder)
            End If
        Catch ex As Exception
            DesktopNotify.Common.Error.Show("Error while adding new message from " & Message.Friend.Name & " (IP: " & Message.Friend.IPAddress & ") to the " & Folder.ToUpper & " folder.", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Redraws nothing, so a caller must call DisplayInbox to drop the removed row from the list
    ''' view; the file is saved even when the message was not in Inbox.
    ''' </summary>
    Public Shared Sub RemoveMessageFromFolder(ByVal thisMessage As Collections.Message, Optional ByVal Folder As String = "Default")
        If Management.Inbox.Contains(thisMessage) = True Then Management.Inbox.Remove(thisMessage)
        SaveFolderToDisk(Folder)
    End Sub
    Public Shared Sub ClearFolder(Optional ByVal Folder As String = "Default")
        Management.Inbox.Clear()
        Management.DisplayInbox()
        ' File.CreateText truncates, so clearing leaves an empty file on disk.
        SaveFolderToDisk(Folder)
    End Sub
#End Region
#Region "Disk Access"
    Public Shared Sub LoadFolderFromDisk(Optional ByVal Folder As String = "Default")
        Try
            Dim FileCheck As New System.IO.FileInfo(Path.Combine(Common.Locations.Path.Settings, Folder) & ".txt")
            Dim FileData As String
            Dim Reader As System.IO.TextReader
            ' A missing file returns before the Clear below, so the current Inbox stays as it was.
            If FileCheck.Exists = False Then
                FileCheck = Nothing
                Exit Sub
            End If
            Reader = New StringReader(File.ReadAllText(Path.Combine(Common.Locations.Path.Settings, Folder) & ".txt"))
            FileCheck = Nothing
            ' Renew the inbox
            Management.Inbox.Clear()

            Do While Reader.Peek <> -1
                ' Read data
                FileData = Reader.ReadLine
                ' Blank lines are skipped; any other line becomes one message built from its
                ' tab-separated KEY=VALUE fields.
                If FileData.Length > 0 Then
                    Dim thisMessage As New DesktopNotify.Collections.Message
                    ' Only the text "-1" counts as read; any other STATE value, or none, gives an
                    ' unread message.
                    thisMessage.HasBeenRead = (VellaZa.String.Parse.GetValue(FileData, "STATE", vbTab, "=") = "-1")
                    thisMessage.Message = VellaZa.String.Parse.GetValue(FileData, "MESSAGE", vbTab, "=")
                    ' Line breaks are stored as %CRLF% and tabs as %TAB% because each message must
                    ' fit on one line of the file, whose fields tabs separate.
                    thisMessage.Message = thisMessage.Message.Replace("%CRLF%", vbCrLf).Replace("%TAB%", vbTab)
                    thisMessage.Friend.Name = VellaZa.String.Parse.GetValue(FileData, "FROM", vbTab, "=")
                    thisMessage.Friend.Email = VellaZa.String.Parse.GetValue(FileData, "EMAIL", vbTab, "=")
                    thisMessage.Browser = VellaZa.String.Parse.GetValue(FileData, "BROWSER", vbTab, "=")
                    thisMessage.Environment = VellaZa.String.Parse.GetValue(FileData, "ENVIRONMENT", vbTab, "=")
                    thisMessage.Friend.IPAddress = VellaZa.String.Parse.GetValue(FileData, "IPADDRESS", vbTab, "=")
                    ' The date is parsed with the current culture, matching how SaveFolderToDisk
                    ' writes it, and a value that won't parse ends the load through the Catch,
                    ' keeping the messages already added.
                    thisMessage.Date = Convert.ToDateTime(VellaZa.String.Parse.GetValue(FileData, "DATE", vbTab, "="))
                    thisMessage.Referrer = VellaZa.String.Parse.GetValue(FileData, "REFERRER", vbTab, "=")
                    thisMessage.Settings = VellaZa.String.Parse.GetValue(FileData, "SETTINGS", vbTab, "=")
                    ' SaveToDisk False keeps the file from being rewritten for each loaded line,
                    ' and AlertUser False stops a sound per message.
                    AddMessageToFolder(thisMessage, SaveToDisk:=False, AlertUser:=False)
                End If
            Loop

            DisplayInbox()

            ' Close the stream and finish
            Reader.Close()
        Catch ex As Exception
            DesktopNotify.Common.Error.Show("Error while trying to load " & Folder.ToUpper & " folder. Path:" & Path.Combine(Common.Locations.Path.Settings, Folder) & ".txt", ex)
        End Try
    End Sub
    Public Shared Sub SaveFolderToDisk(Optional ByVal Folder As String = "Default")
        Try
            ' The file is rewritten whole from Inbox each time, and an empty Inbox still leaves an
            ' empty file.
            Dim Writer As TextWriter = File.CreateText(Path.Combine(Common.Locations.Path.Settings, Folder) & ".txt")
            If Management.Inbox.Count > 0 Then
                For Each thisMessage As Collections.Message In Management.Inbox
                    ' For example, "Hi" CRLF "there" is written as MESSAGE=Hi%CRLF%there; a lone
                    ' LF also becomes %CRLF%, so after a reload it comes back as CRLF.
                    Writer.WriteLine("STATE=" & CStr(VellaZa.Convert.Numberic.BooleanToValue(thisMessage.HasBeenRead)) & vbTab & _
                        "FROM=" & thisMessage.Friend.Name & vbTab & _
                        "EMAIL=" & thisMessage.Friend.Email & vbTab & _
                        "MESSAGE=" & thisMessage.Message.Replace(vbCrLf, "%CRLF%").Replace(vbLf, "%CRLF%").Replace(vbTab, "%TAB%") & vbTab & _
                        "BROWSER=" & thisMessage.Browser & vbTab & _
                        "ENVIRONMENT=" & thisMessage.Environment & vbTab & _
                        "IPADDRESS=" & thisMessage.Friend.IPAddress & vbTab & _
                        "DATE=" & thisMessage.Date & vbTab & _
                        "REFERRER=" & thisMessage.Referrer & vbTab & _
                        "SETTINGS=" & thisMessage.Settings)
                Next
            End If
            Writer.Flush()

            Writer.Close()
        Catch ex As Exception
            DesktopNotify.Common.Error.Show("Error trying to save the " & Folder.ToUpper & " message folder to disk. Path: " & Path.Combine(Common.Locations.Path.Settings, Folder) & ".txt", ex)
        End Try

    End Sub
    ''' <summary>
    ''' Rebuilds every row from Inbox and then scrolls to ItemToEnsureIsVisible if one is given, or
    ''' else to the row of the message that was selected before.
    ''' </summary>
    Public Shared Sub DisplayInbox(Optional ByVal ItemToEnsureIsVisible As ListViewItem = Nothing)
        Dim lvwItem As ListViewItem
        Dim SelectedObject As ListViewItem
        If Common.Forms.Main.lvwMessages.SelectedItems.Count > 0 Then
            SelectedObject = Common.Forms.Main.lvwMessages.SelectedItems(0)
        End If
        Common.Forms.Main.lvwMessages.Items.Clear()
        For Each thisMessage As DesktopNotify.Collections.Message In Management.Inbox
            lvwItem = New ListViewItem
            lvwItem.UseItemStyleForSubItems = False
            lvwItem.Text = thisMessage.Message.Replace(vbCrLf, " ")
            lvwItem.Tag = thisMessage
            ' Rows are matched to the old selection by the message object in Tag, because the old
            ' ListViewItem is gone after the Clear.
            If Not SelectedObject Is Nothing AndAlso SelectedObject.Tag Is thisMessage Then SelectedObject = lvwItem
            lvwItem.SubItems.Add(thisMessage.Friend.Name)
            lvwItem.SubItems.Add(thisMessage.Date.ToString)
            ' Subitems 0 to 3 are message text, sender, date and size; the colouring below sets
            ' all four because UseItemStyleForSubItems is False.
            lvwItem.SubItems.Add(thisMessage.Size.ToString & " B")
            If thisMessage.HasBeenRead = False Then
                ' Create bold font to indicate the item has not been read yet
                lvwItem.Font = New Font(Common.Forms.Main.lvwMessages.Font.FontFamily, Common.Forms.Main.lvwMessages.Font.Size, FontStyle.Bold, GraphicsUnit.Point)
            End If
            If DesktopNotify.Lists.Friends.IsFriend(thisMessage.Friend) = True Then
                ' Make item soft green if this friend is on the friend list
                lvwItem.BackColor = Color.FromArgb(220, 255, 220)
                lvwItem.SubItems(0).BackColor = lvwItem.BackColor
                lvwItem.SubItems(1).BackColor = lvwItem.BackColor
                lvwItem.SubItems(2).BackColor = lvwItem.BackColor
                lvwItem.SubItems(3).BackColor = lvwItem.BackColor
            End If
            ' This check runs after the friend check, so a sender on both lists is shown red.
            If DesktopNotify.Lists.Blacklist.IsBlackListed(thisMessage.Friend) = True Then
                ' Make item soft red if this friend is on the blacklist
                lvwItem.BackColor = Color.FromArgb(255, 220, 220)
                lvwItem.SubItems(0).BackColor = lvwItem.BackColor
                lvwItem.SubItems(1).BackColor = lvwItem.BackColor
                lvwItem.SubItems(2).BackColor = lvwItem.BackColor
                lvwItem.SubItems(3).BackColor = lvwItem.BackColor
            End If
            Common.Forms.Main.lvwMessages.Items.Add(lvwItem)
        Next
        If Not ItemToEnsureIsVisible Is Nothing Then
            ItemToEnsureIsVisible.EnsureVisible()
        ElseIf Not SelectedObject Is Nothing Then
            SelectedObject.EnsureVisible()
        End If
        ' The redraw drops the selection, so the buttons and context items follow it here.
        GUI.Feedback.SetMessageControlState()
    End Sub
#End Region
End Class
End Namespace
