' Test helpers: the forms run on the test thread, so the tests run one at a time, and every
' message box the program shows is answered and its text kept.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module TestSupport

    ''' <summary>The texts of the message boxes shown since the last Start, in order.</summary>
    Public ReadOnly MsgBoxTexts As New List(Of String)
    ''' <summary>The button each message box is closed with.</summary>
    Public MsgBoxAnswer As DialogResult = DialogResult.Yes
    Private WithEvents Closer As Timer

    ''' <summary>Answers each message box (a modal loop on this thread) with MsgBoxAnswer.</summary>
    Public Sub StartMsgBoxCatcher(Optional answer As DialogResult = DialogResult.Yes)
        MsgBoxTexts.Clear()
        MsgBoxAnswer = answer
        If Closer Is Nothing Then Closer = New Timer With {.Interval = 30}
        Closer.Start()
    End Sub

    Private Sub Closer_Tick(sender As Object, e As EventArgs) Handles Closer.Tick
        For Each f As Form In Application.OpenForms
            If f.GetType().Name = "MessageBoxForm" Then
                Dim text = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                MsgBoxTexts.Add(If(text Is Nothing, f.Text, CStr(text.GetValue(f))))
                f.DialogResult = MsgBoxAnswer
                Exit For
            End If
        Next
    End Sub

    ''' <summary>The test runner runs a shadow copy of the program, away from the OEM files built beside
    ''' the tests: they are copied into the program's folder once.</summary>
    Public Sub CopyOemFiles(programFolder As String)
        Dim oem As String = Path.Combine(programFolder, "OEM")
        If Not Directory.Exists(oem) Then
            Directory.CreateDirectory(oem)
            For Each f As String In Directory.GetFiles(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "OEM"))
                File.Copy(f, Path.Combine(oem, Path.GetFileName(f)))
            Next
        End If
    End Sub

End Module
