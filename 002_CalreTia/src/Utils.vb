''' <summary>
''' Holds Dist2D, the straight-line distance between two points: (0,0) to (3,4) gives 5.
''' </summary>
Module Utils

    Friend Function Dist2D(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double) As Double
        Return Math.Sqrt((x2 - x1) ^ 2 + (y2 - y1) ^ 2)
    End Function

End Module
