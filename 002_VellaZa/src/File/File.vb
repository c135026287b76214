' Provides filename cleanup and simple whole-file text input and output. Reading returns an empty
' string on any failure. Writing creates or overwrites the target file and lets exceptions
' propagate.
Option Explicit On

Imports System.IO
Imports Microsoft.VisualBasic

Namespace File

    Public Class General

#Region " Functions:  Public "

        Public Shared Function ValidateFilename(ByVal Filename As String) As String
            Dim Result As String = Filename

            ' Removes the characters Windows rejects in file names, then trims. For example, "
            ' a:b?.txt " becomes "ab.txt".
            Result = Result.Replace("<", "")
            Result = Result.Replace(">", "")
            Result = Result.Replace("?", "")
            Result = Result.Replace("*", "")
            Result = Result.Replace(":", "")
            Result = Result.Replace("/", "")
            Result = Result.Replace("\", "")
            Result = Result.Replace("|", "")
            Result = Result.Replace("""", "")

            Result = Result.Trim

            Return Result
        End Function

#End Region

    End Class

    Public Class Input

        Public Shared Function FileToString(ByVal Filename As String) As String
            Dim Result As String = ""
            ' Any exception, such as a missing file, is swallowed, so the caller receives "" and
            ' cannot tell a failure apart from an empty file.
            Try
                Dim DataFile As New StreamReader(Filename)

                Result = DataFile.ReadToEnd()
                DataFile.Close()
                DataFile = Nothing
            Catch ex As Exception
            End Try

            Return Result
        End Function

    End Class

    Public Class Output

        Public Shared Sub DataToFile(ByVal Data As String, ByVal Filename As String)
            ' This StreamWriter constructor overwrites an existing file. WriteLine also appends a
            ' line terminator after Data.
            Dim DataFile As New StreamWriter(Filename)

            DataFile.WriteLine(Data)

            DataFile.Flush()
            DataFile.Close()
            DataFile = Nothing
        End Sub

        Public Shared Sub DataToFile(ByVal Data As Integer, ByVal Filename As String)
            DataToFile(Data.ToString, Filename)
        End Sub

        Public Shared Sub DataToFile(ByVal Data As Array, ByVal Filename As String)
            Dim DataFile As New StreamWriter(Filename)

            For I As Integer = 0 To Data.Length - 1
                ' Each element is written through its ToString on its own line, in index order.
                DataFile.WriteLine(Data.GetValue(I))
            Next

            DataFile.Flush()
            DataFile.Close()
            DataFile = Nothing
        End Sub


    End Class

End Namespace
