Module WKPinConfigCode

    ''' <summary>
    ''' Has no body, so calling it sends nothing.
    ''' </summary>
    Public Sub SetPinConfig()
        ' NOT FULLY TESTED
        ' NOT FULLY TESTED
        ' NOT FULLY TESTED
        ' NOT FULLY TESTED
        ' NOT FULLY TESTED
    End Sub

End Module
