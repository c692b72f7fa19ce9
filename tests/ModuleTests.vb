''' <summary>
''' Checks SplitNoEmpty, MojiRotation and Moji_Wide directly, without opening the form.
''' </summary>
Public Class ModuleTests
    <Fact>
    Public Sub Split2_CountsARunOfDelimitersAsOne()
        Assert.Equal({"hp1", "5000", "3000"}, Split2.SplitNoEmpty("hp1  5000   3000", " "))
        ' Leading and trailing delimiters give no empty pieces.
        Assert.Equal({"hp1", "5000"}, Split2.SplitNoEmpty(" hp1 5000 ", " "))
    End Sub

    <Fact>
    Public Sub Rotation_TurnsCounterClockwiseAboutTheCentre()
        Dim dblX As Double = 10, dblY As Double = 0
        Rotation.MojiRotation(0, 0, dblX, dblY, 90)
        Assert.Equal(0, dblX, 9)
        Assert.Equal(10, dblY, 9)
        dblX = 5010 : dblY = 3000
        ' The offset is 10 along x at -30 degrees, so x = 5000 + 10 × cos 30 and y = 3000 + 10 ×
        ' sin(-30) = 2995.
        Rotation.MojiRotation(5000, 3000, dblX, dblY, -30)
        Assert.Equal(5000 + 10 * Math.Sqrt(3) / 2, dblX, 9)
        Assert.Equal(2995, dblY, 9)
    End Sub

    <Fact>
    Public Sub StringLenth_HalfWidthIsHalfAndSpacingLiesBetween()
        Assert.Equal(5, StringLenth.Moji_Wide("G1", 4, 1))
        Assert.Equal(4, StringLenth.Moji_Wide("梁", 4, 1))
        Assert.Equal(0, StringLenth.Moji_Wide("", 4, 1))
        ' ｶ is half-width katakana and counts 2. ± lies above U+007F and outside that range, so it
        ' counts 4. The one gap adds 1, giving 7.
        Assert.Equal(7, StringLenth.Moji_Wide("ｶ±", 4, 1))
    End Sub
End Class
