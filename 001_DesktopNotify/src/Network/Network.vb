Imports System.Net.Sockets

Namespace Network
    Public Class Core
        ''' <summary>
        ''' Created the first time Core is used. Construction only prepares a listener on port 7070
        ''' of every local interface; nothing listens until Listen is called.
        ''' </summary>
        Public Shared Primary As New NetworkObject("Sample-Author")
    End Class

    ''' <summary>
    ''' Wraps one TCP listener and the background thread that accepts and reads its connections; the
    ''' two flags are how another thread asks that loop to stop.
    ''' </summary>
    Public Class NetworkObject

        Public Name As String = ""
        Public masterSocket As TcpListener
        Private mainThread As System.Threading.Thread
        ''' <summary>
        ''' Ends the accept loop at the top of its next pass.
        ''' </summary>
        Private doQuit As Boolean = False
        ''' <summary>
        ''' Also checked just before a queued connection is accepted, so a close request is honoured
        ''' even while a client is waiting; Close sets both flags.
        ''' </summary>
        Private forceQuit As Boolean = False

        ''' <summary>
        ''' Port 7070 is fixed here for both constructors, and the listener is not started.
        ''' </summary>
        Public Sub New()
            masterSocket = New TcpListener(System.Net.IPAddress.Any, 7070)
        End Sub

        Public Sub New(ByVal Name As String)
            Me.Name = Name
            masterSocket = New TcpListener(System.Net.IPAddress.Any, 7070)
        End Sub

        ''' <summary>
        ''' Must run before anything is accepted. It starts the listener, then hands the polling
        ''' loop to a thread below normal priority so that the UI thread keeps precedence.
        ''' </summary>
        Public Sub Listen()
            Try
                masterSocket.Start()
                Application.DoEvents()
                mainThread = New System.Threading.Thread(AddressOf Accept)
                mainThread.Priority = Threading.ThreadPriority.BelowNormal
                mainThread.Start()
            Catch ex As Exception
                MessageBox.Show("Error trying to get the master socket to listen." & vbNewLine & _
                "Is there another DesktopNotify running?", "Listen()", _
                 MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        ''' <summary>
        ''' Only sets flags. The loop notices them on its next pass, so a connection being read at
        ''' that moment is finished first, and the listener is stopped by the loop itself.
        ''' </summary>
        Public Sub Close()
            forceQuit = True
            doQuit = True
        End Sub

        ''' <summary>
        ''' Polls instead of blocking. AcceptSocket is only called once Pending reports a queued
        ''' connection, which lets the loop check the quit flags between clients. Clients are
        ''' handled one at a time: each is read, handed to RawMessage, then shut down.
        ''' </summary>
        Private Sub Accept()
            Dim bytes() As Byte
            Dim data As String
            ' The upper bound of 2048 gives a buffer of 2049 bytes, reused for every read.
            bytes = New Byte(2048) {}

            While Not doQuit
                Application.DoEvents()
                If forceQuit Then
                    Exit While
                End If

                ' When no connection is waiting, the loop simply goes round again.
                If masterSocket.Pending Then
                    Dim clientSocket As Socket
                    Dim bytesRead As Integer
                    Dim clientStream As NetworkStream

                    Try
                        If forceQuit Then
                            Exit While
                        End If
                    Catch ex As Exception
                        Exit Sub
                    End Try

                    clientSocket = masterSocket.AcceptSocket()
                    Try
                        clientStream = New NetworkStream(clientSocket, IO.FileAccess.ReadWrite)

                        ' The first read waits for data. Further reads happen only while bytes are
                        ' already buffered, so reading stops at the first pause in the stream
                        ' rather than when the connection closes. ASCII decoding turns each byte
                        ' above 127 into "?".
                        bytesRead = clientStream.Read(bytes, 0, bytes.Length)
                        While (bytesRead <> 0)
                            data &= System.Text.ASCIIEncoding.ASCII.GetString(bytes, 0, bytesRead)
                            If clientStream.DataAvailable Then
                                bytesRead = clientStream.Read(bytes, 0, bytes.Length)
                            Else
                                bytesRead = 0
                            End If
                        End While

                        ' The stream and socket are passed along so that RawMessage can reply on
                        ' the same connection before it is shut down here.
                        ProcessIncoming.RawMessage(data, clientStream, clientSocket)

                        data = ""
                        bytesRead = 0

                        clientSocket.Shutdown(SocketShutdown.Both)
                        Application.DoEvents()
                        clientSocket.Close()
                        Application.DoEvents()
                        clientSocket = Nothing
                    Catch ex As Exception
                        ' A client that drops its connection loses only its own message; listening
                        ' goes on.
                        data = ""
                        clientSocket.Close()
                    End Try
                End If
            End While

            ' Runs only after the loop ends, so the port is released from this thread.
            masterSocket.Stop()

        End Sub

    End Class

    Public Class ProcessIncoming

        ''' <summary>
        ''' Reads the request as key=value lines and fills a Message. Only if a header=notify line
        ''' appeared does it store the message in the "Default" folder and answer the sender with an
        ''' HTML page; any other request gets no reply.
        ''' </summary>
        Public Shared Sub RawMessage(ByVal Data As String, ByVal Stream As NetworkStream, ByVal Socket As Socket)
            Dim Lines() As String

            Dim Message As New Collections.Message
            Dim IsNotifyMessage As Boolean = False
            Dim haveReadMessage As Boolean = False

            ' Lines may end in CRLF, LF or CR alone; each becomes CRLF, the form that the message
            ' body below is cut from.
            Data = Data.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).Replace(vbLf, vbNewLine)
            ' Data with no line break at all is ignored.
            If Data.IndexOf(vbNewLine) = -1 Then
                Exit Sub
            Else
                ' Splitting on CR alone leaves every line after the first starting with LF. Key
                ' parsing strips that LF, while the message body keeps it as its line separator.
                Lines = Data.Split(vbCr)
            End If

            Dim index As Integer = 0
            For index = 0 To Lines.Length - 1

                ' Only the first "=" splits, so values may themselves contain "="; keys are
                ' matched regardless of case.
                Dim chkvals() As String = Lines(index).Replace(vbLf, "").Split(New Char() {"="c}, 2)

                If chkvals.Length > 1 Then
                    Select Case chkvals(0).ToLower
                        Case "username"
                            Message.Friend.Name = chkvals(1)
                        Case "email"
                            Message.Friend.Email = chkvals(1)
                            ' An address wrapped in square brackets is treated as no address.
                            If Message.Friend.Email.StartsWith("[") AndAlso Message.Friend.Email.EndsWith("]") Then
                                Message.Friend.Email = ""
                            End If

                        Case "header"
                            If chkvals(1).ToLower = "notify" Then
                                IsNotifyMessage = True
                            End If
                        Case "message"
                            ' From the message line on, every line is appended to the body,
                            ' including any later key=value line, which is still parsed as a field
                            ' as well.
                            haveReadMessage = True
                        Case "settings"
                            Message.Settings = chkvals(1)
                        Case "browser"
                            Message.Browser = chkvals(1)
                        Case "referrer"
                            Message.Referrer = chkvals(1)
                        Case "environment"
                            Message.Environment = chkvals(1)
                    End Select
                End If

                If haveReadMessage Then
                    Message.Message &= Lines(index)
                End If

            Next

            If IsNotifyMessage Then

                ' Worked example: the lines "header=notify", "message=hi" and "there" give the
                ' body LF+"message=hi"+LF+"there". Dropping the leading LF, turning LF into CRLF
                ' and cutting the 8-character "message=" prefix leaves "hi", CRLF, "there".
                If Message.Message.StartsWith(vbLf) Then Message.Message = Message.Message.Substring(1)
                If Message.Message.EndsWith(vbLf) Then Message.Message = Message.Message.Substring(0, Message.Message.Length - 1)
                Message.Message = Message.Message.Replace(vbLf, vbNewLine)

                ' The prefix test ignores case, matching how the "message" key was recognised.
                If Message.Message.ToLower.StartsWith("message=") Then
                    Message.Message = Message.Message.Substring(8) ' Remove the "message=" header
                End If

                Dim d As System.Net.IPEndPoint
                d = Socket.RemoteEndPoint
                ' The sender's address is taken from the socket, not from the request text.
                Message.Friend.IPAddress = System.Net.IPAddress.Parse(d.Address.ToString).ToString

                ' Check to see if we already have this message in the Message Box.
                ' If we do, send back a "OK, got it, but already have it in the Inbox" message

                If Not Network.ProcessIncoming.DoesMessageExist(Message) Then
                    ' Only new messages are filed. A duplicate is still answered, but with a
                    ' different reply, so the sender can tell the two cases apart.
                    Folders.Management.AddMessageToFolder(Message, "Default", True, True)
                    Network.ProcessIncoming.SendReply(Stream, Message, Enumerations.Message.Reply.OK)
                Else
                    Network.ProcessIncoming.SendReply(Stream, Message, Enumerations.Message.Reply.DuplicateMessage)
                End If
                ' The stream is closed here only for notify messages; Accept shuts down and closes
                ' the socket in every case.
                Stream.Close()
                Message = Nothing
            End If

        End Sub


        ''' <summary>
        ''' A duplicate is a message whose body, environment, IP address, referrer, settings and
        ''' size all equal those of a message in the Inbox. Sender name, email and browser are not
        ''' compared, and the first match ends the scan.
        ''' </summary>
        Public Shared Function DoesMessageExist(ByVal Message As Collections.Message) As Boolean
            For Each oMessage As Collections.Message In Folders.Management.Inbox
                If Message.Message = oMessage.Message Then
                    If Message.Environment = oMessage.Environment Then
                        If Message.IPAddress = oMessage.IPAddress Then
                            If Message.Referrer = oMessage.Referrer Then
                                If Message.Settings = oMessage.Settings Then
                                    If Message.Size = oMessage.Size Then
                                        Return True
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            Next
            Return False
        End Function

        ''' <summary>
        ''' Builds the whole page as one string, writes it as ASCII, then flushes so it reaches the
        ''' client before Accept shuts the socket down.
        ''' </summary>
        Private Shared Sub SendReply(ByVal Browser As NetworkStream, ByVal Message As Collections.Message, ByVal ReplyType As Enumerations.Message.Reply)
            Dim Reply As String = ""
            Reply &= "<HTML>" & vbNewLine
            Reply &= "  <HEAD>" & vbNewLine
            Reply &= "    <TITLE>DesktopNotify</TITLE>" & vbNewLine
            Reply &= "    <META HTTP-EQUIV=""Content-Type"" content=""text/html; charset=iso-8859-1"">" & vbNewLine
            Reply &= "    <META NAME=""Generator"" content=""DesktopNotify v" & Application.ProductVersion.ToString.Substring(0, 4) & " - http://www.author.example"">" & vbNewLine
            Reply &= "    <META NAME=""Resource-Type"" content=""Document"">" & vbNewLine
            Reply &= "    <META NAME=""Expires"" content=""0"">" & vbNewLine
            Reply &= "    <META NAME=""Pragma"" content=""no-cache"">" & vbNewLine
            Reply &= "    <META NAME=""Robots"" content=""NOINDEX,FOLLOW"">" & vbNewLine
            Reply &= "  </HEAD>" & vbNewLine
            Reply &= "" & vbNewLine
            Reply &= "  <BODY TEXT=#000000 BGCOLOR=#FFFFFF>" & vbNewLine
            Reply &= "" & vbNewLine
            Reply &= "    <FONT FACE=Tahoma Size=-1>" & vbNewLine
            Reply &= "      <strong>DesktopNotify v" & Application.ProductVersion.ToString.Substring(0, 4) & "</strong> <FONT SIZE=""1"">by <a href=""http://www.author.example/?from=desktopnotifyresult"" target=""_blank"" title=""Visit author.example .."">www.author.example</a></FONT><br>" & vbNewLine
            Select Case ReplyType
                Case Enumerations.Message.Reply.OK
                    ' The sender's name is HTML-encoded so that any markup in it shows as text.
                    ' Reply types other than these two add no line.
                    Reply &= "      Thank you " & System.Net.WebUtility.HtmlEncode(Message.Friend.Name) & " for your message, it was received successfully.<br><br>" & vbNewLine
                Case Enumerations.Message.Reply.DuplicateMessage
                    Reply &= "      " & System.Net.WebUtility.HtmlEncode(Message.Friend.Name) & ", a copy of the message you have sent already exists in the message box.<br><br>" & vbNewLine
            End Select
            Reply &= "    </FONT>" & vbNewLine
            Reply &= "" & vbNewLine
            Reply &= "  </BODY>" & vbNewLine
            Reply &= "</HTML>" & vbNewLine
            Browser.Write(System.Text.ASCIIEncoding.ASCII.GetBytes(Reply), 0, Reply.Length)
            Browser.Flush()

        End Sub

        ''' <summary>
        ''' Parses an &amp;-separated key=value string and files the result straight into "Default",
        ''' without the duplicate check or any reply.
        ''' </summary>
        Private Shared Sub NewMessage(ByVal Data As String)

            Dim tmpHTMLName As String = VellaZa.String.Parse.GetValue(Data, "name", "&", "=") ' Name into message
            Dim tmpHTMLMessage As String = VellaZa.String.Parse.GetValue(Data, "message", "&", "=") ' Message
            Dim tmpHTMLBrowser As String = VellaZa.String.Parse.GetValue(Data, "browser", "&", "=") ' Browser 
            Dim tmpHTMLEnvironment As String = VellaZa.String.Parse.GetValue(Data, "environment", "&", "=") ' Environment
            Dim tmpHTMLSettings As String = VellaZa.String.Parse.GetValue(Data, "settings", "&", "=") ' Settings
            Dim tmpHTMLIPAddress As String = VellaZa.String.Parse.GetValue(Data, "IP", "&", "=") ' IP Address


            Dim tmpMessage As New Collections.Message
            tmpMessage.Friend.Name = tmpHTMLName
            tmpMessage.Message = tmpHTMLMessage
            tmpMessage.Browser = tmpHTMLBrowser
            tmpMessage.Environment = tmpHTMLEnvironment
            tmpMessage.IPAddress = tmpHTMLIPAddress
            tmpMessage.Settings = tmpHTMLSettings

            Folders.Management.AddMessageToFolder(tmpMessage, "Default", True, True)

        End Sub

    End Class

End Namespace
