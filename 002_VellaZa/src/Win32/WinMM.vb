Namespace Win32

    ''' <summary>
    ''' The system sounds, played through managed code (System.Media.SystemSounds) rather than
    ''' winmm.dll.
    ''' </summary>
    Public Class WinMM

        Public Enum SystemSound
            MB_ICONEXCLAMATION = &H30
        End Enum

        ''' <summary>
        ''' A machine with no sound device stays silent: this never throws, so the caller's work
        ''' goes on.
        ''' </summary>
        Public Shared Sub PlaySystemSound(ByVal Sound As SystemSound)
            Try
                If Sound = SystemSound.MB_ICONEXCLAMATION Then System.Media.SystemSounds.Exclamation.Play()
            Catch ex As Exception
            End Try
        End Sub

    End Class

End Namespace
