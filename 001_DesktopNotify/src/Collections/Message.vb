' Holds one received message with its sender and request details; the Message property keeps Size
' equal to the text's length, so Size is only current when the text is set through that property.
Namespace Collections

''' <summary>
''' Structure of a message.
''' </summary>
''' <remarks></remarks>
Public Class Message

    Public [Date]       As DateTime = Date.Now
    Public Size         As Integer = 0

    Public Browser      As String = ""
    Public Environment  As String = ""
    Public Settings     As String = ""

    Public IPAddress    As String = ""
    Public Referrer     As String = ""
    Public HasBeenRead  As Boolean = False

    Public [Friend]     As New [Friend]
    Private _Message    As String = ""

    Public Property Message() As String
        Get
            Return _Message
        End Get
        Set(ByVal Value As String)
            _Message = Value
            ' Size counts characters, so "Hi!" gives 3, and the Value must not be Nothing.
            Size = Value.Length
        End Set
    End Property

    Public Sub New()
        [Friend].Name = ""
        [Friend].IPAddress = ""
    End Sub
End Class

End Namespace
