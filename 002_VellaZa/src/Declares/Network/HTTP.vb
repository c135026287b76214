' Declares a request-type enumeration whose only member is Post.
Namespace Declares.Network

    Public Class HTTP

        Enum RequestType
            [Post] = 0
        End Enum

    End Class
End Namespace
