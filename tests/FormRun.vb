''' <summary>
''' Test helper: opens Form1 as the program does, from a new folder of its own that holds the files
''' a test writes there, answers every message box the form shows, keeping their texts, and cancels its file dialog.
''' </summary>
Public Class FormRun
    Implements IDisposable

    Public ReadOnly strFolder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Public ReadOnly Messages As New List(Of String)
    Public Answer As DialogResult = DialogResult.OK
    Public Form As Form1
    ''' <summary>beam_sign.dat in Save_Setting's order: G1 at level -50, width (20)+400+25, height 600+20, 階高 3000.</summary>
    Public Setting() As String = {"G1", "-50", "400", "20", "25", "600", "0", "20", "3000", "9", "10.5",
        "True", "True", "False", "False", "False", "0", "0", "0", "0", "True", "", "False", "False"}
    Private WithEvents tmrAnswer As New Timer With {.Interval = 50}

    Public Sub New()
        Directory.CreateDirectory(strFolder)
        Environment.CurrentDirectory = strFolder
        Gloval.init()
        tmrAnswer.Start()
    End Sub

    Public Sub Write(ByVal strName As String, ByVal ParamArray strLines() As String)
        File.WriteAllText(Path.Combine(strFolder, strName), String.Join(vbCrLf, strLines) & vbCrLf)
    End Sub

    ''' <summary>The picked point (5000, 3000), layer group 0 at 1/100, text type 1: width 2, spacing 0.</summary>
    Public Sub WriteJwcTemp(Optional ByVal strFolderName As String = Nothing)
        File.WriteAllText(Path.Combine(If(strFolderName, strFolder), "jwc_temp.txt"), String.Join(vbCrLf,
            "lg0", "hcw 2 2.5 3 3.5 4 4.5 5 6 8 10", "hch 2 2.5 3 3.5 4 4.5 5 6 8 10", "hcd 0 0 0.5 0.5 0.5 0.5 1 1 1 1",
            "hs 100 100 100 100 100 100 100 100 100 100 100 100 100 100 100 100", "hp1 5000 3000") & vbCrLf)
    End Sub

    Public Sub WriteSetting()
        Write("beam_sign.dat", Setting)
    End Sub

    ''' <summary>Opens the form as Jw_cad starts it, with jwc_temp.txt and beam_sign.dat (Setting) beside it.</summary>
    Public Function OpenWithFiles() As Form1
        WriteJwcTemp()
        WriteSetting()
        Return Open()
    End Function

    Public Function Open() As Form1
        Form = New Form1
        Form.Show()
        Return Form
    End Function

    Public Function Read(ByVal strName As String) As String()
        Return File.ReadAllLines(Path.Combine(strFolder, strName))
    End Function

    Private Sub tmrAnswer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrAnswer.Tick
        For Each frmOpen As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form))
            If frmOpen.GetType().Name = "MessageBoxForm" Then
                Messages.Add(frmOpen.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(frmOpen))
                frmOpen.DialogResult = Answer
            ElseIf frmOpen.GetType().Name = "DialogForm" Then
                frmOpen.DialogResult = DialogResult.Cancel
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        tmrAnswer.Dispose()
        If Form IsNot Nothing Then Form.Dispose()
        Environment.CurrentDirectory = Path.GetTempPath()
        Directory.Delete(strFolder, True)
    End Sub
End Class
