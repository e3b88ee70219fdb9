' This form backs up the data store. The constructor localizes captions and creates a default
' folder. The backup button either copies the logged site's Access file or asks SQL Server to back
' up the KeyManager database over the shared connection gSQL_Connection. It then opens Explorer on
' the result. The button stays disabled with a wait cursor while this runs, and both are restored
' on every exit path.
Imports System.Data.SqlClient

Public Class frmBackupDatabase

    Private ReadOnly LocalDBPath As String = $"{My.Application.Info.DirectoryPath}\Database"

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Text = My.Resources.CreateBackup
        lblSaveFolder.Text = My.Resources.SelectFolder
        btnBackup.Text = My.Resources.CreateBackup
        btnExit.Text = My.Resources.CloseX

        Dim strTemp As String = $"{My.Application.Info.DirectoryPath}\Database\RepositoryBackup"
        txtFolder.Text = strTemp
        ' The default folder is created up front so that the dialog's starting path and a backup
        ' to the default location both point at an existing directory.
        If Not IO.Directory.Exists(strTemp) Then IO.Directory.CreateDirectory(strTemp)

    End Sub

    Private Sub btnSaveLocation_Click(sender As Object, e As EventArgs) Handles btnSaveLocation.Click
        Using folDialog As New FolderBrowserDialog With {.SelectedPath = txtFolder.Text}
        If folDialog.ShowDialog() = DialogResult.OK Then txtFolder.Text = folDialog.SelectedPath
        End Using
    End Sub

    Private Sub btnBackup_Click(sender As Object, e As EventArgs) Handles btnBackup.Click
        btnBackup.Enabled = False
        Cursor = Cursors.WaitCursor

        Try
            ' This early exit must restore the button and cursor itself, because Exit Sub skips
            ' the reset at the end of the method.
            If txtFolder.TextLength = 0 Then
                MsgBox(My.Resources.SelectBackupLocation)
                txtFolder.Focus()
                btnBackup.Enabled = True
                Cursor = Cursors.Default
                Exit Sub
            End If

            ' Dots replace colons because colons are invalid in Windows file names, and the
            ' year-first order makes names sort chronologically.
            Dim strTimeStamp As String = Format(Now, "yyyy.MM.dd HH.mm.ss")
            Dim strSaveLocation As String = txtFolder.Text
            Dim strBackupFileName As String
            If KeyManagerSettings.DBIsAccess Then
                strBackupFileName = $"{strSaveLocation}\{LoggedSite.SiteName} {strTimeStamp}.accdb"
                ' File.Copy without overwrite throws if the target already exists; such errors
                ' land in the Catch block.
                IO.File.Copy($"{LocalDBPath}\{LoggedSite.SiteName}.accdb", strBackupFileName)
            Else
                strBackupFileName = $"{strSaveLocation}\{OEM.SoftwareName} SQL backup {strTimeStamp}.bak"
                ' A CommandTimeout of 0 removes the time limit for long backups, and SQL Server
                ' writes the file, so the path must be valid on the server machine.
                Dim cmdBackup As New SqlCommand With {.Connection = gSQL_Connection, .CommandTimeout = 0, .CommandText = "BACKUP DATABASE KeyManager to disk=@BackupFile"}
                cmdBackup.Parameters.AddWithValue("@BackupFile", strBackupFileName)
                cmdBackup.ExecuteNonQuery()
            End If

            ' The /select argument makes Explorer highlight the new file, and the quotes keep
            ' paths with spaces intact.
            Process.Start("Explorer.exe", "/select,""" & strBackupFileName & """")

        Catch ex As Exception
            MessageBox.Show($"{System.Reflection.MethodBase.GetCurrentMethod().Name}{vbCrLf}{ex.Message}", OEM.SoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' This runs after both success and a caught exception, so the form is usable again either
        ' way.
        btnBackup.Enabled = True
        Cursor = Cursors.Default
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        ShowHelp(Me, "createbackupofthedatabase")
    End Sub

End Class
