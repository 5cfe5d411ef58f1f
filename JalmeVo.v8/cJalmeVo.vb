''' <summary>
''' Holds one shared integer, pID, which starts at 301 and can be changed by any code.
''' </summary>
Public Class cJalmeVo
    Public Shared pID As Integer = 301

End Class
