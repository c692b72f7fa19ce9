''' <summary>
''' Checks how Form1 fills, shows and clears the beam list, both from the list file named in setting
''' 21 of beam_sign.dat and from clipboard rows. Each test opens the form through a FormRun, which
''' answers every message box, so run.Messages holds the box texts in the order they appeared. Combo
''' index k shows udtBeam slot k + 1. An empty list leaves UBound(udtBeam) at 0.
''' </summary>
Public Class BeamListTests
    ''' <summary>Opens the form with a remembered list file of three beams, one line blank.</summary>
    Private Function OpenWithList(ByVal run As FormRun, ByVal ParamArray strLines() As String) As Form1
        If strLines.Length = 0 Then
            ' BeamListRead passes over the blank second line, so three beams load; "+100" and
            ' "1,200" test how the fields are read as numbers.
            strLines = {"FG1" & vbTab & "-50" & vbTab & "400" & vbTab & "600", "",
                        "G2" & vbTab & "+100" & vbTab & "1,200" & vbTab & "900", "B3" & vbTab & "0" & vbTab & "300" & vbTab & "500"}
        End If
        run.Write("beams.txt", strLines)
        ' Setting 21 holds the list file's path, so the form reloads this list at start.
        run.Setting(21) = Path.Combine(run.strFolder, "beams.txt")
        Return run.OpenWithFiles()
    End Function

    <Fact>
    Public Sub Start_ReloadsTheRememberedListFile()
        Using run As New FormRun
            Dim f As Form1 = OpenWithList(run)
            Assert.Equal({"FG1", "G2", "B3"}, f.ComboBox1.Items.Cast(Of String))
            Assert.True(f.ComboBox1.Enabled)
            Assert.True(f.TextBox1.ReadOnly)
            ' Cancelling the file dialog empties the combo with the list.
            f.Button4.PerformClick()
            Assert.Empty(f.ComboBox1.Items)
        End Using
    End Sub

    <Fact>
    Public Sub ListFile_GoneOrWrongLeavesTheListEmpty()
        Using run As New FormRun
            ' A list file that isn't there gives no message and leaves the combo disabled.
            run.Setting(21) = Path.Combine(run.strFolder, "gone.txt")
            Dim f As Form1 = run.OpenWithFiles()
            Assert.Empty(f.ComboBox1.Items)
            Assert.False(f.ComboBox1.Enabled)
            Assert.Empty(run.Messages)
        End Using
        Using run As New FormRun
            ' The second line has three fields, so BeamListRead empties the whole list, including
            ' the good first line.
            Dim f As Form1 = OpenWithList(run, "FG1" & vbTab & "-50" & vbTab & "400" & vbTab & "600", "G2" & vbTab & "0" & vbTab & "300")
            Assert.Empty(f.ComboBox1.Items)
            Assert.Equal(0, UBound(Gloval.udtBeam))
        End Using
    End Sub

    <Fact>
    Public Sub ChoosingABeam_FillsNameLevelHeightAndWidth()
        Using run As New FormRun
            Dim f As Form1 = OpenWithList(run)
            ' Index 1 is slot 2, G2. The text boxes show the numbers without the "+" of "+100" or
            ' the comma of "1,200".
            f.ComboBox1.SelectedIndex = 1
            Assert.Equal("G2", f.TextBox1.Text)
            Assert.Equal("100", f.TextBox2.Text)
            Assert.Equal("900", f.TextBox6.Text)
            Assert.Equal("1200", f.TextBox3.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Clipboard_RowsFillTheList()
        Using run As New FormRun
            Dim f As Form1 = run.OpenWithFiles()
            ' Two rows of four tab-separated fields, each ended by CR LF, in the same field order
            ' as the list file.
            Clipboard.SetText("FG1" & vbTab & "-50" & vbTab & "400" & vbTab & "600" & vbCrLf & "G2" & vbTab & "0" & vbTab & "300" & vbTab & "700" & vbCrLf)
            f.Button5.PerformClick()
            Assert.Equal({"FG1", "G2"}, f.ComboBox1.Items.Cast(Of String))
            f.ComboBox1.SelectedIndex = 1
            Assert.Equal("300", f.TextBox3.Text)
            Assert.Equal("700", f.TextBox6.Text)
            Clipboard.Clear()
            ' An empty clipboard also empties a list that was already filled.
            f.Button5.PerformClick()
            Assert.Empty(f.ComboBox1.Items)
        End Using
    End Sub

    <Fact>
    Public Sub Clipboard_WrongTextGivesItsMessage()
        Using run As New FormRun
            Dim f As Form1 = run.OpenWithFiles()
            Clipboard.Clear()
            ' Each of the four clicks is wrong in a different way: an empty clipboard, a row with
            ' no line end, a row of three fields, and the name X1. Each raises its own message, in
            ' that order.
            f.Button5.PerformClick()
            Clipboard.SetText("FG1" & vbTab & "-50" & vbTab & "400" & vbTab & "600")
            f.Button5.PerformClick()
            Clipboard.SetText("FG1" & vbTab & "-50" & vbTab & "400" & vbCrLf)
            f.Button5.PerformClick()
            Clipboard.SetText("X1" & vbTab & "-50" & vbTab & "400" & vbTab & "600" & vbCrLf)
            f.Button5.PerformClick()
            Assert.Equal({"クリップボードの内容が対応できるものではありません。", "クリップボードの内容が対応出来ないデータです。",
                          "クリップボードの内容が梁データと異なります。", "梁の名前が不正です。"}, run.Messages)
            ' None of the attempts loaded a beam, so the combo stays disabled.
            Assert.False(f.ComboBox1.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ClearingTheList_OnlyAfterYesAndForgetsTheFile()
        Using run As New FormRun
            Dim f As Form1 = OpenWithList(run)
            run.Answer = DialogResult.No
            ' Answering No keeps the list: three beams, and the combo still enabled.
            f.Button3.PerformClick()
            Assert.True(f.ComboBox1.Enabled)
            Assert.Equal(3, UBound(Gloval.udtBeam))
            run.Answer = DialogResult.Yes
            f.Button3.PerformClick()
            ' That is one box per click, so clearing shows no further message after its question.
            Assert.Equal(2, run.Messages.Count)
            Assert.Equal(0, UBound(Gloval.udtBeam))
            Assert.False(f.ComboBox1.Enabled)
            Assert.False(f.TextBox1.ReadOnly)
            ' Executing saves the settings. Setting 21 is now empty, so the next start loads no
            ' list.
            f.Button1.PerformClick()
            Assert.Equal("", run.Read("beam_sign.dat")(21))
        End Using
    End Sub
End Class
