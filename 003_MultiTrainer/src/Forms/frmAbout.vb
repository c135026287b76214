Namespace Forms
Partial Public Class frmAbout

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        labVersion.Text = "RENVIZA MultiTrainer v" & Application.ProductVersion.Substring(0, 4)

    End Sub

#Region "Form Controls"

    ''' <summary>
    ''' This runs on every close, including through the Close button, so the shared slot never keeps
    ''' pointing at a closed form.
    ''' </summary>
    Private Sub frmAbout_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        '-- Clear reference to form
        Common.Forms.About = Nothing

    End Sub

    Private Sub lnkWebsite_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkWebsite.LinkClicked

        ' Process.Start hands the address to the Windows shell, which opens it in the default
        ' browser.
        System.Diagnostics.Process.Start("http://www.trainer-home.example")

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

#End Region

End Class
End Namespace
