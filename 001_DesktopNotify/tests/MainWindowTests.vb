Imports DesktopNotify.Collections
Imports DesktopNotify.Folders

''' <summary>
''' One test a job of the main window, each through the real frmMain and its listener.
''' </summary>
<TestCaseOrderer("DesktopNotify.Tests.InDeclarationOrder", "DesktopNotify.Tests")>
Public Class MainWindowTests : Implements IClassFixture(Of Program)

    ''' <summary>
    ''' Reads Common.Forms.Main afresh on each use through Program.Main, so once the last test
    ''' builds a new frmMain the same property reaches the new window. The tests run in declaration
    ''' order under InDeclarationOrder and share the one window built by the Program fixture, so
    ''' each test starts from the state the earlier ones left.
    ''' </summary>
    Private ReadOnly Property Main() As DesktopNotify.Forms.frmMain
        Get
            Return Program.Main
        End Get
    End Property

    <Fact>
    Public Sub StartShowsTheNoticeOnceTheTreeAndListens()
        ' Gui.Seen gets a caption each time Gui.Answer replies to a shown form. The fixture queued
        ' one "Listening" answer, so exactly one entry shows the notice came up once while the
        ' window started.
        Assert.Equal(1, Gui.Seen.FindAll(Function(Caption) Caption = "Listening").Count)
        ' Showing the notice also records it in the settings file, so "First Time Listen" reads
        ' True rather than the False default.
        Assert.True(VellaZa.IO.File.INI.ReadBoolean("Messages", "First Time Listen", False, Common.Locations.File.Settings))
        ' The first root node is "Websites" and its first child is "Default", the folder whose
        ' inbox is saved in Default.txt.
        Assert.Equal("Websites/Default", Gui.Get(Function() Main.tvwFolders.Nodes(0).Text & "/" & Main.tvwFolders.Nodes(0).Nodes(0).Text))
        Assert.NotNull(Gui.Get(Function() Main.NotifyIcon.Icon))
        ' Posts over HTTP to the listener on port 7070. A reply containing "Thank you" shows the
        ' window is already listening after start-up.
        Assert.Contains("Thank you", Program.Post(Program.Visitor("Start", "up")))
    End Sub

    <Fact>
    Public Sub ReceiveShowsSavesAndRepliesOnce()
        ' With no names, Receive only empties the lists and the inbox.
        Program.Receive()
        ' The "[your email]" placeholder is saved as an empty address, as the EMAIL= check below
        ' shows.
        Dim Body As String = Program.Visitor("Bob", "Hello there" & vbCrLf & "second line", "[your email]")
        ' The same body is posted twice. The first post is thanked by name, the second is told a
        ' copy already exists, and the list keeps one item.
        Assert.Contains("Thank you Bob for your message", Program.Post(Body))
        Assert.Contains("Bob, a copy of the message you have sent already exists in the message box.", Program.Post(Body))
        Assert.Equal(1, Gui.Get(Function() Main.lvwMessages.Items.Count))
        ' A new message is unread and is shown in bold.
        Assert.True(Gui.Get(Function() Main.lvwMessages.Items(0).Font.Bold))
        ' The size column counts the message's characters: "Hello there" (11) + CRLF (2) + "second
        ' line" (11) = 24, shown as "24 B".
        Assert.Equal("24 B", Gui.Get(Function() Main.lvwMessages.Items(0).SubItems(3).Text))
        Dim Saved As String = Program.Inbox()
        ' Fields are saved on one line, separated by tabs, with the CRLF inside the message stored
        ' as %CRLF%.
        Assert.Contains("FROM=Bob" & vbTab & "EMAIL=" & vbTab & "MESSAGE=Hello there%CRLF%second line", Saved)
        ' The address comes from the loopback connection the test posts over.
        Assert.Contains("IPADDRESS=127.0.0.1", Saved)
        Assert.Contains("REFERRER=http://site.example/page", Saved)
    End Sub

    <Fact>
    Public Sub ReceiveIgnoresAPostWithoutTheNotifyHeaderOrALineBreak()
        Program.Receive()
        ' Only the header field is changed, so the empty reply and empty list come from the header
        ' check alone.
        Assert.Equal("", Program.Post(Program.Visitor("Nobody", "x").Replace("header=notify", "header=other")))
        ' With AsHttp False, the bare text goes out with no line break and no HTTP request line,
        ' and the listener answers nothing.
        Assert.Equal("", Program.Post("header=notify", False))
        Assert.Equal(0, Gui.Get(Function() Main.lvwMessages.Items.Count))
    End Sub

    <Fact>
    Public Sub ReceiveTakesEveryLineBreakValuesWithEqualsNoMessageAndOutlivesADroppedClient()
        Program.Receive()
        ' LingerOption(True, 0) makes the close at the end of Using reset the connection instead
        ' of closing it gracefully. The posts that follow must still be answered.
        Using Dropped As New Net.Sockets.TcpClient("127.0.0.1", 7070)
            Dropped.LingerState = New Net.Sockets.LingerOption(True, 0)
            Dim Request As Byte() = Text.Encoding.ASCII.GetBytes(Program.Visitor("Gone", "bye"))
            Dropped.GetStream.Write(Request, 0, Request.Length)
        End Using
        ' This post uses line breaks of LF only, and a referrer value that holds its own "=",
        ' which must survive whole.
        Assert.Contains("Thank you Lf", Program.Post(Program.Visitor("Lf", "one" & vbLf & "two").Replace(vbCrLf, vbLf).Replace("page", "page?a=1")))
        ' This post uses line breaks of CR only.
        Assert.Contains("Thank you Cr", Program.Post(Program.Visitor("Cr", "Hi").Replace(vbCrLf, vbCr)))
        ' This post has no message field at all. It is still thanked, and saved with an empty
        ' MESSAGE.
        Assert.Contains("Thank you None", Program.Post("header=notify" & vbCrLf & "username=None" & vbCrLf))
        Dim Saved As String = Program.Inbox()
        ' The trailing tab in each check pins where the field ends, so a longer saved value would
        ' fail it.
        Assert.Contains("FROM=Lf" & vbTab & "EMAIL=" & vbTab & "MESSAGE=one%CRLF%two" & vbTab, Saved)
        Assert.Contains("REFERRER=http://site.example/page?a=1" & vbTab, Saved)
        Assert.Contains("FROM=Cr" & vbTab & "EMAIL=" & vbTab & "MESSAGE=Hi" & vbTab, Saved)
        Assert.Contains("FROM=None" & vbTab & "EMAIL=" & vbTab & "MESSAGE=" & vbTab, Saved)
    End Sub

    <Fact>
    Public Sub ViewShowsMarksReadAndFollowsTheSelection()
        Program.Receive("Vic", "Wes")
        ' Double-clicking the selected first item opens the viewer. Gui.Raise calls the control's
        ' protected OnDoubleClick on the forms thread.
        Program.Select(0)
        Gui.Raise(Main.lvwMessages, "OnDoubleClick", EventArgs.Empty)
        Dim Viewer As DesktopNotify.Forms.frmViewMessage = Common.Forms.ViewMessage
        ' Each viewer field shows the posted value, and the status reads Normal.
        Assert.Equal("Vic|Vic@example.com|127.0.0.1|Linux|Firefox|http://site.example/page|Hi from Vic|Normal",
                     Gui.Get(Function() String.Join("|", Viewer.labName.Text, Viewer.lnkEmail.Text, Viewer.labIP.Text, Viewer.labEnvironment.Text,
                                                    Viewer.labBrowser.Text, Viewer.labReferrer.Text, Viewer.txtMessage.Text, Viewer.labStatus.Text)))
        Assert.False(Gui.Get(Function() Main.lvwMessages.Items(0).Font.Bold))
        ' Viewing marks the message read. The item loses its bold, and its saved record, first in
        ' the file, starts with STATE=-1, the same flag the disk loader reads as read.
        Assert.StartsWith("STATE=-1" & vbTab & "FROM=Vic", Program.Inbox())
        Program.Select(1)
        ' Changing the selection while the viewer is open loads the new message into the same
        ' viewer.
        Assert.Equal("Wes", Gui.Get(Function() Viewer.labName.Text))
        ' An Escape key-up in the message box closes the viewer, and closing it clears
        ' Common.Forms.ViewMessage.
        Gui.Raise(Viewer.txtMessage, "OnKeyUp", New KeyEventArgs(Keys.Escape))
        Assert.Null(Common.Forms.ViewMessage)
    End Sub

    <Fact>
    Public Sub EditAsksToSaveTheChangedText()
        Program.Receive("Ed")
        Program.Select(0)
        ' Gui.Run returns after the click, so the viewer is open without being modal and the test
        ' can edit it next.
        Gui.Run(Sub() Main.ctxMessagesContext_ViewMessage.PerformClick())
        ' The answer is queued before Close because the "Message Changed" box is modal. Gui.Run
        ' blocks until the box ends, and only Gui's timer, ticking on the forms thread inside the
        ' modal loop, can answer it.
        Gui.OnDialog("Message Changed", DialogResult.No)
        Gui.Run(Sub()
                    Common.Forms.ViewMessage.txtMessage.Text = "Not kept"
                    Common.Forms.ViewMessage.cmdClose.PerformClick()
                End Sub)
        ' Answering No leaves the saved text as it was posted.
        Assert.Contains("MESSAGE=Hi from Ed" & vbTab, Program.Inbox())
        Program.Select(0)
        Gui.Run(Sub() Main.ctxMessagesContext_ViewMessage.PerformClick())
        Gui.OnDialog("Message Changed", DialogResult.Yes)
        Gui.Run(Sub()
                    Common.Forms.ViewMessage.txtMessage.Text = "Edited" & vbCrLf & "twice"
                    Common.Forms.ViewMessage.cmdClose.PerformClick()
                End Sub)
        ' Answering Yes saves the edit, with its CRLF stored as %CRLF%.
        Assert.Contains("MESSAGE=Edited%CRLF%twice" & vbTab, Program.Inbox())
        ' The size follows the edit: "Edited" (6) + CRLF (2) + "twice" (5) = 13.
        Assert.Equal("13 B", Gui.Get(Function() Main.lvwMessages.Items(0).SubItems(3).Text))
        Assert.Null(Common.Forms.ViewMessage)
    End Sub

    <Fact>
    Public Sub MarkAsReadAndUnreadFollowTheSelection()
        Program.Receive("Mo", "Ma")
        Program.Select(0, 1)
        Gui.Run(Sub() Main.ctxMessagesContext_MarkAsRead.PerformClick())
        ' Or of the two flags is False only when neither item is bold.
        Assert.False(Gui.Get(Function() Main.lvwMessages.Items(0).Font.Bold Or Main.lvwMessages.Items(1).Font.Bold))
        ' Splitting on "STATE=-1" gives one more piece than there are matches, so 3 pieces mean 2
        ' read records.
        Assert.Equal(2, Program.Inbox().Split({"STATE=-1"}, StringSplitOptions.None).Length - 1)
        Program.Select(1)
        ' Marking the second item unread makes it bold again and saves STATE=0.
        Gui.Run(Sub() Main.ctxContextMessages_MarkAsUnread.PerformClick())
        Assert.True(Gui.Get(Function() Main.lvwMessages.Items(1).Font.Bold))
        Assert.Contains("STATE=0" & vbTab & "FROM=Ma", Program.Inbox())
    End Sub

    <Fact>
    Public Sub DeleteSelectedContextAndAllAfterConfirmation()
        Program.Receive("D1", "D2", "D3", "D4")
        ' Passing no indexes clears the selection.
        Program.Select()
        ' With nothing selected, both delete-selection commands are off while Delete All stays on.
        Assert.Equal("False False True", Gui.Get(Function() Main.cmdDeleteSelected.Enabled & " " & Main.ctxMessagesContext_DeleteMessage.Enabled & " " & Main.cmdDeleteAll.Enabled))
        Program.Select(0, 1)
        Assert.True(Gui.Get(Function() Main.cmdDeleteSelected.Enabled And Main.ctxMessagesContext_DeleteMessage.Enabled))
        ' No dialog answer is queued for this delete, unlike Delete All below.
        Gui.Run(Sub() Main.cmdDeleteSelected.PerformClick())
        ' D1 and D2 are gone, so index 0 now holds D3. Deleting it from the context menu leaves D4
        ' first.
        Program.Select(0)
        Gui.Run(Sub() Main.ctxMessagesContext_DeleteMessage.PerformClick())
        Assert.Equal("D4", Gui.Get(Function() Main.lvwMessages.Items(0).SubItems(1).Text))
        Assert.DoesNotContain("FROM=D3", Program.Inbox())
        ' Answering No keeps every message.
        Gui.OnDialog("Delete All Messages", DialogResult.No)
        Gui.Run(Sub() Main.cmdDeleteAll.PerformClick())
        Assert.Contains("FROM=D4", Program.Inbox())
        ' Answering Yes empties both the list and Default.txt, and Delete All turns itself off.
        Gui.OnDialog("Delete All Messages", DialogResult.Yes)
        Gui.Run(Sub() Main.cmdDeleteAll.PerformClick())
        Assert.Equal("", Program.Inbox())
        Assert.Equal("0 False", Gui.Get(Function() Main.lvwMessages.Items.Count & " " & Main.cmdDeleteAll.Enabled))
    End Sub

    <Fact>
    Public Sub ListManagementSavesColoursAndKeepsANameInBothListsAFriend()
        Program.Receive("Alice", "Bob", "Eve")
        Gui.Run(Sub() Main.ctxMenu_ListManagement.PerformClick())
        Gui.Run(Sub()
                    ' Each box holds one name per line, and Bob is entered in both lists.
                    Common.Forms.ListManagement.txtFriends.Text = "Alice" & vbCrLf & "Bob"
                    ' The trailing CRLF adds no empty entry, so the blacklist file gets Eve alone.
                    Common.Forms.ListManagement.txtBlacklist.Text = "Bob" & vbCrLf & "Eve" & vbCrLf
                    Common.Forms.ListManagement.cmdClose.PerformClick()
                End Sub)
        Assert.Null(Common.Forms.ListManagement)
        ' Bob, entered in both lists, is kept in the friends file and dropped from the blacklist.
        ' Each saved line has an empty IPADDRESS.
        Assert.Equal({"NAME=Alice" & vbTab & "IPADDRESS=", "NAME=Bob" & vbTab & "IPADDRESS="}, System.IO.File.ReadAllLines(Common.Locations.File.Friends))
        Assert.Equal({"NAME=Eve" & vbTab & "IPADDRESS="}, System.IO.File.ReadAllLines(Common.Locations.File.Blacklist))
        ' This reads the hex of each size cell's background. Alice and Bob share one colour, and
        ' Eve, on the blacklist, gets another.
        Assert.Equal("FFDCFFDC|FFDCFFDC|FFFFDCDC", Gui.Get(Function() String.Join("|", Main.lvwMessages.Items.Cast(Of ListViewItem).Select(Function(Item) Hex(Item.SubItems(3).BackColor.ToArgb)))))
        ' Clearing and reloading from Friends.txt shows that the saved file, not only the list in
        ' memory, holds the two friends.
        DesktopNotify.Lists.Friends.Clear()
        DesktopNotify.Lists.Friends.Load()
        Assert.Equal(2, DesktopNotify.Lists.Friends.List.Count)
        Gui.Run(Sub() Main.ctxMenu_ListManagement.PerformClick())
        Gui.Run(Sub()
                    ' Moving Eve to friends, with an empty blacklist, adds her to the friends
                    ' file.
                    Common.Forms.ListManagement.txtFriends.Text = "Alice" & vbCrLf & "Bob" & vbCrLf & "Eve"
                    Common.Forms.ListManagement.txtBlacklist.Text = ""
                    Common.Forms.ListManagement.cmdClose.PerformClick()
                End Sub)
        Assert.Contains("NAME=Eve" & vbTab & "IPADDRESS=", System.IO.File.ReadAllLines(Common.Locations.File.Friends))
    End Sub

    <Fact>
    Public Sub RegisterOpensFromTheMenuAndRefusesWhatIsNotTheSerial()
        ' Register opens as a modal form, so the click goes through Gui.Post, which returns before
        ' the click runs. WaitFor then polls every 50 ms, for up to 10 seconds, until the form is
        ' visible.
        Gui.Post(Sub() Main.ctxMenu_Register.PerformClick())
        Gui.WaitFor(Function() Common.Forms.Register IsNot Nothing AndAlso Common.Forms.Register.Visible)
        ' Closing the form ends its modal loop, and closing clears Common.Forms.Register.
        Gui.Run(Sub() Common.Forms.Register.Close())
        Assert.Null(Common.Forms.Register)
        ' DoRegistration takes no arguments. A fresh form, never shown, is assigned to
        ' Common.Forms.Register, and the name and serial for each attempt are set on it below.
        Dim Register As New DesktopNotify.Forms.frmRegister
        Common.Forms.Register = Register
        ' A well-formed serial that does not match fails, and so does a padded name with a wrong
        ' serial. An empty serial, or an empty name, gives its own result; the empty name gives it
        ' even when a serial is given.
        For Each Attempt As String() In {({"Jane Sample", "0123456789ABCDEF0123456789ABCDEF", "Failure"}),
                                         ({" Jane Sample ", "WRONG", "Failure"}),
                                         ({"Jane", "", "NoSerialSpecified"}),
                                         ({"", "WRONG", "NoNameSpecified"})}
            Register.txtName.Text = Attempt(0)
            Register.txtSerial.Text = Attempt(1)
            Assert.Equal(Attempt(2), DesktopNotify.Common.Registration.DoRegistration().ToString)
        Next
        ' The serial box is left empty after the last failed attempt.
        Assert.Equal("", Register.txtSerial.Text)
        Register.Dispose()
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersionAndCloses()
        ' About is also modal, so it is opened with Post and awaited with WaitFor.
        Gui.Post(Sub() Main.ctxMenu_About.PerformClick())
        Gui.WaitFor(Function() Common.Forms.About IsNot Nothing AndAlso Common.Forms.About.Visible)
        ' The pattern wants some text, a space, then "v" and a digit.
        Assert.Matches("^.+ v\d", Gui.Get(Function() Common.Forms.About.labVersion.Text))
        Gui.Run(Sub() Common.Forms.About.cmdClose.PerformClick())
        Assert.Null(Common.Forms.About)
    End Sub

    <Fact>
    Public Sub HideAndShowWithTheTrayAlertUntilTheWindowIsSeen()
        Program.Receive()
        ' Hiding the window renames the tray command to Show Window.
        Gui.Run(Sub() Main.cmdHide.PerformClick())
        Assert.Equal("False Show Window", Gui.Get(Function() Main.Visible & " " & Main.ctxSystray_ShowHide.Text))
        Program.Post(Program.Visitor("Tray", "ping"))
        ' The post arrives while the window is hidden. The wait gives the listener time to take it
        ' before the tray timer is checked.
        Threading.Thread.Sleep(1500)
        Assert.True(Gui.Get(Function() Main.tmrSystray.Enabled))
        Gui.Run(Sub() Main.ctxSystray_ShowHide.PerformClick())
        Assert.Equal("True Hide Window", Gui.Get(Function() Main.Visible & " " & Main.ctxSystray_ShowHide.Text))
        ' Showing the window turns the tray timer off, which WaitFor polls for.
        Gui.WaitFor(Function() Not Main.tmrSystray.Enabled)
        ' NotifyIcon_MouseUp is frmMain's own handler, so it is looked up on frmMain; Gui.Raise
        ' searches only Control.
        Dim LeftClick As Reflection.MethodInfo = GetType(DesktopNotify.Forms.frmMain).GetMethod("NotifyIcon_MouseUp", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        Gui.Run(Sub() LeftClick.Invoke(Main, {Main.NotifyIcon, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)}))
        ' Each left click on the tray icon toggles the window: the first hides it and the second
        ' shows it again.
        Assert.Equal("False Show Window", Gui.Get(Function() Main.Visible & " " & Main.ctxSystray_ShowHide.Text))
        Gui.Run(Sub() LeftClick.Invoke(Main, {Main.NotifyIcon, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)}))
        Assert.True(Gui.Get(Function() Main.Visible))
    End Sub

    <Fact>
    Public Sub FolderTreeRightClickTellsOfTheDefaultWebsite()
        ' The "Default" box is modal and Gui.Raise blocks until it closes, so its answer is queued
        ' first.
        Gui.OnDialog("Default", DialogResult.OK)
        Gui.Raise(Main.tvwFolders, "OnMouseUp", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
        ' The newest caption Gui answered is "Default".
        Assert.Equal("Default", Gui.Seen(Gui.Seen.Count - 1))
    End Sub

    <Fact>
    Public Sub InboxOnDiskLoadsUntilABadDate()
        ' The date is written with Date.ToString in the current culture, which the loader reads
        ' back.
        Dim Good As String = "STATE=-1" & vbTab & "FROM=Ann" & vbTab & "MESSAGE=one%CRLF%two" & vbTab & "DATE=" & New Date(2020, 1, 2).ToString
        ' The five lines are read, blank, unread, unreadable date, and read.
        System.IO.File.WriteAllLines(System.IO.Path.Combine(Program.Folder, "Default.txt"), {Good, "", Good.Replace("STATE=-1", "STATE=0"), Good.Replace("DATE=", "DATE=never"), Good})
        Gui.Run(Sub() Management.LoadFolderFromDisk("Default"))
        ' Only two messages load. The blank line adds none, and loading stops at the bad date, so
        ' the fifth line is never read.
        Assert.Equal(2, Management.Inbox.Count)
        Dim First As Message = Management.Inbox(0)
        Assert.True(First.HasBeenRead)
        ' STATE=0 loads as unread.
        Assert.False(CType(Management.Inbox(1), Message).HasBeenRead)
        ' %CRLF% is turned back into CRLF on load.
        Assert.Equal("one" & vbCrLf & "two", First.Message)
        Assert.Equal(New Date(2020, 1, 2), First.Date)
        ' The bad date's error is shown in the exception form rather than thrown back to the test.
        Dim Shown As String = Gui.Get(Function() Common.Forms.Exception.txtError.Text)
        Assert.StartsWith("TRAPPED MESSAGE" & vbCrLf & "    Error while trying to load DEFAULT folder.", Shown)
        Assert.Contains("STACKTRACE", Shown)
        Gui.Run(Sub() Common.Forms.Exception.cmdClose.PerformClick())
        Assert.Null(Common.Forms.Exception)
    End Sub

    <Fact>
    Public Sub ExitSavesTheWindowAndTheNextStartRestoresIt()
        Gui.Run(Sub()
                    Main.WindowState = FormWindowState.Normal
                    Main.SetBounds(40, 30, 700, 400)
                    Main.lvwMessages.Columns(1).Width = 155
                    ' Exit saves the window's size and the column widths to the settings file.
                    Main.cmdExit.PerformClick()
                End Sub)
        Dim Settings As String = Common.Locations.File.Settings
        Assert.Equal(700, VellaZa.IO.File.INI.ReadInteger("Interface - Window Metrics", "Width", 0, Settings))
        Assert.Equal(155, VellaZa.IO.File.INI.ReadInteger("Interface - lvwMessages Column Widths", "lvwMessages(1).Width", 0, Settings))
        ' The tray icon is hidden once the program exits.
        Assert.False(Gui.Get(Function() Main.NotifyIcon.Visible))
        Gui.Run(Sub()
                    ' A new frmMain reads those settings back as it loads.
                    Common.Forms.Main = New DesktopNotify.Forms.frmMain
                    Common.Forms.Main.Show()
                End Sub)
        ' Left 40, width 700, height 400 and column width 155 are the values set before exit.
        Assert.Equal("40 700 400 155", Gui.Get(Function() Main.Left & " " & Main.Width & " " & Main.Height & " " & Main.lvwMessages.Columns(1).Width))
        Gui.Run(Sub() Main.Close())
    End Sub

End Class
