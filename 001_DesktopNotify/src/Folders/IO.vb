' Fills the main form's folder tree with a "Websites" root that holds a "Default" child, and any
' exception is reported through the shared error form.
Namespace Folders

Public Class IO

    Public Shared Sub [Load]()
        Try
            Dim WebsitesNode As New System.Windows.Forms.TreeNode("Websites")
            Dim DefaultNode As New System.Windows.Forms.TreeNode("Default")

            WebsitesNode.ImageIndex = 0 : WebsitesNode.SelectedImageIndex = 0
            DefaultNode.ImageIndex = 1 : DefaultNode.SelectedImageIndex = 1
            WebsitesNode.Nodes.Add(DefaultNode)

            WebsitesNode.Expand()

            ' Common.Forms.Main must already be set, and each call appends another root rather
            ' than replacing the existing one.
            Common.Forms.Main.tvwFolders.Nodes.Add(WebsitesNode)
        Catch ex As Exception
            Common.Error.Show("Error while trying to load the website folders.", ex)
        End Try
    End Sub

End Class

End Namespace
