''' <summary>
''' Turns the point (x, y) about the centre by the angle in degrees, counter-clockwise for a
''' positive angle, and writes it back: centre (0, 0), point (10, 0) and 90 give (0, 10).
''' </summary>
Module Rotation
    Public Sub MojiRotation(ByVal dblCenterX As Double, ByVal dblCenterY As Double, ByRef dblX As Double, ByRef dblY As Double, ByVal dblKakudo As Double)
        Dim dblRad As Double = dblKakudo * Math.PI / 180
        Dim dblDX As Double = dblX - dblCenterX
        Dim dblDY As Double = dblY - dblCenterY
        dblX = dblCenterX + dblDX * Math.Cos(dblRad) - dblDY * Math.Sin(dblRad)
        dblY = dblCenterY + dblDX * Math.Sin(dblRad) + dblDY * Math.Cos(dblRad)
    End Sub
End Module
