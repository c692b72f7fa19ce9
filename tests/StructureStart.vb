''' <summary>
''' The Structure start runs in a process of its own, "beam_sign.Tests.exe Structure", because
''' Form1_Load takes its mode from the command line. It prints what the test checks.
''' </summary>
Module StructureStart
    Sub Main()
        Using run As New FormRun
            Dim f As Form1 = run.Open()
            Console.WriteLine(f.TextBox10.Enabled & vbTab & f.TextBox1.Text & vbTab & f.Label12.Text & vbTab & String.Join("|", run.Messages))
        End Using
    End Sub
End Module
