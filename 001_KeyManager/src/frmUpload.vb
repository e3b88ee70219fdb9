' Shows the logged-in site's local Access database in a grid, with the last-write times of the
' database and of its zip copy in the repository folder. Clicking the row's commit cell writes a
' new encrypted zip copy. Load builds the rows, and CellClick reads the site name back from the
' clicked row. RepositoryFolder, ZIPPassword, LoggedSite and ShowHelp are used by this class but
' declared outside it.
Imports Ionic.Zip
Imports System.IO
Public Class frmUpload
    Private UploadText As String = My.Resources.UploadToRepository
    Private RepositoryDate As String = My.Resources.RepositoryDate
    ''' <summary>
    ''' Database folder beside the executable; CellClick builds the same path again on its own.
    ''' </summary>
    Private LocalDBPath As String = My.Application.Info.DirectoryPath & "\Database"
    Private NeverRepositoryFileWarning As String = My.Resources.NeverRepositoryFileWarning

    Private DatabaseUploadedText As String = My.Resources.DatabaseUploadedText
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Text = UploadText
        colSite.HeaderText = My.Resources.Site
        colUploadDate.HeaderText = My.Resources.RepositoryDate
        colLocalDate.HeaderText = My.Resources.LocalDBDate

        btnClose.Text = My.Resources.CloseX

    End Sub

    Private Sub frmCommit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Cursor = Cursors.WaitCursor
        Try
            ' The pattern has no wildcard, so the array holds the site's file only when it exists
            ' directly in this folder.
            Dim files As String() = Directory.GetFiles(LocalDBPath, $"{LoggedSite.SiteName}.accdb", SearchOption.TopDirectoryOnly)
            If files.Count > 0 Then
                For i = 0 To files.Count - 1
                    ' Keeps the file name and then drops the six characters of ".accdb", so
                    ' "...\Database\North.accdb" becomes "North".
                    files(i) = Split(files(i), Path.DirectorySeparatorChar).Last
                    files(i) = Strings.Left(files(i), files(i).Length - 6)
                Next
                Array.Sort(files)
                For i = 0 To files.Count - 1
                    If files(i) = "GarvaDex" Then Continue For
                    Dim localdate As String = Format(File.GetLastWriteTime(LocalDBPath & "\" & files(i) & ".accdb"), "yyyy/MM/dd HH:mm:ss")
                    ' Stays empty when the repository has no zip for the site.
                    Dim repositorydate As String = ""
                    Dim zipfile As String = RepositoryFolder & "\" & files(i) & ".zip"
                    If File.Exists(zipfile) Then
                        repositorydate = Format(File.GetLastWriteTime(zipfile), "yyyy/MM/dd HH:mm:ss")
                    End If
                    ' Values fill the row in order: site, repository date, local date and the
                    ' upload caption.
                    dgvSites.Rows.Add(files(i), repositorydate, localdate, UploadText)
                Next
            End If
        Catch ex As Exception
            MsgBox("Error in " & System.Reflection.MethodBase.GetCurrentMethod.Name & ", Exception:  ," & ex.Message)
        End Try
        Cursor = Cursors.Default
    End Sub
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Private Sub dgvSites_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSites.CellClick
        ' A negative RowIndex means the header was clicked, so it is ignored.
        If e.ColumnIndex = colCommit.Index AndAlso e.RowIndex >= 0 Then
            If Not IO.Directory.Exists(RepositoryFolder) Then
                MsgBox(My.Resources.NoRepositoryFolder)
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            Dim sitename = dgvSites(colSite.Index, e.RowIndex).Value.ToString
            Dim singleDatabasePath = My.Application.Info.DirectoryPath & "\Database\" & sitename & ".accdb"
            Dim singleZipBackup = RepositoryFolder & "\" & sitename & ".zip"
            Try
                ' A missing zip yields the earliest possible time from GetLastWriteTime instead of
                ' an error, so the prompt appears only when an existing copy is newer than the
                ' local database.
                If File.GetLastWriteTime(singleZipBackup) > File.GetLastWriteTime(singleDatabasePath) Then
                    If MsgBox(NeverRepositoryFileWarning, MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If
                End If

                ' Builds a new archive with the database at its root and saves it over any
                ' existing zip.
                Using zip As New ZipFile()
                    zip.Password = ZIPPassword ' set the password
                    zip.Encryption = EncryptionAlgorithm.WinZipAes256
                    zip.AddFile(singleDatabasePath, "")
                    zip.Save(singleZipBackup)
                End Using
                MsgBox(DatabaseUploadedText)

            Catch ex As Exception
                MsgBox("Error in " & System.Reflection.MethodBase.GetCurrentMethod.Name & ", Exception:  ," & ex.Message)
            End Try
            ' Runs after both success and a caught error; the declined-prompt path resets the
            ' cursor itself.
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub picHelp_Click(sender As Object, e As EventArgs) Handles picHelp.Click
        ShowHelp(Me, "uploadtorepository")
    End Sub

End Class
