Namespace Forms
Public Class frmMain

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GUI.Feedback.Status("Ready")
    End Sub

    ''' <summary>
    ''' The box is stored in Common.Forms.About before it is shown, so it can be reached while it is
    ''' open. Using disposes it once ShowDialog returns.
    ''' </summary>
    Private Sub cmdAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAbout.Click
        Common.Forms.About = New frmAbout
        Using About As frmAbout = Common.Forms.About
            About.ShowDialog()
        End Using
    End Sub

End Class
End Namespace
