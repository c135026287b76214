Namespace [String]

    Public Class Parse

        ''' <summary>
        ''' Gives the value of Key in Data, whose pairs are split by Separator and joined to their
        ''' keys by the first Assigner, so a value may hold the assigner itself. For example, the key
        ''' "FROM" in "STATE=0" TAB "FROM=Bob" gives "Bob". The first pair with that key wins, and an
        ''' absent key gives "".
        ''' </summary>
        Public Shared Function GetValue(ByVal Data As String, ByVal Key As String, ByVal Separator As String, ByVal Assigner As String) As String
            For Each Pair As String In Data.Split(New String() {Separator}, StringSplitOptions.None)
                If Pair.StartsWith(Key & Assigner, StringComparison.Ordinal) Then Return Pair.Substring(Key.Length + Assigner.Length)
            Next
            Return ""
        End Function

    End Class

End Namespace
