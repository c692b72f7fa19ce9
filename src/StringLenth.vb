''' <summary>
''' Length of a text on paper. A full-width character is the width long, a half-width one (ASCII
''' and half-width katakana U+FF61 to U+FF9F, one byte in Shift-JIS) half of it, and the spacing
''' lies between neighbouring characters: "G1" at width 4 and spacing 1 gives 5.
''' </summary>
Module StringLenth
    Public Function Moji_Wide(ByVal strMoji As String, ByVal dblMojiWide As Double, ByVal dblMojiSpace As Double) As Double
        Dim dblWide As Double = 0
        Dim intCode As Integer
        For Each chrMoji As Char In strMoji
            intCode = AscW(chrMoji)
            If intCode < &H80 Or (intCode >= &HFF61 And intCode <= &HFF9F) Then
                dblWide += dblMojiWide / 2
            Else
                dblWide += dblMojiWide
            End If
        Next
        If Len(strMoji) > 1 Then
            dblWide += dblMojiSpace * (Len(strMoji) - 1)
        End If
        Return dblWide
    End Function
End Module
