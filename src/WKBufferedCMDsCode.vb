''' <summary>
''' Declares public, parameterless subs named for buffered keyer commands; every body is empty, so
''' calling any of them has no effect.
''' </summary>
Module WKBufferedCMDsCode

    Public Sub SetPTTOnOff()
    End Sub

    Public Sub KeyDown()
    End Sub

    Public Sub WaitSeconds()
    End Sub

    Public Sub MergeLetters()
    End Sub

    Public Sub ChangeSpeedBuffered()
    End Sub

    Public Sub CancelBufferedSpeedChange()
    End Sub

    Public Sub HSCWSpeedChangeBuffered()
    End Sub

    Public Sub BufferedNOP()
    End Sub

End Module
