''' <summary>
''' The program as Common.Startup joins it: the real frmMain, shown once for all the tests, with
''' its settings folder pointed at the tests' output folder and emptied first.
''' </summary>
Public Class Program

    Public Shared ReadOnly Folder As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Settings")

    Public Sub New()
        Gui.Run(Sub()
                    Common.Locations.Path.Settings = Folder
                    Common.Locations.Path.Images = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data", "Images")
                End Sub)
        For Each Name As String In {"Settings.ini", "Default.txt", "Friends.txt", "Blacklist.txt"}
            IO.File.Delete(IO.Path.Combine(Folder, Name))
        Next
        Gui.OnDialog("Listening", DialogResult.OK)
        Gui.Run(Sub()
                    Common.Forms.Main = New DesktopNotify.Forms.frmMain
                    Common.Forms.Main.Show()
                End Sub)
    End Sub

    Public Shared ReadOnly Property Main() As DesktopNotify.Forms.frmMain
        Get
            Return Common.Forms.Main
        End Get
    End Property

    Public Shared Function Inbox() As String
        Return IO.File.ReadAllText(IO.Path.Combine(Folder, "Default.txt"))
    End Function

    ''' <summary>
    ''' A browser's text/plain form post, with the message last.
    ''' </summary>
    Public Shared Function Visitor(ByVal Name As String, ByVal Text As String, Optional ByVal Email As String = "") As String
        Return "header=notify" & vbCrLf & "username=" & Name & vbCrLf & "email=" & Email & vbCrLf & "browser=Firefox" & vbCrLf & _
               "environment=Linux" & vbCrLf & "referrer=http://site.example/page" & vbCrLf & "settings=1280x1024" & vbCrLf & "message=" & Text & vbCrLf
    End Function

    ''' <summary>
    ''' Posts Body to the listener on this machine, as a browser does unless AsHttp is False, and
    ''' gives back its reply.
    ''' </summary>
    Public Shared Function Post(ByVal Body As String, Optional ByVal AsHttp As Boolean = True) As String
        If AsHttp Then Body = "POST / HTTP/1.1" & vbCrLf & "Host: 127.0.0.1:7070" & vbCrLf & "Content-Type: text/plain" & vbCrLf & _
            "Content-Length: " & Body.Length & vbCrLf & vbCrLf & Body
        Using Client As New Net.Sockets.TcpClient("127.0.0.1", 7070)
            Dim Request As Byte() = Text.Encoding.ASCII.GetBytes(Body)
            Client.GetStream.Write(Request, 0, Request.Length)
            Return New IO.StreamReader(Client.GetStream).ReadToEnd
        End Using
    End Function

    ''' <summary>
    ''' Empties the inbox and the lists, then posts one message per name, from name@example.com.
    ''' </summary>
    Public Shared Sub Receive(ParamArray Names As String())
        Gui.Run(Sub()
                    DesktopNotify.Lists.Friends.Clear()
                    DesktopNotify.Lists.Blacklist.Clear()
                    DesktopNotify.Folders.Management.ClearFolder()
                End Sub)
        For Each Name As String In Names
            Post(Visitor(Name, "Hi from " & Name, Name & "@example.com"))
        Next
    End Sub

    Public Shared Sub [Select](ParamArray Indexes As Integer())
        Gui.Run(Sub()
                    For Each Item As ListViewItem In Main.lvwMessages.Items
                        Item.Selected = Indexes.Contains(Item.Index)
                    Next
                End Sub)
    End Sub

End Class

''' <summary>
''' Runs the tests in the order that they are written in, so that Exit comes last.
''' </summary>
Public Class InDeclarationOrder : Implements Xunit.Sdk.ITestCaseOrderer
    Public Function OrderTestCases(Of T As Xunit.Abstractions.ITestCase)(ByVal Cases As IEnumerable(Of T)) As IEnumerable(Of T) Implements Xunit.Sdk.ITestCaseOrderer.OrderTestCases
        Return Cases.OrderBy(Function(Test) DirectCast(Test.TestMethod.Method, Xunit.Abstractions.IReflectionMethodInfo).MethodInfo.MetadataToken)
    End Function
End Class
