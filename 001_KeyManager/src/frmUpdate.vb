''' <summary>
''' Checks for a newer release and shows its change history; the constructor loads localized labels
''' and the saved auto-check settings, and the Close button writes them back. On load the check runs
''' at once. It awaits the downloaded update text and splits it on line feeds. It compares the line
''' after "&lt;Version&gt;" with the running version and lists the lines between "&lt;History&gt;"
''' and "&lt;History end&gt;".
''' </summary>
Public Class frmUpdate
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Text = My.Resources.ChecksoftwareUpdate
        Me.CheckBoxAutoCheck.Text = My.Resources.AutoCheck
        Me.CheckBoxAutoCheck.Checked = KeyManagerSettings.AutoCheckNewSoftwareVersion
        Me.ComboBoxCheckPeriod.Text = KeyManagerSettings.AutoCheckPeriod
        Me.LabelDays.Text = My.Resources.repDays
        Me.LabelLastUpdate.Text = My.Resources.LastUpdateDate
        Me.btnCheck.Text = My.Resources.ChecksoftwareUpdate
        Me.dtpUpdateDate.Value = KeyManagerSettings.AutoCheckLastDate
        Me.ButtonOpenDownloadFolder.Text = My.Resources.Download
        Me.btnClose.Text = My.Resources.CloseX
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' The last-check date becomes the closing time, whether or not a check succeeded.
        KeyManagerSettings.AutoCheckLastDate = Now
        KeyManagerSettings.AutoCheckNewSoftwareVersion = Me.CheckBoxAutoCheck.Checked
        KeyManagerSettings.AutoCheckPeriod = Me.ComboBoxCheckPeriod.Text
        Me.Close()
    End Sub

    Private Sub ButtonOpenDownloadFolder_Click(sender As Object, e As EventArgs) Handles ButtonOpenDownloadFolder.Click

        Try
            Process.Start(OEM.DownloadFolder)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    Private Sub frmUpdate_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The check handler never reads its arguments, so passing Nothing is enough.
        btnCheck_Click(Nothing, Nothing)
    End Sub
    Private Sub ButtonHelp_Click(sender As Object, e As EventArgs) Handles ButtonHelp.Click
        ShowHelp(Me, "checkforsoftwareupdate")
    End Sub
    Private Async Sub btnCheck_Click(sender As Object, e As EventArgs) Handles btnCheck.Click
        Dim buff As String

        Cursor = Cursors.WaitCursor
        TextBoxUpdteDetails.Clear()
        Try
            buff = Await DownloadUpdateFileAsync()

            ' In VB string comparison, both a null and an empty download equal Nothing.
            If buff = Nothing Then
                TextBoxUpdteDetails.Text = My.Resources.FailToGetUpdate
            Else
                ' If "<Version>" is absent, FindIndex returns -1, so lines(0) is parsed; a parse
                ' failure falls to the Catch.
                Dim lines() As String = Split(buff, vbLf)

                'check for new version
                If My.Application.Info.Version < New Version(lines(Array.FindIndex(lines, Function(s) s = "<Version>") + 1)) Then
                    MsgBox(My.Resources.NewVersionAvailable, MsgBoxStyle.OkOnly)
                Else
                    TextBoxUpdteDetails.Text = My.Resources.NoUpdateAvailable + vbCrLf + vbCrLf
                End If

                'add new changes
                Dim historyStart As Integer = Array.FindIndex(lines, Function(s) s = "<History>") + 1
                For lineNumber = historyStart To Array.FindIndex(lines, Function(s) s = "<History end>") - 1
                    TextBoxUpdteDetails.Text += lines(lineNumber) + vbCrLf
                Next
            End If
        Catch ex As Exception
            ' Any failure replaces the whole text, including history already added.
            TextBoxUpdteDetails.Text = My.Resources.UpdateError
        End Try
        ' This runs after both success and a caught error, so the wait cursor is always reset.
        Cursor = Cursors.Default


    End Sub
End Class
