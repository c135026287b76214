Namespace GUI
    Public Class Feedback
        Public Shared Sub Status(ByVal Text As String)
            Common.Forms.Main.labStatus.Text = Text
            ' Refresh repaints now, so the text shows before the running work returns.
            Common.Forms.Main.labStatus.Refresh()
        End Sub
    End Class
End Namespace
