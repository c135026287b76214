Imports System.Collections.Generic

Namespace IO.File

    ''' <summary>
    ''' Reads and writes "[Section]" / "Key=Value" settings files in managed code. Section and key
    ''' names match whatever their case, and a missing file, section or key gives the default.
    ''' </summary>
    Public Class INI

        Public Shared Function ReadInteger(ByVal Section As String, ByVal Key As String, ByVal DefaultValue As Integer, ByVal File As String) As Integer
            Dim Result As Integer
            If Integer.TryParse(Read(Section, Key, File), Result) Then Return Result
            Return DefaultValue
        End Function

        Public Shared Function ReadBoolean(ByVal Section As String, ByVal Key As String, ByVal DefaultValue As Boolean, ByVal File As String) As Boolean
            Try
                Return CBool(Read(Section, Key, File))
            Catch ex As InvalidCastException
                Return DefaultValue
            End Try
        End Function

        ''' <summary>
        ''' Replaces the key's value, or adds the key at the end of its section, or adds the section
        ''' at the end of the file. Integer and Boolean values are written as CStr gives them.
        ''' </summary>
        Public Shared Sub Write(ByVal Section As String, ByVal Key As String, ByVal Value As String, ByVal File As String)
            Dim Lines As List(Of String) = ReadLines(File)
            Dim Last As Integer
            Dim Index As Integer = Find(Lines, Section, Key, Last)
            Dim Entry As String = Key & "=" & Value

            If Index >= 0 Then
                Lines(Index) = Entry
            ElseIf Last >= 0 Then
                Lines.Insert(Last + 1, Entry)
            Else
                Lines.Add("[" & Section & "]")
                Lines.Add(Entry)
            End If
            System.IO.File.WriteAllLines(File, Lines.ToArray)
        End Sub

        ''' <summary>
        ''' Gives Nothing when the value is not there.
        ''' </summary>
        Private Shared Function Read(ByVal Section As String, ByVal Key As String, ByVal File As String) As String
            Dim Lines As List(Of String) = ReadLines(File)
            Dim Index As Integer = Find(Lines, Section, Key, Nothing)
            If Index < 0 Then Return Nothing
            Return Lines(Index).Substring(Lines(Index).IndexOf("=") + 1).Trim
        End Function

        Private Shared Function ReadLines(ByVal File As String) As List(Of String)
            If Not System.IO.File.Exists(File) Then Return New List(Of String)
            Return New List(Of String)(System.IO.File.ReadAllLines(File))
        End Function

        ''' <summary>
        ''' Gives the index of the key's line, or -1. Last is set to the index of the section's last
        ''' line that is not blank, or -1 when the section is not there.
        ''' </summary>
        Private Shared Function Find(ByVal Lines As List(Of String), ByVal Section As String, ByVal Key As String, ByRef Last As Integer) As Integer
            Dim InSection As Boolean = False
            Last = -1
            For I As Integer = 0 To Lines.Count - 1
                Dim Line As String = Lines(I).Trim
                If Line.StartsWith("[") AndAlso Line.EndsWith("]") Then
                    InSection = String.Equals(Line.Substring(1, Line.Length - 2).Trim, Section, StringComparison.OrdinalIgnoreCase)
                    If InSection Then Last = I
                ElseIf InSection AndAlso Line.Length > 0 Then
                    Last = I
                    Dim Assigner As Integer = Line.IndexOf("=")
                    If Assigner > 0 AndAlso String.Equals(Line.Substring(0, Assigner).Trim, Key, StringComparison.OrdinalIgnoreCase) Then Return I
                End If
            Next
            Return -1
        End Function

    End Class

End Namespace
