''' <summary>
''' Dice helpers over one shared Random: D(n) gives 1 to n, and each _kD6 function sums k six-sided
''' rolls.
''' </summary>
Public Module CoreModule

    Private R As Random = New Random(Timer)

    Public Function D(ByVal Roll As Integer) As Integer
        ' Next excludes its upper bound, so Next(0, 6) gives 0 to 5 and D(6) gives 1 to 6.
        Return R.Next(0, Roll) + 1
    End Function

    Public Function _1D6() As Integer
        Return D(6)
    End Function

    Public Function _2D6() As Integer
        Return D(6) + D(6)
    End Function

    Public Function _3D6() As Integer
        Return D(6) + D(6) + D(6)
    End Function

    Public Function _4D6() As Integer
        Return D(6) + D(6) + D(6) + D(6)
    End Function

    Public Function CRLF() As String
        Return vbCrLf
    End Function

End Module
