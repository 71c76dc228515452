''' <summary>
''' Plays one sound chosen by SoundKind: a console beep, a system sound, or a sound file at
''' strLocation. Failures are swallowed, and a file player is disposed afterward.
''' </summary>
Public Class MessageEffector
    Public Shared Sub PlaySound(ByRef intKind As SoundKind, ByRef strLocation As String)
        Dim Player As System.Media.SoundPlayer = Nothing

        ' Exceptions, such as an unreadable file, are caught and ignored, so the caller never sees
        ' a failure.
        Try
            Select Case intKind
                Case SoundKind.CONSOLE_BEEP
                    Console.Beep()
                Case SoundKind.SYSTEM_BEEP
                    System.Media.SystemSounds.Beep.Play()
                Case SoundKind.SYSTEM_EXCLAMATION
                    System.Media.SystemSounds.Exclamation.Play()
                Case SoundKind.SYSTEM_ASTERISK
                    System.Media.SystemSounds.Asterisk.Play()
                Case SoundKind.SYSTEM_QUESTION
                    System.Media.SystemSounds.Question.Play()
                Case SoundKind.SYSTEM_HAND
                    System.Media.SystemSounds.Hand.Play()
                Case SoundKind.CUSTOM
                    ' Only the CUSTOM kind reads strLocation; the other kinds ignore it.
                    Player = New System.Media.SoundPlayer(strLocation)
                    Player.Play()
            End Select
        Catch e As Exception
        Finally
            ' Player is set only on the CUSTOM path, so the other kinds skip disposal.
            If Player IsNot Nothing Then
                Player.Dispose()
                Player = Nothing
            End If
        End Try
    End Sub
End Class
