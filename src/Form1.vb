' Builds a text file of drawing commands for one beam symbol from values typed into the form. At
' load it takes its settings either from StructureTrance.dat (run with the single argument
' Structure) or from beam_sign.dat plus an optional beam list. It then reads jwc_temp.txt to get
' the base point, scale, text sizes and pen defaults. TextChanged and CheckedChanged handlers keep
' the derived width, height, level and bottom-level texts up to date. Button1 validates the input,
' computes the symbol's points around the last base point, rotates them and writes temp.txt before
' closing. Beam names can come from a file or the clipboard; they are kept in Gloval.udtBeam and
' listed in ComboBox1.
Imports System.Text.RegularExpressions

Public Class Form1
    'グローバル変数
    Dim strFoldName As String
    Dim intFreeFile As Integer
    ''' <summary>
    ''' Holds every command line Button1 produces; it is written to temp.txt in one Print call, and
    ''' the form closes straight after.
    ''' </summary>
    Dim strWBuff As New System.Text.StringBuilder 'バッファ
    ''' <summary>
    ''' Set only by Button4 after a list file is read successfully; nothing here clears it, so once
    ''' it is True, later Button4 calls also refill ComboBox1.
    ''' </summary>
    Dim blnBeamDataReadMode As Boolean
    Dim strBeamListFileName As String

    ''' <summary>
    ''' Symbol proportions in symbol units, where the symbol is dblFugoHight high. Button1 scales
    ''' them by dblHiritsu (text height / dblFugoHight) and then by dblMagnification.
    ''' </summary>
    Dim dblFugoHight As Double = 10.5
    Dim dblFugoWide As Double = 9
    Dim dblFugoShikiri As Double = 1.75
    Dim dblFugo_Beam_NameOffSet As Double = 5.4
    Dim dblstrUpper_OffSet As Double = 3.4
    Dim dblHarisoko As Double = 7
    ''' <summary>
    ''' Drawing scale, picked in Button1 from the hs line of jwc_temp.txt by the default layer
    ''' group.
    ''' </summary>
    Dim dblMagnification As Double 'beam Hq
    ''' <summary>
    ''' TextBox13 divided by dblFugoHight. For TextBox13 = 10.5 the factor is 1, so the symbol
    ''' constants are used unchanged.
    ''' </summary>
    Dim dblHiritsu As Double
    ''' <summary>
    ''' Rotation angle in degrees, from ComboBox11. Data_Check keeps it within ±180.
    ''' </summary>
    Dim dblKitenKakudo As Double

    'jwc_temp.txt
    Dim blnJw_Temp_Get As Boolean
    Dim strZikuKaku As String
    Dim strHani As String()
    ''' <summary>
    ''' Base points, three rows (tag, x, y) by n columns. Column 0 stays empty and each hp line adds
    ''' one column, so after two hp lines UBound(strHp, 2) is 2. Button1 only uses the last column.
    ''' </summary>
    Dim strHp(,) As String = New String(2, 0) {}
    Dim strZumenSize As String
    ''' <summary>
    ''' Whole hs line split on spaces, so element 0 is the tag itself and the value for layer group
    ''' g is at index g + 1.
    ''' </summary>
    Dim strHs As String()
    ''' <summary>
    ''' These four arrays are the split hcw, hch, hcd and hcc lines. Element 0 is the tag, so text
    ''' type n sits at index n, matching strDefMojiType = ComboBox3.SelectedIndex + 1 in Button1.
    ''' </summary>
    Dim strHcw As String()
    Dim strHch As String()
    Dim strHcd As String()
    Dim strHp1 As String()
    Dim strHcc As String()
    Dim cn0() As String
    Dim strJwc_Temp_FileName As String

    Dim strDefFontName As String 'default font name
    Dim strFontName As String 'font name
    Dim strDefMojiType As String
    Dim strMojiType As String
    Dim strDefGlay As String
    Dim strGlay As String
    Dim strDefLay As String
    Dim strLay As String
    Dim strDefLineColor As String
    Dim strLineColor As String
    Dim strDefLineType As String
    Dim strLineType As String
    Dim strDefLineWide As String
    Dim strLineWide As String
    Dim strMojiKiten As String
    Dim strSolidColor As String
    Dim strZukeiType As String
    Dim strGlayName(15) As String
    Dim strLayName(15, 15) As String
    Dim intGlayProtect(15) As Integer
    Dim intLayProtect(15, 15) As Integer

    ''' <summary>
    ''' Messages indexed by intErrorNo. Data_Check fills them on every call before choosing one.
    ''' </summary>
    Dim strErrorStr(5) As String
    Dim intErrorNo As Integer

    ''' <summary>
    ''' Set only by GetStructure, from the last two lines of StructureTrance.dat. HarisokoLebel_Calc
    ''' subtracts both in mode 99.
    ''' </summary>
    Dim dblSuteCon As Double
    Dim dblSaiseki As Double

    ''' <summary>
    ''' 0 for normal start, 99 after a successful Structure start. It selects the bracketed value
    ''' HarisokoLebel_Calc shows.
    ''' </summary>
    Dim intDrawMode As Integer = 0

    'ローカル手続き
    Private Sub Jwc_Temp_Get()
        'jwc_temp.txt

        Dim intFreeFile As Integer
        ' After a line holding only "#", the lg, ly, lc, lt, lw, cn and cn" values go to the
        ' non-Def fields instead of the Def ones. Nothing resets this within one read.
        Dim blnMsWrite As Boolean 'misc用書込フラグ
        Dim blnMiscWrite As Boolean 'hcc読込後書込フラグ
        Dim blnMsRead As Boolean
        Dim strReadBuf As String

        ' Reads jwc_temp.txt line by line and files each value into the form's fields. Button1
        ' later needs strHp, strHs, strHcw, strHcd, strHch and strDefGlay from here. The function
        ' sets blnJw_Temp_Get only after the whole file has been read.
        intFreeFile = FreeFile()
        Try
            FileOpen(intFreeFile, strFoldName & "jwc_temp.txt", OpenMode.Input, OpenAccess.Read, OpenShare.LockWrite)

            Do While Not EOF(intFreeFile)
                strReadBuf = LineInput(intFreeFile)
                ' Dispatch is by line length first. One-character lines are markers, two-character
                ' lines are bare tags, three-character lines are a two-letter tag plus a
                ' one-character value, and longer lines are matched on three-, two- and
                ' one-character prefixes in turn.
                Select Case Len(strReadBuf)
                    Case 1
                        Select Case strReadBuf
                            Case "#"
                                blnMsWrite = True
                                blnMsRead = False
                                blnMiscWrite = False
                            Case Else
                        End Select
                    Case 2
                        Select Case strReadBuf.Substring(0, 2)
                            Case "hq"
                            Case "pl"
                                blnMiscWrite = True
                                'pl(用紙サイズ ex.A3横)
                            Case "z1", "z2", "z3", "z4", "z5"
                                ' Only z1 to z5 are kept; the value stored is the whole
                                ' two-character line.
                                strZukeiType = strReadBuf.Substring(0, 2)
                            Case Else
                        End Select
                    Case 3
                        ' A three-character line carries a single character after its tag, so
                        ' Right(…, 1) and Mid(…, 3) give the same value here. An lg or ly value of
                        ' two or more characters lands in the Case Else branch instead, where the
                        ' matching two-letter cases do nothing.
                        Select Case strReadBuf.Substring(0, 2)
                            Case "lg"
                                If blnMsWrite Then 'ms,miscのデータ(デフォルト)
                                    strGlay = Strings.Right(strReadBuf, 1)
                                Else
                                    strDefGlay = Strings.Right(strReadBuf, 1) 'デフォルトレイヤグループ
                                End If
                            Case "ly"
                                If blnMsWrite Then
                                    strLay = Strings.Right(strReadBuf, 1)
                                Else
                                    strDefLay = Strings.Right(strReadBuf, 1) 'デフォルトレイヤ
                                End If
                            Case "lc"
                                If blnMsWrite Then
                                    strLineColor = Strings.Mid(strReadBuf, 3)
                                Else
                                    strDefLineColor = Strings.Mid(strReadBuf, 3) 'デフォルトペン色
                                End If
                            Case "lt"
                                If blnMsWrite Then
                                    strLineType = Strings.Right(strReadBuf, 1)
                                Else
                                    strDefLineType = Strings.Right(strReadBuf, 1) 'デフォルト線種
                                End If
                            Case "lw"
                                If blnMsWrite Then
                                    strLineWide = Strings.Right(strReadBuf, 1)
                                Else
                                    strDefLineWide = Strings.Right(strReadBuf, 1) 'デフォルトペン幅
                                End If
                            Case "cn" 'デフォルト文字種
                                Dim strGetCn As String
                                ' Mid from position 3 on a three-character line gives exactly one
                                ' character, so only the types 0 to 9 can reach this branch.
                                strGetCn = Strings.Mid(strReadBuf, 3)
                                If strGetCn = "0" Then
                                    If blnMsWrite Then
                                        strMojiType = "0" 'hcw0をこのプログラムでは使わない
                                    Else
                                        strDefMojiType = "0" 'hcw0をこのプログラムでは使わない
                                    End If
                                    cn0 = strReadBuf.Split(" "c)
                                    If blnMsWrite Then
                                        strMojiType = Strings.Mid(strReadBuf, 3, 1)
                                    Else
                                        ' A three-character line is "cn0" alone: its split has no sizes.
                                        If UBound(cn0) >= 3 Then
                                            strHcw(0) = cn0(0)
                                            strHch(0) = cn0(1)
                                            strHcd(0) = cn0(2)
                                            strHcc(0) = cn0(3)
                                        End If
                                        strDefMojiType = Strings.Mid(strReadBuf, 3, 1)
                                    End If
                                Else
                                    If blnMsWrite Then
                                        strMojiType = Strings.Mid(strReadBuf, 3)
                                    Else
                                        strDefMojiType = Strings.Mid(strReadBuf, 3)
                                    End If
                                End If
                            Case "cc"
                                ' cc is stored the same way whether or not "#" has been seen.
                                strMojiKiten = Strings.Right(strReadBuf, 1)
                            Case "ms"
                                blnMsRead = True
                            Case Else
                        End Select

                    Case Else
                        ' Longer lines are tested against three independent Select blocks, so one
                        ' line can match more than one of them. For example, a line starting hcw
                        ' also has the two-letter prefix hc, which the second block ignores.
                        Select Case strReadBuf.Substring(0, 3)
                            Case "hzs"
                                ' The prefix is a three-letter tag plus a separator, so the value
                                ' starts at position 5. For example, "hzs A3" gives "A3".
                                strZumenSize = Strings.Mid(strReadBuf, 5)
                            Case "hcw"
                                strHcw = strReadBuf.Split(" "c)
                            Case "hch"
                                strHch = strReadBuf.Split(" "c)
                            Case "hcd"
                                strHcd = strReadBuf.Split(" "c)
                            Case "hcc"
                                ' Split2.SplitNoEmpty is used here and for hp, while hcw, hch and
                                ' hcd use a plain single-space Split. Their indexes line up only
                                ' when those lines use single spaces.
                                strHcc = Split2.SplitNoEmpty(strReadBuf, " ") 'misc用文字ベクトル
                            Case "fil"
                                strJwc_Temp_FileName = Strings.Mid(strReadBuf, 6)
                            ' A quote right after cn marks a font name, and Mid(…, 4) keeps
                            ' everything after the quote.
                            Case "cn" & Chr(34)
                                If blnMsWrite Then
                                    strFontName = Strings.Mid(strReadBuf, 4) 'ms,misc用フォント名
                                Else
                                    strDefFontName = Strings.Mid(strReadBuf, 4) 'フォント名
                                End If

                            Case "lc1"
                                strSolidColor = Strings.Mid(strReadBuf, 6)
                            Case Else
                        End Select

                        Select Case Strings.Left(strReadBuf, 2)
                            Case "hp"
                                ' Fields 1 and 2 of the split line are the x and y of the point. A
                                ' line that yields fewer than three fields makes this index access
                                ' throw.
                                strHp1 = Split2.SplitNoEmpty(strReadBuf, " ")
                                ' ReDim Preserve may only grow the last dimension, which is why
                                ' the points are stored column-wise.
                                ReDim Preserve strHp(2, UBound(strHp, 2) + 1)
                                strHp(0, UBound(strHp, 2)) = strHp1(0)
                                strHp(1, UBound(strHp, 2)) = strHp1(1)
                                strHp(2, UBound(strHp, 2)) = strHp1(2)
                            Case "hn"
                                strHani = strReadBuf.Split(" "c)
                            Case "hk"
                                strZikuKaku = Strings.Mid(strReadBuf, 4)
                            Case "hs"
                                strHs = strReadBuf.Split(" "c)
                            Case "ch"
                            Case "cv"
                            Case "cs"
                            Case "cr"
                            Case "co"
                            Case "cp"
                            Case "ct"
                            Case "ck"
                            Case "cz"
                            Case "c2"
                            Case "lg"
                            Case "ly"
                            Case "sl"
                            Case "sc"
                            Case "se"
                            Case "so"
                            Case "sg"
                            Case "BL"
                            Case Else
                        End Select

                        Select Case Strings.Left(strReadBuf, 1)
                            Case " "
                            Case Else
                        End Select

                End Select
            Loop
            ' FileClose with no argument closes every file opened with FileOpen. The Finally block
            ' calls it again, which is harmless once nothing is open.
            FileClose()

            ' Reached only after the loop ends without an exception. Form1_Load closes the form
            ' when this stays False.
            blnJw_Temp_Get = True

        Catch fe As System.IO.FileNotFoundException
            ' Only a missing file is caught here. Any other error goes up to Form1_Load after the
            ' Finally block closes the file.
            Windows.Forms.MessageBox.Show("ファイル 【 JWC_TEMP.TXT 】 がありません。" & vbCrLf & vbCrLf & _
                                          "【 beam_sign.bat 】 内に 【 cd 】 の記載がないか、単独で実行したか、システムに異常が考えられます。" & vbCrLf & vbCrLf & _
                                          "このまま実行できないので終了します。", Me.Text, MessageBoxButtons.OK)
        Finally
            FileClose()
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves the three width boxes (TextBox3, 4, 5), since BeamWide uses all three.
    ''' </summary>
    Private Sub TextBox4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox4.TextChanged, TextBox3.TextChanged, TextBox5.TextChanged
        BeamWide()
    End Sub


    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        ' Label18 must be set before BeamHight runs, because BeamHight reads it. For example,
        ' TextBox2 = -50 and TextBox7 = 30 give |-50 - 30| = 80.
        Label18.Text = Math.Abs(Val(TextBox2.Text) - Val(TextBox7.Text))
        HariRebel()
        BeamHight()
        ' Runs only from the TextBox2 handler because the bottom level uses TextBox2 but not
        ' TextBox7. The TextBox7 handler below leaves it out for that reason.
        HarisokoLebel_Calc()
        HariRebel()
    End Sub

    Private Sub TextBox7_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox7.TextChanged
        Label18.Text = Math.Abs(Val(TextBox2.Text) - Val(TextBox7.Text))
        HariRebel()
        BeamHight()
        HariRebel()
    End Sub

    Private Sub TextBox6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox6.TextChanged

        ' Height and bottom level both subtract or add TextBox6, so both are refreshed.
        BeamHight()
        HarisokoLebel_Calc()
    End Sub

    Private Sub TextBox9_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox9.TextChanged
        BeamHight()
        HarisokoLebel_Calc()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Closes without Save_Setting, so settings are saved only after a successful Button1 run.
        Me.Close()
    End Sub

    Private Sub TextBox10_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox10.TextChanged
        ' TextBox10 only changes the bracketed part of Label12.
        HarisokoLebel_Calc()
    End Sub

    Private Sub HarisokoLebel_Calc()
        Dim intHarisokoLebel As Integer
        ' The result is assigned to an Integer, so fractional inputs are rounded. Example:
        ' TextBox2 = -50, TextBox6 = 600, TextBox9 = 30 gives -680.
        intHarisokoLebel = Val(TextBox2.Text) - Val(TextBox6.Text) - Val(TextBox9.Text)

        Select Case intDrawMode
            Case 0
                ' In mode 0, TextBox10 = 0 shows the plain value. TextBox10 = 100 with the example
                ' above shows "-680(-580)".
                If Val(TextBox10.Text) = 0 Then
                    Label12.Text = intHarisokoLebel
                Else
                    Label12.Text = intHarisokoLebel & "(" & Val(TextBox10.Text) + intHarisokoLebel & ")"
                End If
            Case 99
                ' Mode 99 always adds a bracketed value. With dblSuteCon = 50 and dblSaiseki = 60
                ' the -680 example shows "-680(-790)".
                Label12.Text = intHarisokoLebel & "(" & intHarisokoLebel - dblSuteCon - dblSaiseki & ")"
            Case Else
        End Select

    End Sub

    Private Sub Load_Setting()
        Dim strString As String
        Dim intfreeFile As Integer
        intfreeFile = FreeFile()
        Try
            ' The 24 lines are read in the exact order Save_Setting writes them. Setting each
            ' TextBox fires its TextChanged handler, so the derived texts are rebuilt while
            ' loading. Check boxes take "True"/"False" and combo boxes an index string.
            FileOpen(intfreeFile, strFoldName & "beam_sign.dat", OpenMode.Input, OpenAccess.Read, OpenShare.LockWrite)
            strString = LineInput(intfreeFile)
            TextBox1.Text = strString
            strString = LineInput(intfreeFile)
            TextBox2.Text = strString
            strString = LineInput(intfreeFile)
            TextBox3.Text = strString
            strString = LineInput(intfreeFile)
            TextBox4.Text = strString
            strString = LineInput(intfreeFile)
            TextBox5.Text = strString
            strString = LineInput(intfreeFile)
            TextBox6.Text = strString
            strString = LineInput(intfreeFile)
            TextBox7.Text = strString
            strString = LineInput(intfreeFile)
            TextBox9.Text = strString
            strString = LineInput(intfreeFile)
            TextBox10.Text = strString
            strString = LineInput(intfreeFile)
            TextBox12.Text = strString
            strString = LineInput(intfreeFile)
            TextBox13.Text = strString
            strString = LineInput(intfreeFile)
            CheckBox1.Checked = strString
            strString = LineInput(intfreeFile)
            CheckBox2.Checked = strString
            strString = LineInput(intfreeFile)
            CheckBox3.Checked = strString
            strString = LineInput(intfreeFile)
            CheckBox4.Checked = strString
            strString = LineInput(intfreeFile)
            CheckBox5.Checked = strString
            strString = LineInput(intfreeFile)
            ComboBox3.SelectedIndex = strString
            strString = LineInput(intfreeFile)
            ComboBox4.SelectedIndex = strString
            strString = LineInput(intfreeFile)
            ComboBox10.SelectedIndex = strString
            strString = LineInput(intfreeFile)
            ComboBox11.SelectedIndex = strString
            strString = LineInput(intfreeFile)
            CheckBox6.Checked = strString
            strString = LineInput(intfreeFile)
            strBeamListFileName = strString
            strString = LineInput(intfreeFile)
            CheckBox7.Checked = strString
            strString = LineInput(intfreeFile)
            CheckBox8.Checked = strString
        Catch eo As System.IO.EndOfStreamException

        Catch fe As System.IO.FileNotFoundException

            ' When the file ends early, the EndOfStream catch above leaves the values already read
            ' in place without a message. Only a missing file, or a line that cannot be converted,
            ' produces a message here.
            Windows.Forms.MessageBox.Show("初期設定ファイル 【 beam_sign.dat 】 がありません。" & vbCrLf & vbCrLf & _
                                          "【 beam_sign.exe 】 と同じフォルダに【 beam_sign.dat 】が必要です。", _
                                          Me.Text, MessageBoxButtons.OK)
        Catch ex As Exception
            Windows.Forms.MessageBox.Show(ex.Message, Me.Text)
        Finally
            FileClose()
        End Try
    End Sub

    Private Sub Save_Setting()
        Dim intfreeFile As Integer
        intfreeFile = FreeFile()
        Try
            ' Output mode replaces the whole file. Any change to the order here must also be made
            ' in Load_Setting, which reads by position.
            FileOpen(intfreeFile, strFoldName & "beam_sign.dat", OpenMode.Output, OpenAccess.Default, OpenShare.LockWrite)
            PrintLine(intfreeFile, TextBox1.Text)
            PrintLine(intfreeFile, TextBox2.Text)
            PrintLine(intfreeFile, TextBox3.Text)
            PrintLine(intfreeFile, TextBox4.Text)
            PrintLine(intfreeFile, TextBox5.Text)
            PrintLine(intfreeFile, TextBox6.Text)
            PrintLine(intfreeFile, TextBox7.Text)
            PrintLine(intfreeFile, TextBox9.Text)
            PrintLine(intfreeFile, TextBox10.Text)
            PrintLine(intfreeFile, TextBox12.Text)
            PrintLine(intfreeFile, TextBox13.Text)
            PrintLine(intfreeFile, CheckBox1.Checked)
            PrintLine(intfreeFile, CheckBox2.Checked)
            PrintLine(intfreeFile, CheckBox3.Checked)
            PrintLine(intfreeFile, CheckBox4.Checked)
            PrintLine(intfreeFile, CheckBox5.Checked)
            PrintLine(intfreeFile, ComboBox3.SelectedIndex)
            PrintLine(intfreeFile, ComboBox4.SelectedIndex)
            PrintLine(intfreeFile, ComboBox10.SelectedIndex)
            PrintLine(intfreeFile, ComboBox11.SelectedIndex)
            PrintLine(intfreeFile, CheckBox6.Checked)
            PrintLine(intfreeFile, strBeamListFileName)
            PrintLine(intfreeFile, CheckBox7.Checked)
            PrintLine(intfreeFile, CheckBox8.Checked)
        Catch ex As Exception
            Windows.Forms.MessageBox.Show(ex.Message, Me.Text)
        Finally
            FileClose()
        End Try
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim args() As String
        ' Element 0 is the program path, so UBound = 1 means exactly one argument was given.
        args = Environment.GetCommandLineArgs()
        strFoldName = "d:\jww\test\beam_sign\"
        ' An empty prefix makes beam_sign.dat, jwc_temp.txt and temp.txt relative to the current
        ' directory. Only GetStructure replaces it, with the startup folder.
        strFoldName = ""
        If UBound(args) = 1 Then
            Select Case args(1)
                ' Any other single argument takes no branch, so no settings or list are loaded and
                ' the controls keep their designer values.
                Case "Structure"
                    If Not GetStructure() Then
                        Close()
                    End If
                    ' In Structure mode TextBox10 is locked because mode 99 uses dblSuteCon and
                    ' dblSaiseki instead of TextBox10.
                    TextBox10.Enabled = False
                    intDrawMode = 99
                    TextBox7.Focus()
                Case Else
            End Select
        Else
            Load_Setting()
            ' The saved list is reloaded only when a file name was stored and Gloval.BeamListRead
            ' returns True.
            If strBeamListFileName <> "" Then
                If Gloval.BeamListRead(strBeamListFileName) Then
                    SetBeamList()
                End If
            End If
        End If

        ' Runs after the settings so it uses the strFoldName chosen above: the current directory
        ' normally, the startup folder in Structure mode.
        Jwc_Temp_Get()
        If Not blnJw_Temp_Get Then 'jwc_temp.txtがない時
            Close()
        End If

        ' Computes the bottom level and width once more after everything is loaded.
        HarisokoLebel_Calc()
        BeamWide()

    End Sub

    Private Function GetStructure() As Boolean

        ' Structure mode reads its files from the program's own folder. Jwc_Temp_Get and temp.txt
        ' use this folder too.
        strFoldName = Windows.Forms.Application.StartupPath & "\"

        Dim intfreeFile As Integer
        intfreeFile = FreeFile()
        Try

            ' The first 21 lines match beam_sign.dat. The last two lines are numbers for
            ' dblSuteCon and dblSaiseki, parsed with Val, so non-numeric text gives 0.
            FileOpen(intfreeFile, strFoldName & "StructureTrance.dat", OpenMode.Input, OpenAccess.Read, OpenShare.LockWrite)
            Dim strString As String

            strString = LineInput(intfreeFile)
            TextBox1.Text = strString
            strString = LineInput(intfreeFile)
            TextBox2.Text = strString
            strString = LineInput(intfreeFile)
            TextBox3.Text = strString
            strString = LineInput(intfreeFile)
            TextBox4.Text = strString
            strString = LineInput(intfreeFile)
            TextBox5.Text = strString
            strString = LineInput(intfreeFile)
            TextBox6.Text = strString
            strString = LineInput(intfreeFile)
            TextBox7.Text = strString
            strString = LineInput(intfreeFile)
            TextBox9.Text = strString
            strString = LineInput(intfreeFile)
            TextBox10.Text = strString
            strString = LineInput(intfreeFile)
            TextBox12.Text = strString
            strString = LineInput(intfreeFile)
            TextBox13.Text = strString
            strString = LineInput(intfreeFile)
            CheckBox1.Checked = strString
            strString = LineInput(intfreeFile)
            CheckBox2.Checked = strString
            strString = LineInput(intfreeFile)
            CheckBox3.Checked = strString
            strString = LineInput(intfreeFile)
            CheckBox4.Checked = strString
            strString = LineInput(intfreeFile)
            CheckBox5.Checked = strString
            strString = LineInput(intfreeFile)
            ComboBox3.SelectedIndex = strString
            strString = LineInput(intfreeFile)
            ComboBox4.SelectedIndex = strString
            strString = LineInput(intfreeFile)
            ComboBox10.SelectedIndex = strString
            strString = LineInput(intfreeFile)
            ComboBox11.SelectedIndex = strString
            strString = LineInput(intfreeFile)
            CheckBox6.Checked = strString
            strString = LineInput(intfreeFile)
            dblSuteCon = Val(strString)
            strString = LineInput(intfreeFile)
            dblSaiseki = Val(strString)

        Catch fe As System.IO.FileNotFoundException

            Windows.Forms.MessageBox.Show("基礎データファイル 【 StructureTrance.dat 】 がありません。" & vbCrLf & vbCrLf & _
                                          "基礎データの連携が出来ません。", _
                                          Me.Text, MessageBoxButtons.OK)
            ' Return inside Catch still runs the Finally block, so the file is closed on every
            ' path. A short file is also reported as an error here and returns False.
            Return (False)
        Catch ex As Exception
            Windows.Forms.MessageBox.Show(ex.Message, Me.Text)
            Return (False)
        Finally
            FileClose()
        End Try
        Return (True)
    End Function

    Private Function Data_Check() As Boolean
        strErrorStr(0) = "選択されていません。"
        strErrorStr(1) = "不正な値です。"
        strErrorStr(2) = "9 ≦ 範囲 ≦ 12 です。"
        strErrorStr(3) = "±0 ≦ 角度 ≦ ±180 の範囲です。"
        strErrorStr(4) = "7 ≦ 範囲 ≦ 15 です。"
        ' Returns False by default, because Exit Function leaves Data_Check unassigned. The first
        ' failing check sets intErrorNo and focuses its control, so the checks' order decides
        ' which field the user is sent to.
        If Val(TextBox10.Text) < 0 Then intErrorNo = 1 : TextBox10.Focus() : Exit Function
        If Val(TextBox6.Text) < 200 Then intErrorNo = 1 : TextBox6.Focus() : Exit Function
        If Val(TextBox9.Text) < 0 Then intErrorNo = 1 : TextBox9.Focus() : Exit Function
        If Val(TextBox4.Text) < 0 Then intErrorNo = 1 : TextBox4.Focus() : Exit Function
        If Val(TextBox5.Text) < 0 Then intErrorNo = 1 : TextBox5.Focus() : Exit Function
        If Val(TextBox3.Text) < 150 Then intErrorNo = 1 : TextBox3.Focus() : Exit Function
        If ComboBox3.SelectedIndex = -1 Then intErrorNo = 0 : ComboBox3.Focus() : Exit Function
        If ComboBox10.SelectedIndex = -1 Then intErrorNo = 0 : ComboBox10.Focus() : Exit Function
        If ComboBox4.SelectedIndex = -1 Then intErrorNo = 0 : ComboBox4.Focus() : Exit Function
        ' TextBox13 must lie in 9..12 and TextBox12 in 7..15 (message indexes 2 and 4). ComboBox11
        ' is checked as a number within ±180 (index 3).
        If Val(TextBox13.Text) < 9 Or Val(TextBox13.Text) > 12 Then intErrorNo = 2 : TextBox13.Focus() : Exit Function
        If Val(TextBox12.Text) < 7 Or Val(TextBox12.Text) > 15 Then intErrorNo = 4 : TextBox12.Focus() : Exit Function
        If Val(ComboBox11.Text) > 180 Or Val(ComboBox11.Text) < -180 Then intErrorNo = 3 : ComboBox11.Focus() : Exit Function
        Data_Check = True
    End Function
    '実行
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Not Data_Check() Then
            MsgBox(strErrorStr(intErrorNo), MsgBoxStyle.Critical, Me.Text)
            Exit Sub
        End If

        Dim dblZujisyokikaku As Double
        Dim dblFugoX, dblFugoY, dblFugoMojiWide As Double
        Dim dblBeamNameX, dblBeamNameY, dblBeamNameMojiWide As Double
        Dim dblUpperRebelMojiX, dblUpperRebelMojiY, dblUpperRebelMojiWide As Double
        Dim dblSubRebelMojiX, dblSubRebelMojiY, dblSubRebelMojiWide As Double

        Dim dblX1, dblY1, dblX2, dblY2, dblX3, dblY3, dblX4, dblY4 As Double
        Dim dblX5, dblY5, dblX6, dblY6, dblX7, dblY7, dblX8, dblY8 As Double
        Dim dblX9, dblY9, dblX10, dblY10, dblX11, dblY11, dblX12, dblY12 As Double
        Dim dblX13, dblY13, dblX14, dblY14, dblX15, dblY15, dblX16, dblY16, dblX17, dblY17, dblX18, dblY18 As Double
        Dim dblX19, dblY19, dblX20, dblY20 As Double
        ' Symbol radius in symbol units: half the text height. TextBox13 = 10.5 gives 5.25.
        dblZujisyokikaku = Val(TextBox13.Text) / 2

        strDefMojiType = ComboBox3.SelectedIndex + 1
        dblHiritsu = Val(TextBox13.Text) / dblFugoHight
        ' strDefGlay is read as a hex digit and shifted by one past the tag. For example, group
        ' "A" is 10 and reads strHs(11).
        dblMagnification = strHs(Val("&h" & strDefGlay) + 1)
        dblKitenKakudo = Val(ComboBox11.Text)

        Dim dblBasepointX, dblBasepointY, dblCenterlineX, dblCenterlineY As Double
        ' The last base point from jwc_temp.txt is the symbol's centre.
        dblBasepointX = strHp(1, UBound(strHp, 2))
        dblBasepointY = strHp(2, UBound(strHp, 2))

        ' The two half-circle centres lie TextBox12 / 2 symbol units (times the scale) left and
        ' right of the base point. TextBox12 = 9 puts them at ±4.5 × dblMagnification.
        dblCenterlineX = dblBasepointX - Val(TextBox12.Text) / 2 * dblMagnification
        dblCenterlineY = dblBasepointY
        dblX7 = dblBasepointX + Val(TextBox12.Text) / 2 * dblMagnification
        dblY7 = dblBasepointY

        dblX1 = dblCenterlineX
        ' Points 1 and 9 are the top of the two half-circles, and points 2 and 10 the bottom.
        ' Together they make the two horizontal lines of the outline.
        dblY1 = dblBasepointY + dblZujisyokikaku * dblMagnification

        dblX9 = dblX7
        dblY9 = dblBasepointY + dblZujisyokikaku * dblMagnification

        dblX2 = dblCenterlineX
        dblY2 = dblBasepointY - dblZujisyokikaku * dblMagnification

        dblX10 = dblX7
        dblY10 = dblBasepointY - dblZujisyokikaku * dblMagnification

        ' Points 5, 13, 3 and 11 are where horizontal lines at ±dblFugoShikiri × dblHiritsu cross
        ' the circles, giving sqrt(r² - h²) outward from each centre. With r = 5.25 and h = 1.75
        ' that is sqrt(24.5) ≈ 4.95. Since h × dblHiritsu = TextBox13 / 6 and r = TextBox13 / 2,
        ' the root is always real for positive heights.
        dblX5 = dblX1 - System.Math.Sqrt(System.Math.Pow(dblZujisyokikaku, 2) - System.Math.Pow(dblFugoShikiri * dblHiritsu, 2)) * dblMagnification
        dblY5 = dblBasepointY + dblFugoShikiri * dblHiritsu * dblMagnification

        dblX13 = dblX9 + System.Math.Sqrt(System.Math.Pow(dblZujisyokikaku, 2) - System.Math.Pow(dblFugoShikiri * dblHiritsu, 2)) * dblMagnification
        dblY13 = dblBasepointY + dblFugoShikiri * dblHiritsu * dblMagnification

        dblX3 = dblX2 - System.Math.Sqrt(System.Math.Pow(dblZujisyokikaku, 2) - System.Math.Pow(dblFugoShikiri * dblHiritsu, 2)) * dblMagnification
        dblY3 = dblBasepointY - dblFugoShikiri * dblHiritsu * dblMagnification

        dblX11 = dblX10 + System.Math.Sqrt(System.Math.Pow(dblZujisyokikaku, 2) - System.Math.Pow(dblFugoShikiri * dblHiritsu, 2)) * dblMagnification
        dblY11 = dblBasepointY - dblFugoShikiri * dblHiritsu * dblMagnification

        dblX4 = dblBasepointX - dblFugo_Beam_NameOffSet / (dblFugoWide / 2) * (Val(TextBox12.Text) / 2) * dblMagnification
        dblY4 = dblBasepointY

        dblX12 = dblBasepointX + dblFugo_Beam_NameOffSet / (dblFugoWide / 2) * (Val(TextBox12.Text) / 2) * dblMagnification
        dblY12 = dblBasepointY

        dblX18 = dblBasepointX
        ' Points 18 and 19 sit two thirds of the radius above and below the centre; the width and
        ' height texts are anchored there.
        dblY18 = dblBasepointY + dblZujisyokikaku * 2 / 3 * dblMagnification

        dblX19 = dblBasepointX
        dblY19 = dblBasepointY - dblZujisyokikaku * 2 / 3 * dblMagnification

        If CheckBox1.Checked = True Then
            dblX20 = dblBasepointX
            ' Point 20 is placed only when CheckBox1 is ticked; it anchors the bottom-level text
            ' below the symbol.
            dblY20 = dblBasepointY - dblHarisoko * dblHiritsu * dblMagnification
        End If

        ' At angle 0 no rotation is applied. Otherwise every point is passed with the base point
        ' and the angle to Rotation.MojiRotation.
        If Val(ComboBox11.Text) = 0 Then
        Else
            Rotation.MojiRotation(dblBasepointX, dblBasepointY, dblCenterlineX, dblCenterlineY, dblKitenKakudo)
            Rotation.MojiRotation(dblBasepointX, dblBasepointY, dblX7, dblY7, dblKitenKakudo)
            Rotation.MojiRotation(dblBasepointX, dblBasepointY, dblX1, dblY1, dblKitenKakudo)
            Rotation.MojiRotation(dblBasepointX, dblBasepointY, dblX9, dblY9, dblKitenKakudo)
            Rotation.MojiRotation(dblBasepointX, dblBasepointY, dblX2, dblY2, dblKitenKakudo)
            Rotation.MojiRotation(dblBasepointX, dblBasepointY, dblX10, dblY10, dblKitenKakudo)
            Rotation.MojiRotation(dblBasepointX, dblBasepointY, dblX5, dblY5, dblKitenKakudo)
            Rotation.MojiRotation(dblBasepointX, dblBasepointY, dblX13, dblY13, dblKitenKakudo)
            Rotation.MojiRotation(dblBasepointX, dblBasepointY, dblX3, dblY3, dblKitenKakudo)
            Rotation.MojiRotation(dblBasepointX, dblBasepointY, dblX11, dblY11, dblKitenKakudo)
            Rotation.MojiRotation(dblBasepointX, dblBasepointY, dblX4, dblY4, dblKitenKakudo)
            Rotation.MojiRotation(dblBasepointX, dblBasepointY, dblX12, dblY12, dblKitenKakudo)
            Rotation.MojiRotation(dblBasepointX, dblBasepointY, dblX18, dblY18, dblKitenKakudo)
            Rotation.MojiRotation(dblBasepointX, dblBasepointY, dblX19, dblY19, dblKitenKakudo)

            Rotation.MojiRotation(dblBasepointX, dblBasepointY, dblX20, dblY20, dblKitenKakudo)
        End If

        If CheckBox6.Checked = True Then
            ' With CheckBox6 ticked, the base point itself is written out first.
            strWBuff.Append("pn9")
            strWBuff.Append(vbCrLf)
            strWBuff.Append("pt ")
            strWBuff.Append(dblBasepointX)
            strWBuff.Append(" ")
            strWBuff.Append(dblBasepointY)
            strWBuff.Append(vbCrLf)
        End If

        'ペン色
        strWBuff.Append("lc")
        ' Combo indexes are zero-based, and the written pen color, line type and text type are
        ' one-based.
        strWBuff.Append(ComboBox10.SelectedIndex + 1)
        strWBuff.Append(vbCrLf)
        '線の種類
        strWBuff.Append("lt")
        strWBuff.Append(ComboBox4.SelectedIndex + 1)
        strWBuff.Append(vbCrLf)
        '文字種
        strWBuff.Append("cn")
        strWBuff.Append(ComboBox3.SelectedIndex + 1)
        strWBuff.Append(vbCrLf)

        'graphic(四分円)
        strWBuff.Append("ci ")
        strWBuff.Append(dblCenterlineX)
        strWBuff.Append(" ")
        strWBuff.Append(dblCenterlineY)
        strWBuff.Append(" ")
        strWBuff.Append(dblZujisyokikaku * dblMagnification)
        strWBuff.Append(" 90 270 1 ")
        strWBuff.Append(dblKitenKakudo)
        strWBuff.Append(vbCrLf)
        'graphic(四分円)
        strWBuff.Append("ci ")
        strWBuff.Append(dblX7)
        strWBuff.Append(" ")
        strWBuff.Append(dblY7)
        strWBuff.Append(" ")
        strWBuff.Append(dblZujisyokikaku * dblMagnification)
        strWBuff.Append(" 270 90 1 ")
        strWBuff.Append(dblKitenKakudo)
        strWBuff.Append(vbCrLf)

        ' Lines of four bare numbers are segments, written as x1 y1 x2 y2: the top edge, the
        ' bottom edge and the two inner dividing lines.
        strWBuff.Append(dblX1)
        strWBuff.Append(" ")
        strWBuff.Append(dblY1)
        strWBuff.Append(" ")
        strWBuff.Append(dblX9)
        strWBuff.Append(" ")
        strWBuff.Append(dblY9)
        strWBuff.Append(vbCrLf)

        strWBuff.Append(dblX2)
        strWBuff.Append(" ")
        strWBuff.Append(dblY2)
        strWBuff.Append(" ")
        strWBuff.Append(dblX10)
        strWBuff.Append(" ")
        strWBuff.Append(dblY10)
        strWBuff.Append(vbCrLf)

        '裄方向のシンボルのエッジ
        strWBuff.Append(dblX5)
        strWBuff.Append(" ")
        strWBuff.Append(dblY5)
        strWBuff.Append(" ")
        strWBuff.Append(dblX13)
        strWBuff.Append(" ")
        strWBuff.Append(dblY13)
        strWBuff.Append(vbCrLf)
        '梁の四角
        strWBuff.Append(dblX3)
        strWBuff.Append(" ")
        strWBuff.Append(dblY3)
        strWBuff.Append(" ")
        strWBuff.Append(dblX11)
        strWBuff.Append(" ")
        strWBuff.Append(dblY11)
        strWBuff.Append(vbCrLf)
        ' cc4 is written just before the ch text lines.
        strWBuff.Append("cc4")
        strWBuff.Append(vbCrLf)

        '梁Rebel
        Dim dblMoji_Start_X As Double
        Dim dblMoji_Start_Y As Double

        ' The offset is half the text width, scaled, projected onto the rotated x and y axes. At
        ' 0° it is all in x, and at 90° (cos ≈ 0, sin = 1) almost all in y. The width comes from
        ' StringLenth.Moji_Wide using the selected type's hcw and hcd entries.
        dblMoji_Start_X = dblMagnification * StringLenth.Moji_Wide(TextBox1.Text & " " & TextBox8.Text, strHcw(Val(strDefMojiType)), Val(strHcd(strDefMojiType))) * Math.Cos(dblKitenKakudo * Math.PI / 180) / 2
        dblMoji_Start_Y = dblMagnification * StringLenth.Moji_Wide(TextBox1.Text & " " & TextBox8.Text, strHcw(Val(strDefMojiType)), Val(strHcd(strDefMojiType))) * Math.Sin(dblKitenKakudo * Math.PI / 180) / 2

        ' First text: beam name and level string (TextBox8) at the base point, with the rotated
        ' half-width offset.
        strWBuff.Append("ch ")
        strWBuff.Append(dblBasepointX)
        strWBuff.Append(" ")
        strWBuff.Append(dblBasepointY)
        strWBuff.Append(" ")
        strWBuff.Append(dblMoji_Start_X)
        strWBuff.Append(" ")
        strWBuff.Append(dblMoji_Start_Y)
        strWBuff.Append(" ")
        strWBuff.Append(Chr(34))
        strWBuff.Append(TextBox1.Text)
        strWBuff.Append(" ")
        strWBuff.Append(TextBox8.Text)
        strWBuff.Append(vbCrLf)

        '梁の幅
        dblMoji_Start_X = dblMagnification * StringLenth.Moji_Wide(TextBox11.Text, strHcw(Val(strDefMojiType)), Val(strHcd(strDefMojiType))) * Math.Cos(dblKitenKakudo * Math.PI / 180) / 2
        dblMoji_Start_Y = dblMagnification * StringLenth.Moji_Wide(TextBox11.Text, strHcw(Val(strDefMojiType)), Val(strHcd(strDefMojiType))) * Math.Sin(dblKitenKakudo * Math.PI / 180) / 2
        strWBuff.Append("ch ")
        strWBuff.Append(dblX18)
        strWBuff.Append(" ")
        strWBuff.Append(dblY18)
        strWBuff.Append(" ")
        strWBuff.Append(dblMoji_Start_X)
        strWBuff.Append(" ")
        strWBuff.Append(dblMoji_Start_Y)
        strWBuff.Append(" ")
        strWBuff.Append(Chr(34))
        strWBuff.Append(TextBox11.Text)
        strWBuff.Append(vbCrLf)
        '梁の高さ
        dblMoji_Start_X = dblMagnification * StringLenth.Moji_Wide(TextBox14.Text, strHcw(Val(strDefMojiType)), Val(strHcd(strDefMojiType))) * Math.Cos(dblKitenKakudo * Math.PI / 180) / 2
        dblMoji_Start_Y = dblMagnification * StringLenth.Moji_Wide(TextBox14.Text, strHcw(Val(strDefMojiType)), Val(strHcd(strDefMojiType))) * Math.Sin(dblKitenKakudo * Math.PI / 180) / 2
        strWBuff.Append("ch ")
        strWBuff.Append(dblX19)
        strWBuff.Append(" ")
        strWBuff.Append(dblY19)
        strWBuff.Append(" ")
        strWBuff.Append(dblMoji_Start_X)
        strWBuff.Append(" ")
        strWBuff.Append(dblMoji_Start_Y)
        strWBuff.Append(" ")
        strWBuff.Append(Chr(34))
        strWBuff.Append(TextBox14.Text)
        strWBuff.Append(vbCrLf)


        '梁の高さの根拠
        If CheckBox1.Checked = True Then
            ' The bottom-level text gets its own cn0 line, built from the selected type's hcw, hch
            ' and hcd values, before its ch line.
            strWBuff.Append("cn0 ")
            strWBuff.Append(strHcw(Val(strDefMojiType)))
            strWBuff.Append(" ")
            strWBuff.Append(strHch(Val(strDefMojiType)))
            strWBuff.Append(" ")
            strWBuff.Append(strHcd(Val(strDefMojiType)))
            strWBuff.Append(" 9")
            strWBuff.Append(vbCrLf)
            dblMoji_Start_X = dblMagnification * StringLenth.Moji_Wide(Label12.Text, strHcw(Val(strDefMojiType)), Val(strHcd(strDefMojiType))) * Math.Cos(dblKitenKakudo * Math.PI / 180) / 2
            dblMoji_Start_Y = dblMagnification * StringLenth.Moji_Wide(Label12.Text, strHcw(Val(strDefMojiType)), Val(strHcd(strDefMojiType))) * Math.Sin(dblKitenKakudo * Math.PI / 180) / 2
            strWBuff.Append("ch ")
            strWBuff.Append(dblX20)
            strWBuff.Append(" ")
            strWBuff.Append(dblY20)
            strWBuff.Append(" ")
            strWBuff.Append(dblMoji_Start_X)
            strWBuff.Append(" ")
            strWBuff.Append(dblMoji_Start_Y)
            strWBuff.Append(" ")
            strWBuff.Append(Chr(34))
            strWBuff.Append(Label12.Text)
            strWBuff.Append(vbCrLf)
        End If

        '書き込み
        Dim intFreeFile As Integer = FreeFile()
        ' Output mode replaces any earlier temp.txt. Settings are saved only after the file is
        ' written, and then the form closes.
        FileOpen(intFreeFile, strFoldName & "temp.txt", OpenMode.Output, OpenAccess.Default, OpenShare.LockWrite)
        Print(intFreeFile, strWBuff.ToString)
        FileClose(intFreeFile)

        Save_Setting()
        Close()

    End Sub

    Private Function Circle_Ration(ByVal dblSyokikaku As Double, ByVal dblKakudo As Double) As Double
        Dim dblReturn As Double
        dblReturn = dblSyokikaku + dblKakudo
        If dblReturn > 360 Then
            dblReturn = 360 - dblReturn
        End If
        Circle_Ration = dblReturn
    End Function

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' Only Label12's visibility follows CheckBox1; its text is still kept current by
        ' HarisokoLebel_Calc.
        If CheckBox1.Checked = True Then
            Label12.Visible = True
        Else
            Label12.Visible = False
        End If
    End Sub

    Private Sub BeamWide()
        ' With CheckBox7 the width is shown as a total with the centre value in brackets. For
        ' example, 25, 300 and 25 give "350(300)".
        If CheckBox7.Checked Then '構造幅
            TextBox11.Text = Val(TextBox4.Text) + Val(TextBox3.Text) + Val(TextBox5.Text) & "(" & TextBox3.Text & ")"
        Else
            Dim strLeft As String
            ' Otherwise each part is left out when its value is 0 or empty (Val gives 0).
            ' CheckBox2 and CheckBox3 bracket the side parts. For example, 25, 300, 25 with
            ' CheckBox2 ticked gives "(25)+300+25", and a side of 0 gives "300+25".
            If Val(TextBox4.Text) = 0 Then
                strLeft = ""
            Else
                If CheckBox2.Checked Then
                    strLeft = "(" & TextBox4.Text & ")" & "+"
                Else
                    strLeft = TextBox4.Text & "+"
                End If
            End If
            Dim strCenter As String
            If Val(TextBox3.Text) = 0 Then
                strCenter = ""
            Else
                strCenter = TextBox3.Text
            End If
            Dim strRight As String
            If Val(TextBox5.Text) = 0 Then
                strRight = ""
            Else
                If CheckBox3.Checked Then
                    strRight = "+" & "(" & TextBox5.Text & ")"
                Else
                    strRight = "+" & TextBox5.Text
                End If
            End If
            TextBox11.Text = strLeft & strCenter & strRight
        End If
    End Sub

    Private Sub BeamHight()
        If CheckBox8.Checked Then '構造高さ
            ' With CheckBox8 the height is -TextBox2 + TextBox6 + TextBox9 + TextBox7. For
            ' example, -50, 600, 30, 0 gives "680(600)".
            TextBox14.Text = Val(TextBox2.Text) * (-1) + Val(TextBox6.Text) + Val(TextBox9.Text) + Val(TextBox7.Text) & "(" & TextBox6.Text & ")"
        Else
            Dim strLeft As String
            ' Unlike the other parts, the left part is dropped only when Label18's text is empty,
            ' not when its value is 0.
            If Label18.Text = "" Then
                strLeft = ""
            Else
                If CheckBox5.Checked Then
                    strLeft = "(" & Label18.Text & ")" & "+"
                Else
                    strLeft = Label18.Text & "+"
                End If
            End If

            Dim strCenter As String
            If Val(TextBox6.Text) = 0 Then
                strCenter = ""
            Else
                strCenter = TextBox6.Text
            End If

            Dim strRight As String
            If Val(TextBox9.Text) = 0 Then
                strRight = ""
            Else
                If CheckBox4.Checked Then
                    strRight = "+" & "(" & TextBox9.Text & ")"
                Else
                    strRight = "+" & TextBox9.Text
                End If
            End If

            TextBox14.Text = strLeft & strCenter & strRight
        End If
    End Sub

    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        BeamWide()
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        BeamWide()
    End Sub

    Private Sub CheckBox5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox5.CheckedChanged
        BeamHight()
    End Sub

    Private Sub CheckBox4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox4.CheckedChanged
        BeamHight()
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Button2 is the default button, so pressing Enter answers No. Clearing
        ' strBeamListFileName means the next Save_Setting stores no list file to reload.
        If Windows.Forms.MessageBox.Show("梁リストを初期化します。" & vbCrLf & vbCrLf & _
                                         "よろしいですか？。", _
                                          Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Information, _
                                          MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            Gloval.init()
            strBeamListFileName = ""
            ComboBox1.Enabled = False
            TextBox1.ReadOnly = False
        End If
    End Sub

    ''' <summary>
    ''' Builds TextBox8 as TextBox7's value followed by TextBox2 in brackets, with "±" before any
    ''' zero. For example, "30" and "-50" give "30(-50)", "0" and "0" give "±0(±0)", and an empty
    ''' TextBox7 gives "(-50)".
    ''' </summary>
    Private Sub HariRebel()
        Dim strLeft As String

        Dim strRebelD As String
        Dim strCenter As String
        strLeft = ""

        strRebelD = ""
        strCenter = ""

        If Val(TextBox2.Text) = 0 Then
            strLeft = "±"
        End If
        If TextBox7.Text = "" Then
            strRebelD = ""
            strCenter = ""
        Else
            If Val(TextBox7.Text) = 0 Then
                strRebelD = "±"
            End If
            strCenter = strRebelD & Val(TextBox7.Text)
        End If

        TextBox8.Text = strCenter & "(" & strLeft & TextBox2.Text & ")"
    End Sub

    Private Sub TextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress, TextBox7.KeyPress, TextBox5.KeyPress, TextBox4.KeyPress, TextBox12.KeyPress, TextBox13.KeyPress, TextBox11.KeyPress, TextBox10.KeyPress, TextBox9.KeyPress, TextBox8.KeyPress, TextBox6.KeyPress, TextBox3.KeyPress

        ' And binds tighter than Or, so space to "," (which includes "+"), "/" and everything
        ' above "9" are rejected. That leaves digits, "-" and "." along with control keys such as
        ' Backspace, which are below space.
        If e.KeyChar >= " "c And e.KeyChar < "-"c Or e.KeyChar > "9"c Or e.KeyChar = "/"c Then
            Beep()
            e.Handled = True
        End If

    End Sub

    Private Sub Form1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        ' Turning the tooltip off and on again dismisses any tip still showing when the mouse
        ' leaves the form.
        ToolTip1.Active = False
        ToolTip1.Active = True
    End Sub

    'リスト読込み（ファイル）
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim result As DialogResult

        ' The list and the combo are cleared before the dialog opens, so cancelling leaves them empty.
        Gloval.init()
        ComboBox1.Items.Clear()

        With OpenFileDialog1
            ' The dialog only picks a file name; Gloval.BeamListRead does the reading and reports
            ' success.
            .Title = "データ保存"
            .Filter = "テキストファイル(*.txt)|*.txt"
            .FileName = ""
            .RestoreDirectory = True
        End With
        result = OpenFileDialog1.ShowDialog()

        If result = Windows.Forms.DialogResult.OK Then
            strBeamListFileName = OpenFileDialog1.FileName
            If Gloval.BeamListRead(strBeamListFileName) Then
                blnBeamDataReadMode = True
            End If
        End If

        If blnBeamDataReadMode Then
            SetBeamList()
        End If

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Dim i As Integer

        ' SetBeamList lists udtBeam from index 1, so combo index k maps to udtBeam(k + 1).
        i = ComboBox1.SelectedIndex + 1
        TextBox1.Text = ComboBox1.SelectedItem
        ' Each assignment fires that box's TextChanged handler, so level, height and width texts
        ' are rebuilt from the chosen beam.
        TextBox2.Text = Gloval.udtBeam(i).dblLevel
        TextBox6.Text = Gloval.udtBeam(i).dblHight
        TextBox3.Text = Gloval.udtBeam(i).dblWide

    End Sub

    '更新(クリップボード)
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        Gloval.init()
        ComboBox1.Items.Clear()

        Dim strReadBuf As String
        If Windows.Forms.Clipboard.ContainsText = True Then
            strReadBuf = Windows.Forms.Clipboard.GetText()
        Else
            MsgBox("クリップボードの内容が対応できるものではありません。", MsgBoxStyle.Critical, Me.Text)
            Exit Sub
        End If

        Dim strSplitBuf As String()
        Dim strSplitBuffBuf As String()

        ' Rows are split on CrLf. Text with no CrLf at all has UBound 0 and is rejected.
        strSplitBuf = Split(strReadBuf, vbCrLf)

        If UBound(strSplitBuf) < 1 Then
            MsgBox("クリップボードの内容が対応出来ないデータです。", MsgBoxStyle.Critical, Me.Text)
            Exit Sub
        End If

        Dim lng As Long
        ' The loop stops before the last piece, which is whatever follows the final CrLf. For
        ' example, "FG1<tab>-50<tab>300<tab>600" plus CrLf splits into two pieces and only piece 0
        ' is read.
        For lng = 0 To UBound(strSplitBuf) - 1
            strSplitBuffBuf = Split(strSplitBuf(lng), vbTab)
            ' Each row must have exactly four tab-separated fields: name, level, width, height.
            If UBound(strSplitBuffBuf) <> 3 Then
                MsgBox("クリップボードの内容が梁データと異なります。", MsgBoxStyle.Critical, Me.Text)
                Exit Sub
            End If

            If Not Regex.IsMatch(strSplitBuffBuf(0), "[FG|fg|FB|fb]") Then
                MsgBox("梁の名前が不正です。", MsgBoxStyle.Critical, Me.Text)
                Exit Sub
            End If

            '正常と思われる場合
            ReDim Preserve Gloval.udtBeam(UBound(Gloval.udtBeam) + 1)
            Dim x As Integer
            x = UBound(Gloval.udtBeam)
            Gloval.udtBeam(x).strName = strSplitBuffBuf(0)
            Gloval.udtBeam(x).dblLevel = ChangeNum(strSplitBuffBuf(1))
            Gloval.udtBeam(x).dblWide = ChangeNum(strSplitBuffBuf(2))
            Gloval.udtBeam(x).dblHight = ChangeNum(strSplitBuffBuf(3))
        Next

        SetBeamList()

    End Sub

    Private Sub SetBeamList()

        Dim i As Integer

        ' BeginUpdate and EndUpdate stop the combo from redrawing on each Add.
        ComboBox1.BeginUpdate()
        ComboBox1.Items.Clear()
        For i = 1 To UBound(Gloval.udtBeam)
            ComboBox1.Items.Add(Gloval.udtBeam(i).strName)
        Next
        ComboBox1.EndUpdate()

        ' Once a list is loaded the name comes from ComboBox1, so TextBox1 is made read-only.
        ' Button3 makes it editable again.
        ComboBox1.Enabled = True
        TextBox1.ReadOnly = True

    End Sub

    Friend Shared Function ChangeNum(ByVal strString As String) As Double
        Dim strReplase1 As String
        ' Removes the characters ",", "+", "/" and "*" before Val, so "1,200" gives 1200 and "+50"
        ' gives 50. Val then reads up to the first character that is not part of a number and
        ' returns 0 for text with no leading number.
        strReplase1 = Replace(strString, ",", "")
        strReplase1 = Replace(strReplase1, "+", "")
        strReplase1 = Replace(strReplase1, "/", "")
        strReplase1 = Replace(strReplase1, "*", "")

        Return Val(strReplase1)
    End Function

    Private Sub CheckBox7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox7.CheckedChanged
        ' CheckBox7 switches BeamWide between the total and the part-by-part form.
        BeamWide()
    End Sub

    Private Sub CheckBox8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox8.CheckedChanged
        ' CheckBox8 switches BeamHight between the total and the part-by-part form.
        BeamHight()
    End Sub

End Class
