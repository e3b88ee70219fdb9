' Compares the current site's zip archive in the repository folder with the matching Access
' database in the local Database folder, and extracts the archive into that folder on request.
' Load points two FileSystemWatchers at the repository and local folders, fills the grid through
' subRefresh, and only then turns the watchers on, so any later create, change, delete or rename
' in either folder rebuilds the grid. Clicking the action cell closes the site, waits for the
' Access lock file to clear, and moves any existing local database into a backup folder before
' extracting. Column 0 of the grid holds the bare site name that the click handler uses to build
' every path.
Imports System.IO
Imports Ionic.Zip

Public Class frmDownload
    Dim DownloadText As String = My.Resources.DownloadFromRepository
    Dim RepositoryDate As String = My.Resources.RepositoryDate
    Dim DatabaseUpdatedText As String = My.Resources.DatabaseUpdatedText
    Dim AddText As String = My.Resources.Add
    Dim DBWillBeReplacedWarning As String = My.Resources.DBWillBeReplacedWarning
    ''' <summary>
    ''' The Database folder sits beside the executable, and the backup folder is nested inside it.
    ''' </summary>
    Dim LocalDBPath As String = My.Application.Info.DirectoryPath & "\Database"
    Dim RepositoryBackupFolder As String = LocalDBPath & "\RepositoryBackup"

    Public Sub New()

        'This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Text = DownloadText
        colSite.HeaderText = My.Resources.Site
        colUploadDate.HeaderText = My.Resources.RepositoryDate
        colLocalDate.HeaderText = My.Resources.LocalDBDate
        btnOpenLocalFolder.Text = My.Resources.OpenLocalDBFolder
        btnOpenRepositoryFolder.Text = My.Resources.OpenRepositoryFolder
        btnOpenLocalFolder.Text = My.Resources.OpenLocalDBFolder
        btnClose.Text = My.Resources.CloseX
    End Sub

    Private Sub frmUpdate_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        fswRepositary.Path = RepositoryFolder
        fswLocal.Path = LocalDBPath
        subRefresh()
        fswLocal.EnableRaisingEvents = True
        fswRepositary.EnableRaisingEvents = True
    End Sub
    Public Sub subRefresh()

        Me.Cursor = Cursors.WaitCursor
        dgvSites.Rows.Clear()
        Try
            Dim sFiles() As String
            ' Only a zip named after the logged site is matched, so the grid lists that site
            ' alone.
            sFiles = Directory.GetFiles(RepositoryFolder, String.Format("{0}.zip", LoggedSite.SiteName), SearchOption.TopDirectoryOnly)

            If sFiles.Count > 0 Then
                For i As Integer = 0 To sFiles.Count - 1
                    ' Strips the folder and the four-character ".zip" extension, e.g.
                    ' "C:\Repo\Alpha.zip" becomes "Alpha", which then names both the zip and the
                    ' local ".accdb".
                    Dim parts As String() = Split(sFiles(i), Path.DirectorySeparatorChar)
                    sFiles(i) = parts.Last
                    sFiles(i) = Strings.Left(sFiles(i), sFiles(i).Length - 4)
                Next
                Array.Sort(sFiles)
                For i As Integer = 0 To sFiles.Count - 1
                    Dim LastModified As String = Format(File.GetLastWriteTime(RepositoryFolder & "\" & sFiles(i) & ".zip"), "yyyy/MM/dd HH:mm:ss")

                    Dim LocalDBFile As String = ""

                    Dim colCaption As String = AddText

                    Dim sLocalFile = LocalDBPath & "\" & sFiles(i) & ".accdb"
                    If File.Exists(sLocalFile) Then
                        LocalDBFile = Format(File.GetLastWriteTime(sLocalFile), "yyyy/MM/dd HH:mm:ss")
                    End If
                    If File.Exists(sLocalFile) Then colCaption = DownloadText
                    dgvSites.Rows.Add(sFiles(i), LastModified, LocalDBFile, colCaption)
                Next
            End If

        Catch ex As Exception
            MsgBox("Error in " & System.Reflection.MethodBase.GetCurrentMethod().Name & ", Exception: " & ex.Message)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub dgvSites_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSites.CellClick
        If Not Directory.Exists(RepositoryFolder) Then
            MsgBox(My.Resources.NoRepositoryFolder)
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        Try
            ' Header clicks arrive with RowIndex -1, and clicks outside the action column are
            ' ignored.
            If e.ColumnIndex <> colUpdate.Index OrElse e.RowIndex < 0 Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            ' The site is closed before the file is touched so that Access can release the
            ' database.
            CloseSite(KeyManagerSettings.DBIsAccess)
            Dim LockFilePath As String = LocalDBPath & "\" & dgvSites(0, e.RowIndex).Value.ToString & ".laccdb"
            ' Polls up to 100 times at 100 ms, about ten seconds in all, for the ".laccdb" lock
            ' file that Access keeps while the database is open.
            For counter = 1 To 100
                If Not File.Exists(LockFilePath) Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Dim FileName As String = dgvSites(0, e.RowIndex).Value.ToString
            Dim BackupFileName As String = dgvSites(0, e.RowIndex).Value.ToString & ".accdb"

            If Not Directory.Exists(RepositoryBackupFolder) Then
                Directory.CreateDirectory(RepositoryBackupFolder & "\")
            End If
            If dgvSites(e.ColumnIndex, e.RowIndex).Value.ToString = DownloadText Then
                If MsgBox(DBWillBeReplacedWarning, MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                If File.Exists(LocalDBPath & "\" & BackupFileName) Then
                    ' The backup name has the site name, a space and a yyyy.MM.dd HH.mm.ss
                    ' timestamp, using dots because colons are not allowed in file names. Moving
                    ' the file rather than copying it leaves no local database until the
                    ' extraction runs.
                    File.Move(LocalDBPath & "\" & BackupFileName, RepositoryBackupFolder & "\" & FileName & " " & Format(Now(), "yyyy.MM.dd HH.mm.ss") & ".accdb")
                End If
            End If
            Using zip1 = ZipFile.Read(RepositoryFolder + "\" + dgvSites(0, e.RowIndex).Value.ToString & ".zip")
                zip1.Password = ZIPPassword
                ' Existing files with the same names in the Database folder are replaced without a
                ' prompt.
                zip1.ExtractAll(LocalDBPath, ExtractExistingFileAction.OverwriteSilently)
            End Using
            MsgBox(DatabaseUpdatedText)
            ' When the form is shown as a dialog, setting DialogResult closes it and reports
            ' success to the caller.
            DialogResult = DialogResult.OK
        Catch ex As Exception
            MsgBox("Error in " & System.Reflection.MethodBase.GetCurrentMethod().Name & ", Exception:  ," & ex.Message)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub btnOpenRepositoryFolder_Click(sender As Object, e As EventArgs) Handles btnOpenRepositoryFolder.Click
        Process.Start("explorer.exe", RepositoryFolder)
    End Sub

    Private Sub btnOpenLocalFolder_Click(sender As Object, e As EventArgs) Handles btnOpenLocalFolder.Click
        Process.Start("explorer.exe", LocalDBPath)
    End Sub

    ''' <summary>
    ''' One handler serves both watchers, so a change in either folder rebuilds the whole grid.
    ''' </summary>
    Private Sub fswRepositary_Changed(sender As Object, e As FileSystemEventArgs) Handles fswRepositary.Created, fswRepositary.Changed, fswRepositary.Deleted, fswLocal.Created, fswLocal.Changed, fswLocal.Deleted
        subRefresh()
    End Sub
    Private Sub fswRepositary_Renamed(sender As Object, e As RenamedEventArgs) Handles fswRepositary.Renamed, fswLocal.Renamed
        subRefresh()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub picHelp_Click(sender As Object, e As EventArgs) Handles picHelp.Click
        ShowHelp(Me, "downloadfromrepository")
    End Sub
End Class
