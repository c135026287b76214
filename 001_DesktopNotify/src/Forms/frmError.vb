' Error window filled by Common.Error.Show; closing resets Common.Forms.Exception so the next
' error creates a new form instead of reusing this closed one.
Imports System.Windows.Forms

Namespace Forms

Public Class frmError

    Private Sub frmError_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Common.Forms.Exception = Nothing
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

End Class

End Namespace
