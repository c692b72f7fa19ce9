''' <summary>
''' The beam list. Slot 0 of udtBeam is never listed: beams stand in slots 1 to UBound, and
''' ComboBox1's index k is slot k + 1.
''' </summary>
Module Gloval
    Public Structure Beam
        Dim strName As String
        Dim dblLevel As Double
        Dim dblWide As Double
        Dim dblHight As Double
    End Structure

    Public udtBeam(0) As Beam

    Public Sub init()
        ReDim udtBeam(0)
    End Sub

    ''' <summary>
    ''' Fills the list from a file of one beam a line: name, level, width and height separated by
    ''' tabs, read as ChangeNum reads them. Blank lines are passed over. A file that can't be opened
    ''' or a line that isn't four fields empties the list and gives False.
    ''' </summary>
    Public Function BeamListRead(ByVal strFileName As String) As Boolean
        Dim intFreeFile As Integer
        Dim strReadBuf As String
        Dim strSplitBuf As String()
        Dim intBeam As Integer

        init()
        intFreeFile = FreeFile()
        Try
            FileOpen(intFreeFile, strFileName, OpenMode.Input, OpenAccess.Read, OpenShare.LockWrite)
            Do While Not EOF(intFreeFile)
                strReadBuf = LineInput(intFreeFile)
                If strReadBuf <> "" Then
                    strSplitBuf = Split(strReadBuf, vbTab)
                    If UBound(strSplitBuf) <> 3 Then
                        init()
                        Return False
                    End If
                    ReDim Preserve udtBeam(UBound(udtBeam) + 1)
                    intBeam = UBound(udtBeam)
                    udtBeam(intBeam).strName = strSplitBuf(0)
                    udtBeam(intBeam).dblLevel = Form1.ChangeNum(strSplitBuf(1))
                    udtBeam(intBeam).dblWide = Form1.ChangeNum(strSplitBuf(2))
                    udtBeam(intBeam).dblHight = Form1.ChangeNum(strSplitBuf(3))
                End If
            Loop
            Return True
        Catch ex As Exception
            init()
            Return False
        Finally
            FileClose(intFreeFile)
        End Try
    End Function
End Module
