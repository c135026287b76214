Namespace Common

Public Class Startup

    ''' <summary>
    ''' The main entry point for the application.
    ''' </summary>
    ''' <remarks></remarks>
    <STAThread()> _
    Public Shared Sub Main()
        ' Forms.Main is set before Run so that GUI.Feedback can reach the main form.
        Forms.Main = New MultiTrainer.Forms.frmMain : System.Windows.Forms.Application.Run(Forms.Main)
    End Sub

End Class

End Namespace
