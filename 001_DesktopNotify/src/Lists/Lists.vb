Namespace Lists


    Public Class Blacklist

        ''' <summary>
        ''' Shared by the whole program; 64 is only the starting capacity, and the list grows past
        ''' it.
        ''' </summary>
        Public Shared List As New ArrayList(64)

        ''' <summary>
        ''' Contains uses the element's Equals, so an entry equal to one already held is ignored
        ''' instead of being added twice.
        ''' </summary>
        Public Shared Sub Add(ByVal newBlacklist As Collections.Friend)
            If List.Contains(newBlacklist) Then Exit Sub
            List.Add(newBlacklist)
        End Sub

        Public Shared Sub Remove(ByVal thisBlacklist As Collections.Friend)
            If Not List.Contains(thisBlacklist) Then Exit Sub
            List.Remove(thisBlacklist)
        End Sub

        Public Shared Sub Clear()
            List.Clear()
        End Sub

        ''' <summary>
        ''' A missing file returns at once and leaves the current list untouched; an existing file
        ''' replaces the list wholesale. Each line holds tab-separated NAME= and IPADDRESS= pairs,
        ''' which is the format Save writes, and each parsed entry goes through Add.
        ''' </summary>
        Public Shared Sub Load()
            Dim str As String
            Dim file As New System.IO.FileInfo(DesktopNotify.Common.Locations.File.Blacklist)
            If Not file.Exists Then file = Nothing : Exit Sub

            Dim reader As IO.TextReader = IO.File.OpenText(DesktopNotify.Common.Locations.File.Blacklist)

            List.Clear()
            Do While reader.Peek <> -1
                str = reader.ReadLine
                ' Blank lines are skipped rather than producing an entry with empty fields.
                If str.Length > 0 Then
                    Dim newFriend As New Collections.Friend
                    newFriend.Name = VellaZa.String.Parse.GetValue(str, "NAME", vbTab, "=")
                    newFriend.IPAddress = VellaZa.String.Parse.GetValue(str, "IPADDRESS", vbTab, "=")
                    Add(newFriend)
                End If
            Loop
            reader.Close()

        End Sub

        ''' <summary>
        ''' CreateText overwrites the whole file, so the file afterwards holds exactly the current
        ''' list. For example, an entry named Sample is written as NAME=Sample, a tab, then
        ''' IPADDRESS= and its address.
        ''' </summary>
        Public Shared Sub Save()
            Dim writer As IO.TextWriter = IO.File.CreateText(Common.Locations.File.Blacklist)
            For Each thisBlacklist As Collections.Friend In List
                writer.WriteLine("NAME=" & thisBlacklist.Name & vbTab & "IPADDRESS=" & thisBlacklist.IPAddress)
            Next
            writer.Flush()
            writer.Close()
        End Sub

        ''' <summary>
        ''' Matches on Name alone, so an entry counts as blacklisted whatever its IP address; the
        ''' first match ends the scan.
        ''' </summary>
        Public Shared Function IsBlackListed(ByVal thisBL As Collections.Friend) As Boolean
            For Each tmpFriend As Collections.Friend In List
                If tmpFriend.Name = thisBL.Name Then Return True
            Next
            Return False
        End Function
    End Class

    Public Class Friends

        ''' <summary>
        ''' The same shared, growable list as Blacklist, but for friends, loaded from and saved to
        ''' its own file.
        ''' </summary>
        Public Shared List As New ArrayList(64)

        Public Shared Sub Add(ByVal newFriend As Collections.Friend)
            If List.Contains(newFriend) Then Exit Sub
            List.Add(newFriend)
        End Sub

        Public Shared Sub Remove(ByVal thisFriend As Collections.Friend)
            If Not List.Contains(thisFriend) Then Exit Sub
            List.Remove(thisFriend)
        End Sub

        Public Shared Sub Clear()
            List.Clear()
        End Sub

        ''' <summary>
        ''' Follows the same rules as Blacklist.Load. If there is no file, the list is left as it
        ''' is; otherwise the list is cleared and refilled from the tab-separated NAME= and
        ''' IPADDRESS= lines, with blank lines skipped.
        ''' </summary>
        Public Shared Sub Load()
            Dim str As String
            Dim file As New System.IO.FileInfo(DesktopNotify.Common.Locations.File.Friends)
            If Not file.Exists Then file = Nothing : Exit Sub


            Dim reader As IO.TextReader = IO.File.OpenText(DesktopNotify.Common.Locations.File.Friends)

            List.Clear()
            Do While reader.Peek <> -1
                str = reader.ReadLine
                If str.Length > 0 Then
                    Dim newFriend As New Collections.Friend
                    newFriend.Name = VellaZa.String.Parse.GetValue(str, "NAME", vbTab, "=")
                    newFriend.IPAddress = VellaZa.String.Parse.GetValue(str, "IPADDRESS", vbTab, "=")
                    Add(newFriend)
                End If
            Loop
            reader.Close()

        End Sub

        ''' <summary>
        ''' Rewrites the friends file in full, one line per entry, in the format Load reads back.
        ''' </summary>
        Public Shared Sub Save()
            Dim writer As IO.TextWriter = IO.File.CreateText(Common.Locations.File.Friends)
            For Each newFriend As Collections.Friend In List
                writer.WriteLine("NAME=" & newFriend.Name & vbTab & "IPADDRESS=" & newFriend.IPAddress)
            Next
            writer.Flush()
            writer.Close()
        End Sub

        ''' <summary>
        ''' As in IsBlackListed, only the Name is compared, and the first match wins.
        ''' </summary>
        Public Shared Function IsFriend(ByVal thisFriend As Collections.Friend) As Boolean
            For Each tmpFriend As Collections.Friend In List
                If tmpFriend.Name = thisFriend.Name Then Return True
            Next
            Return False
        End Function

    End Class

End Namespace
