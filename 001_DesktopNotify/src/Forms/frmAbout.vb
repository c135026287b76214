' Shows the product name and version, opens the product website when the link is clicked, and
' clears the shared Common.Forms.About reference on closing so a later caller can create a new
' instance.
Imports System.Windows.Forms

Namespace Forms

Public Class frmAbout

    Private Sub frmAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.labVersion.Text = Application.ProductName & " v" & Application.ProductVersion
    End Sub

    Private Sub frmAbout_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Common.Forms.About = Nothing
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub lnkWebsite_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkWebsite.LinkClicked
        System.Diagnostics.Process.Start("http://www.notify-software.example/?from=desktopnotify")
    End Sub

End Class

End Namespace
