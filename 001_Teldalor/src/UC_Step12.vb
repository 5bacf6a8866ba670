Public Class UC_Step12
    ''' <summary>
    ''' What UC_Meter is shown for: download offers the user slot list, clear does not.
    ''' </summary>
    Public Enum setMode
        download
        clear
    End Enum
End Class
