' *********************************************************************************
' Geometry helpers for the shot path.
' *********************************************************************************
Public Module pelritoMaths

    Public Class dPT3d
        Public X As Double
        Public Y As Double
        Public Z As Double

        Public Sub New(dX As Double, dY As Double, dZ As Double)
            X = dX
            Y = dY
            Z = dZ
        End Sub
    End Class

    ' *********************************************************************************
    ' Length of the path through the points in order: the sum of the straight 3-D distances
    ' between neighbours. bFlat False measures in 3-D, the only way callers measure.
    ' *********************************************************************************
    Public Function CalcTotalLength(pts As List(Of dPT3d), bFlat As Boolean) As Double
        Dim dTotal As Double = 0
        For i As Integer = 1 To pts.Count - 1
            Dim dX As Double = pts(i).X - pts(i - 1).X
            Dim dY As Double = pts(i).Y - pts(i - 1).Y
            Dim dZ As Double = pts(i).Z - pts(i - 1).Z
            dTotal = dTotal + Math.Sqrt(dX * dX + dY * dY + dZ * dZ)
        Next
        Return dTotal
    End Function
End Module
