#Region " Imports:  System & System.Windows.Forms "

Imports System
Imports System.Windows
Imports System.Windows.Forms
Imports System.IntPtr
Imports System.Diagnostics.Process
#End Region

Namespace Forms

#Region " Class:  Control "

    ''' <summary>
    ''' Inside VellaZa.Forms, Control refers to this class rather than the Windows Forms Control.
    ''' </summary>
    Public Class Control

#Region " Functions:  Public "

        Public Shared Sub ShowWindowNoFocus()
        End Sub

#End Region

    End Class

#End Region

End Namespace
