''' <summary>
''' Checks what Form1 shows at start from beam_sign.dat and jwc_temp.txt, and what it does when
''' either file is missing. The Structure tests run the form in a child process, because its mode
''' comes from the command line. They read back the four tab-separated fields that StructureStart
''' prints.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub Start_ShowsSavedSettingsAndComputedTexts()
        Using run As New FormRun
            Dim f As Form1 = run.OpenWithFiles()
            Assert.Empty(run.Messages)
            Assert.True(f.Visible)
            Assert.Equal("G1", f.TextBox1.Text)
            Assert.Equal("3000", f.TextBox10.Text)
            Assert.True(f.CheckBox2.Checked)
            Assert.Equal("±0(-50)", f.TextBox8.Text)
            Assert.Equal("(20)+400+25", f.TextBox11.Text)
            Assert.Equal("50+600+20", f.TextBox14.Text)
            ' The numbers fit -50 - 600 - 20 = -670 and 3000 - 670 = 2330.
            Assert.Equal("-670(2330)", f.Label12.Text)
        End Using
        ' A "cn0" line (text type 0) in jwc_temp.txt's default part.
        Using run As New FormRun
            run.WriteJwcTemp()
            ' The relative name reaches the test folder, which is the current directory. The form
            ' still opens, and the bottom level is unchanged.
            File.AppendAllText("jwc_temp.txt", "cn0" & vbCrLf)
            run.WriteSetting()
            Dim f As Form1 = run.Open()
            Assert.True(f.Visible)
            Assert.Equal("-670(2330)", f.Label12.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Start_MissingFilesGiveTheirMessages()
        Using run As New FormRun
            run.WriteSetting()
            Dim f As Form1 = run.Open()
            Assert.Contains("JWC_TEMP.TXT", Assert.Single(run.Messages))
            ' Without jwc_temp.txt the form shows one message and closes.
            Assert.True(f.IsDisposed)
        End Using
        Using run As New FormRun
            run.WriteJwcTemp()
            Dim f As Form1 = run.Open()
            Assert.Contains("beam_sign.dat", Assert.Single(run.Messages))
            ' Without beam_sign.dat the form shows one message, stays open, and falls back to 10.5
            ' and 9.
            Assert.True(f.Visible)
            Assert.Equal("10.5", f.TextBox13.Text)
            Assert.Equal("9", f.TextBox12.Text)
        End Using
    End Sub

    ''' <summary>Starts "beam_sign.Tests.exe Structure" from the test folder and returns what StructureStart prints.</summary>
    Private Function StructureRun(ByVal blnWithData As Boolean) As String()
        Dim strDir As String = AppDomain.CurrentDomain.BaseDirectory
        Using run As New FormRun
            ' The child process works in the test binaries' folder, so its input files go there
            ' rather than into run's folder.
            run.WriteJwcTemp(strDir)
            If blnWithData Then File.WriteAllLines(Path.Combine(strDir, "StructureTrance.dat"), run.Setting.Take(21).Concat({"50", "100"}))
            Dim psi As New Diagnostics.ProcessStartInfo("mono", "beam_sign.Tests.exe Structure") With {
                .WorkingDirectory = strDir, .UseShellExecute = False, .RedirectStandardOutput = True}
            ' MONO_IOMAP=all lets Mono match file names regardless of case.
            psi.EnvironmentVariables("MONO_IOMAP") = "all"
            Try
                Using p As Diagnostics.Process = Diagnostics.Process.Start(psi)
                    ' The output is read to the end before waiting, so the child cannot block on a
                    ' full pipe.
                    Dim strOut As String = p.StandardOutput.ReadToEnd()
                    Assert.True(p.WaitForExit(60000))
                    Return strOut.TrimEnd(ControlChars.Cr, ControlChars.Lf).Split(ControlChars.Tab)
                End Using
            Finally
                ' Both files are removed even when an assertion fails, so the run without data
                ' never finds a leftover StructureTrance.dat.
                File.Delete(Path.Combine(strDir, "StructureTrance.dat"))
                File.Delete(Path.Combine(strDir, "jwc_temp.txt"))
            End Try
        End Using
    End Function

    <Fact>
    Public Sub Structure_TakesFoundationDataWithoutFloorHeight()
        Dim strOut() As String = StructureRun(True)
        ' TextBox10 is disabled and there is no message. The bracketed part is no longer 2330, so
        ' the floor height 3000 isn't used.
        Assert.Equal({"False", "G1", "-670(-820)", ""}, strOut)
    End Sub

    <Fact>
    Public Sub Structure_MissingDataGivesItsMessage()
        Dim strOut() As String = StructureRun(False)
        Assert.Equal("False", strOut(0))
        ' The fourth field is run.Messages joined by "|".
        Assert.Contains("StructureTrance.dat", strOut(3))
    End Sub
End Class
