Namespace Common

''' <summary>
''' The forms within the applications.
''' </summary>
''' <remarks></remarks>
Public Class Forms

#Region "Forms"

    ''' <summary>
    ''' The main form.
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Main As DesktopNotify.Forms.frmMain

    ''' <summary>
    ''' The form used to show messages.
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared ViewMessage As DesktopNotify.Forms.frmViewMessage

    ''' <summary>
    ''' The forms used to manage the lists.
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared ListManagement As DesktopNotify.Forms.frmListManagement

    ''' <summary>
    ''' The form used to manage the settings.
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Settings As DesktopNotify.Forms.frmSettings

    ''' <summary>
    ''' The form used to register the software.
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Register As DesktopNotify.Forms.frmRegister

    ''' <summary>
    ''' The form used to show licence/author information.
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared About As DesktopNotify.Forms.frmAbout

    ''' <summary>
    ''' The form used to display errors/exceptions.
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Exception As DesktopNotify.Forms.frmError

#End Region

    ''' <summary>
    ''' View a new message.
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Sub [ViewNewMessage](ByVal Message As DesktopNotify.Collections.Message)
        ' Each field holds at most one open form. A form's Closing handler sets its field back to
        ' Nothing, as frmError and frmAbout do, so the next call builds a fresh one.
        If Forms.ViewMessage Is Nothing Then
            Forms.ViewMessage = New DesktopNotify.Forms.frmViewMessage(Message) : Forms.ViewMessage.Show()
        Else
            ' An open viewer is reused and switched to the new message instead of opening a second
            ' window.
            ViewMessage.SetNewMessage(Message)
        End If
    End Sub

End Class

End Namespace
