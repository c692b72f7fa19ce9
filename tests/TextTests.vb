''' <summary>
''' Checks that the computed texts follow the fields and check boxes as soon as they change,
''' starting from the saved G1 settings.
''' </summary>
Public Class TextTests
    <Fact>
    Public Sub Texts_FollowTheLevelFields()
        Using run As New FormRun
            Dim f As Form1 = run.OpenWithFiles()
            f.TextBox7.Text = "-100"
            f.TextBox2.Text = "0"
            Assert.Equal("100", f.Label18.Text)
            Assert.Equal("-100(±0)", f.TextBox8.Text)
            Assert.Equal("100+600+20", f.TextBox14.Text)
            ' 0 - 600 - 20 = -620 and 3000 - 620 = 2380. The first height part is 100, the gap
            ' between -100 and 0, which Label18 also shows.
            Assert.Equal("-620(2380)", f.Label12.Text)
        End Using
    End Sub

    <Fact>
    Public Sub BeamWidth_LeavesOutZeroPartsBracketsAndStructuralForm()
        Using run As New FormRun
            Dim f As Form1 = run.OpenWithFiles()
            f.CheckBox3.Checked = True
            Assert.Equal("(20)+400+(25)", f.TextBox11.Text)
            f.TextBox4.Text = "0"
            ' A zero part is left out together with its brackets and plus sign.
            Assert.Equal("400+(25)", f.TextBox11.Text)
            f.TextBox4.Text = "20"
            f.CheckBox7.Checked = True
            ' 20 + 400 + 25 = 445, followed by the 400 in brackets.
            Assert.Equal("445(400)", f.TextBox11.Text)
        End Using
    End Sub

    <Fact>
    Public Sub BeamHeight_BracketsPartsAndStructuralForm()
        Using run As New FormRun
            Dim f As Form1 = run.OpenWithFiles()
            f.CheckBox5.Checked = True
            f.CheckBox4.Checked = True
            Assert.Equal("(50)+600+(20)", f.TextBox14.Text)
            f.TextBox9.Text = "0"
            Assert.Equal("(50)+600", f.TextBox14.Text)
            f.TextBox9.Text = "20"
            f.CheckBox8.Checked = True
            ' 50 + 600 + 20 = 670, followed by the 600 in brackets.
            Assert.Equal("670(600)", f.TextBox14.Text)
        End Using
    End Sub

    <Fact>
    Public Sub BottomLevel_WithoutFloorHeightAndHidden()
        Using run As New FormRun
            Dim f As Form1 = run.OpenWithFiles()
            f.TextBox10.Text = "0"
            ' With a floor height of 0, the bracketed part is left out.
            Assert.Equal("-670", f.Label12.Text)
            f.CheckBox1.Checked = False
            Assert.False(f.Label12.Visible)
            f.CheckBox1.Checked = True
            Assert.True(f.Label12.Visible)
        End Using
    End Sub
End Class
