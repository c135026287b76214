Namespace Common

''' <summary>
''' The forms within the application.
''' </summary>
''' <remarks></remarks>
Public Class Forms

    ''' <summary>
    ''' The main form, whose status line GUI.Feedback writes to.
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Main As MultiTrainer.Forms.frmMain

    ''' <summary>
    ''' The form used to show licence/author information.
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared About As MultiTrainer.Forms.frmAbout

End Class

End Namespace
