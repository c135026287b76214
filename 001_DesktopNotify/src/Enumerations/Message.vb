Namespace Enumerations

''' <summary>
''' Enumerations for messages.
''' </summary>
''' <remarks></remarks>
Public Class Message

    ''' <summary>
    ''' The Reply codes.
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum Reply
        ''' <summary>
        ''' Give the message to the other user.
        ''' </summary>
        ''' <remarks></remarks>
        OK

        ''' <summary>
        ''' Couldn't find the user.
        ''' </summary>
        ''' <remarks></remarks>
        NotFound

        ''' <summary>
        ''' User isn't friends with the recipient.
        ''' </summary>
        ''' <remarks></remarks>
        Forbidden

        ''' <summary>
        ''' If it's a duplicate
        ''' </summary>
        ''' <remarks></remarks>
        DuplicateMessage

        ''' <summary>
        ''' If the user's blacklisted
        ''' </summary>
        ''' <remarks></remarks>
        UserBlacklisted
    End Enum

End Class

End Namespace
