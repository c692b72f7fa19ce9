''' <summary>
''' Checks what Button1 writes to temp.txt and beam_sign.dat, which field values it refuses, and
''' that Button2 writes nothing. The picked point is (5000, 3000) from FormRun's jwc_temp.txt, and
''' the symbol lines are compared as text.
''' </summary>
Public Class DrawTests
    <Fact>
    Public Sub Execute_DrawsTheSymbolAtThePointAndSavesSettings()
        Using run As New FormRun
            Dim f As Form1 = run.OpenWithFiles()
            f.TextBox1.Text = "G2"
            f.Button1.PerformClick()
            Assert.Empty(run.Messages)
            Assert.True(f.IsDisposed)
            ' The last "ch" line is the bottom level: -50 - 600 - 20 gives -670, and 3000 - 670
            ' gives 2330.
            Assert.Equal({"pn9", "pt 5000 3000", "lc1", "lt1", "cn1",
                "ci 4550 3000 525 90 270 1 0", "ci 5450 3000 525 270 90 1 0",
                "4550 3525 5450 3525", "4550 2475 5450 2475",
                "4055.02525316942 3175 5944.97474683058 3175", "4055.02525316942 2825 5944.97474683058 2825",
                "cc4", "ch 5000 3000 550 0 ""G2 ±0(-50)", "ch 5000 3350 550 0 ""(20)+400+25",
                "ch 5000 2650 450 0 ""50+600+20", "cn0 2 2 0 9", "ch 5000 2300 500 0 ""-670(2330)"}, run.Read("temp.txt"))
            ' The saved file differs from the one read only in the typed name, so slot 0 is set to
            ' G2 before comparing. Lines are trimmed before the comparison.
            run.Setting(0) = "G2"
            Assert.Equal(run.Setting, run.Read("beam_sign.dat").Select(Function(s) s.Trim()))
        End Using
    End Sub

    <Fact>
    Public Sub Execute_TurnsTheSymbolAboutThePoint()
        Using run As New FormRun
            run.Setting(19) = "4"
            run.Setting(11) = "False"
            Dim f As Form1 = run.OpenWithFiles()
            ' Setting 19 as "4" shows 90 in ComboBox11.
            Assert.Equal("90", f.ComboBox11.Text)
            f.Button1.PerformClick()
            Dim strLines() As String = run.Read("temp.txt")
            Assert.Contains("pt 5000 3000", strLines)
            ' Turning (4550, 3000) by 90 degrees about (5000, 3000) gives (5000, 2550), as
            ' MojiRotation does. The text at (5000, 3350) moves to (4650, 3000).
            Assert.Contains("ci 5000 2550 525 90 270 1 90", strLines)
            Assert.Contains("ci 5000 3450 525 270 90 1 90", strLines)
            Assert.Contains("4475 2550 4475 3450", strLines)
            ' Only the start and end of this line are checked, not the fields between them.
            Assert.Contains(strLines, Function(s) s.StartsWith("ch 4650 3000 ") AndAlso s.EndsWith(" 550 ""(20)+400+25"))
            ' With setting 11 False, no "cn0" line is written.
            Assert.DoesNotContain(strLines, Function(s) s.StartsWith("cn0"))
        End Using
    End Sub

    <Fact>
    Public Sub Execute_RefusesFieldsOutOfRange()
        Using run As New FormRun
            Dim f As Form1 = run.OpenWithFiles()
            f.TextBox6.Text = "150"
            ' Each click has exactly one bad field, because the one before it is set right again,
            ' so each message belongs to one field. The second and third messages carry the bounds
            ' 9 to 12 and 7 to 15.
            f.Button1.PerformClick()
            f.TextBox6.Text = "600"
            f.TextBox13.Text = "13"
            f.Button1.PerformClick()
            f.TextBox13.Text = "10.5"
            f.TextBox12.Text = "6"
            f.Button1.PerformClick()
            f.TextBox12.Text = "9"
            f.ComboBox11.Text = "200"
            f.Button1.PerformClick()
            Assert.Equal({"不正な値です。", "9 ≦ 範囲 ≦ 12 です。", "7 ≦ 範囲 ≦ 15 です。", "±0 ≦ 角度 ≦ ±180 の範囲です。"}, run.Messages)
            Assert.False(f.IsDisposed)
            ' The relative path resolves in the test folder, which FormRun made the current
            ' directory.
            Assert.False(File.Exists("temp.txt"))
        End Using
    End Sub

    <Fact>
    Public Sub Cancel_ClosesWritingNothing()
        Using run As New FormRun
            Dim f As Form1 = run.OpenWithFiles()
            f.TextBox1.Text = "G2"
            f.Button2.PerformClick()
            Assert.True(f.IsDisposed)
            Assert.False(File.Exists("temp.txt"))
            ' Cancelling saves nothing, so the stored name is still G1.
            Assert.Equal("G1", run.Read("beam_sign.dat")(0))
        End Using
    End Sub
End Class
