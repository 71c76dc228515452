'メッセージ種別
Public Enum MessageIconKind As Byte
    NONE
    SYS_INFORMATION
    SYS_WARNING
    SYS_ERROR
    SYS_QUESTION
    ''' <summary>
    ''' 255 is the largest Byte value, leaving the codes between the system kinds and this one
    ''' unused.
    ''' </summary>
    CUSTOM = 255
End Enum

'メッセージボタン
Public Enum MessageShowKind As Byte
    NONE
    BOX_OK
    BOX_YESNO_Y
    BOX_YESNO_N
    STATUSBAR = 10
End Enum


Public Enum SoundKind
    NONE
    CONSOLE_BEEP
    ''' <summary>
    ''' Numbering restarts at 10, so the system sounds that follow take the values 11 to 14.
    ''' </summary>
    SYSTEM_BEEP = 10
    SYSTEM_EXCLAMATION
    SYSTEM_ASTERISK
    SYSTEM_HAND
    SYSTEM_QUESTION
    CUSTOM = 255
End Enum


Public Enum HistoryAction As Byte
    ''' <summary>
    ''' UPDATE is 0, the default value of an unset HistoryAction.
    ''' </summary>
    UPDATE
    INSERT
    DELETE

End Enum
