Namespace Collections

''' <summary>
''' Structure of a user.
''' </summary>
''' <remarks></remarks>
Public Class [Friend]

    ''' <summary>
    ''' These fields start as empty strings, so a new Friend never holds Nothing.
    ''' </summary>
    Public Name         As String = ""
    Public Email        As String = ""
    Public IPAddress    As String = ""

End Class

End Namespace
