' Settings form whose only code clears the shared Common.Forms.Settings reference as the form
' begins closing.
Imports VellaZa.Global
Imports System.ComponentModel

Imports DesktopNotify.Common

Namespace Forms
Public Class frmSettings

    Private Sub frmSettings_Closing( _
            sender As Object, e As CancelEventArgs _
            ) Handles MyBase.Closing

        Common.Forms.Settings = Nothing
    End Sub

End Class
End Namespace
