Imports System.Windows.Forms

Namespace Common

Public Class [Error]

    ''' <summary>
    ''' Show an error to the user.
    '''
    ''' NOTE: Shown in a new form.
    ''' </summary>
    ''' <param name="Message">The error message to show.</param>
    ''' <param name="theException">The [Exception] to show.</param>
    ''' <remarks></remarks>
    Public Shared Sub [Show](ByVal Message As String, ByVal theException As Exception)
        ' Only one error window exists at a time. A later error reuses the open window and
        ' replaces its text, so only the latest error is shown.
        If Forms.Exception Is Nothing Then
            Forms.Exception = New DesktopNotify.Forms.frmError : Forms.Exception.Show()
        Else
            Forms.Exception.BringToFront()
        End If

        ' theException must not be Nothing, because its Message and StackTrace are read here.
        Forms.Exception.txtError.Text = "TRAPPED MESSAGE" & vbNewLine & _
                                        "    " & Message & vbNewLine & vbNewLine & _
                                        "ERROR MESSAGE" & vbNewLine & _
                                        "    " & theException.Message & vbNewLine & vbNewLine & _
                                        "STACKTRACE" & vbNewLine & _
                                        "    " & theException.StackTrace
    End Sub

End Class

End Namespace
