''' <summary>
''' Pipe item counts of the screens that open a registration form from a lookup
''' (New C_Pipe(P_MA.WRK.PERSON)).
''' </summary>
Public Class P_MA

    ''' <summary>
    ''' Each value is the number of key and value pairs the opened form hands back; the form sets
    ''' RetValue, the first pair.
    ''' </summary>
    Public Enum WRK
        PERSON = 1
    End Enum

End Class
