' Dialog that runs registration through Registration.DoRegistration and reports the outcome in a
' message box. The Register button branches on the returned result. Success thanks the user and
' closes the dialog, while failure and missing-input results warn the user and leave the dialog
' open for correction. Whenever the dialog closes, by either button or otherwise, the Closing
' handler clears the shared Common.Forms.Register slot.
Imports VellaZa.Global
Imports VellaZa.Passwords
Imports System.ComponentModel

Imports DesktopNotify.Common

Namespace Forms
Public Class frmRegister

    Private Sub cmdClose_Click( _
        sender As Object, e As EventArgs _
        ) Handles cmdClose.Click

        Me.Close()
    End Sub

    Private Sub cmdRegister_Click( _
        sender As Object, e As EventArgs _
        ) Handles cmdRegister.Click

        ' DoRegistration takes no arguments, so any name or serial it checks is gathered by that
        ' call rather than passed in here. A result with no matching Case shows no message.
        Select Case Registration.DoRegistration()
            Case Registration.RegistrationResult.Success
                MessageBox.Show( _
                    "Thank you for registering!", _
                    "Registration Successful", _
                    MessageBoxButtons.OK, _
                    MessageBoxIcon.Information _
                    )

                Me.Close()

            Case Registration.RegistrationResult.Failure
                MessageBox.Show( _
                    "The serial you have entered is invalid.", _
                    "Registration Failed", _
                    MessageBoxButtons.OK, _
                    MessageBoxIcon.Error _
                    )

            Case Registration.RegistrationResult.NoNameSpecified
                MessageBox.Show( _
                    "Please enter your name!", _
                    "No Name Specified", _
                    MessageBoxButtons.OK, _
                    MessageBoxIcon.Warning _
                    )

            Case Registration.RegistrationResult.NoSerialSpecified
                MessageBox.Show( _
                    "Please enter your serial!", _
                    "No Serial Specified", _
                    MessageBoxButtons.OK, _
                    MessageBoxIcon.Warning _
                    )

        End Select

    End Sub

    Private Sub frmRegister_Closing( _
            sender As Object, e As CancelEventArgs _
            ) Handles MyBase.Closing

        Common.Forms.Register = Nothing
    End Sub

End Class
End Namespace
