''' <summary>
''' Splits an hp or hcc line of jwc_temp.txt. A run of delimiters counts as one, so no piece is
''' empty: "hp1  5000  3000" gives {"hp1", "5000", "3000"}.
''' </summary>
Module Split2
    Public Function SplitNoEmpty(ByVal strString As String, ByVal strDelimiter As String) As String()
        Return strString.Split(New String() {strDelimiter}, StringSplitOptions.RemoveEmptyEntries)
    End Function
End Module
