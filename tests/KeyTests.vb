''' <summary>
''' Checks which keys the text boxes accept, by raising KeyPress on them. A key counts as refused
''' when a handler sets Handled.
''' </summary>
Public Class KeyTests
    <Fact>
    Public Sub NumberFields_TakeDigitsMinusPointAndControlKeysOnly()
        Using run As New FormRun
            Dim f As Form1 = run.OpenWithFiles()
            ' OnKeyPress is protected, so it is called through reflection. It raises KeyPress with
            ' the same args, so Handled shows the handler's answer.
            Dim onKeyPress As Reflection.MethodInfo = GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            ' Backspace must pass too, along with digits, minus and point.
            For Each chrKey As Char In "0123456789-." & vbBack
                Dim e As New KeyPressEventArgs(chrKey)
                onKeyPress.Invoke(f.TextBox2, {e})
                Assert.False(e.Handled, "refused " & AscW(chrKey))
            Next
            For Each chrKey As Char In " +,/a:梁"
                Dim e As New KeyPressEventArgs(chrKey)
                onKeyPress.Invoke(f.TextBox6, {e})
                Assert.True(e.Handled, "took " & chrKey)
            Next
            ' The name field takes letters that the number fields refuse.
            For Each chrKey As Char In "FG"
                Dim e As New KeyPressEventArgs(chrKey)
                onKeyPress.Invoke(f.TextBox1, {e})
                Assert.False(e.Handled, "name refused " & chrKey)
            Next
        End Using
    End Sub
End Class
