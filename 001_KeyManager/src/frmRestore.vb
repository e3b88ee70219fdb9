' Lets the user restore the current site's Access database from a timestamped copy in the
' RepositoryBackup folder. Load reads the backup file names into FullNamesList and fills the site
' combo. Selecting a site fills the grid with that site's backup timestamps from the same list.
' Clicking a Restore cell closes the site and copies the chosen backup over the live database
' file.
Option Explicit On

Imports System.IO


Public Class frmRestore

    Private ReadOnly RestoreText As String = My.Resources.RestorePreviousVersion
    Private ReadOnly RestoreDoneText As String = My.Resources.RestoreDoneText
    Private ReadOnly LocalDBPath As String = My.Application.Info.DirectoryPath & "\Database"
    ''' <summary>
    ''' Backups are looked for only directly in this folder, not in subfolders.
    ''' </summary>
    Private ReadOnly RepositoryBackupFolder As String = LocalDBPath & "\RepositoryBackup"
    ''' <summary>
    ''' Stays Nothing if the backup folder does not exist. After Load, each entry is a bare file
    ''' name, and names that match the backup pattern have lost their ".accdb" extension.
    ''' </summary>
    Private FullNamesList() As String
    Private ReadOnly Sites As New List(Of String)


    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Text = RestoreText
        lblSite.Text = My.Resources.Site
        colBackupDate.HeaderText = My.Resources.BackupFileDate
        btnOpenBackupFolder.Text = My.Resources.OpenBackupFolder
        btnClose.Text = My.Resources.CloseX

    End Sub

    Private Sub frmRestore_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Cursor = Cursors.WaitCursor


        Try
            If Directory.Exists(RepositoryBackupFolder) Then
                ' The wildcard only pre-filters by site-name prefix. The Like test below enforces
                ' the exact "name date time" form.
                FullNamesList = Directory.GetFiles(RepositoryBackupFolder, $"{modVarijabli.LoggedSite.SiteName}*.accdb", SearchOption.TopDirectoryOnly)

                If FullNamesList.Count > 0 Then
                    For i = 0 To FullNamesList.Count - 1
                        FullNamesList(i) = Split(FullNamesList(i), Path.DirectorySeparatorChar).Last
                        If FullNamesList(i) Like ($"{modVarijabli.LoggedSite.SiteName} ####.##.## ##.##.##.accdb") Then
                            ' Removing the 6-character ".accdb" leaves "Site ####.##.## ##.##.##".
                            ' Dropping a further 20 characters (one space plus the 19-character
                            ' timestamp) leaves just the site name.
                            FullNamesList(i) = Strings.Left(FullNamesList(i), FullNamesList(i).Length - 6)
                            Dim str As String = Strings.Left(FullNamesList(i), FullNamesList(i).Length - 20)
                            ' Sites guards against adding the same site to the combo once per
                            ' backup.
                            If Not Sites.Contains(str) Then
                                Sites.Add(str)
                                comboSites.Items.Add(str)
                            End If
                        End If
                    Next
                End If
            End If
            ' Setting the index raises SelectedIndexChanged, which fills the grid with the first
            ' site's backups.
            If comboSites.Items.Count > 0 Then comboSites.SelectedIndex = 0

        Catch ex As Exception
            MsgBox("Error in " & System.Reflection. _
                   MethodBase.GetCurrentMethod().Name & _
                   ", Exception:  ," & ex.Message)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub comboSites_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboSites.SelectedIndexChanged
        Try
            dgvCopies.Rows.Clear()
            For i = 0 To FullNamesList.Count - 1

                ' Entries that failed the pattern in Load still end in ".accdb", so they never
                ' match here. The last 19 characters are the timestamp shown in the grid.
                If FullNamesList(i) Like (comboSites.Text & " ####.##.## ##.##.##") Then dgvCopies.Rows.Add(Strings.Right(FullNamesList(i), 19), RestoreText)

            Next

        Catch ex As Exception
            MsgBox("Error in " & System.Reflection. _
                   MethodBase.GetCurrentMethod().Name & _
                   ", Exception:  ," & ex.Message)
        End Try
    End Sub

    Private Sub dgvCopies_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCopies.CellClick
        Try
            ' Ignores header clicks (row -1) and clicks outside the Restore column.
            If Not e.ColumnIndex = colRestore.Index OrElse e.RowIndex < 0 Then Return

            CloseSite(KeyManagerSettings.DBIsAccess)
            ' The source path is rebuilt from the combo's site name and the row's timestamp.
            ' Passing True overwrites the existing database file.
            File.Copy($"{RepositoryBackupFolder}\{comboSites.Text} {dgvCopies(colBackupDate.Index, e.RowIndex).Value.ToString}.accdb", $"{My.Application.Info.DirectoryPath}\Database\{comboSites.Text}.accdb", True)

            MsgBox(My.Resources.RestoreDoneText)

        Catch ex As Exception
            MsgBox("Error in " & System.Reflection. _
                   MethodBase.GetCurrentMethod().Name & _
                   ", Exception:  ," & ex.Message)
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnOpenRepositoryFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenBackupFolder.Click
        Process.Start("explorer.exe", RepositoryBackupFolder)
    End Sub

    Private Sub picHelp_Click(sender As Object, e As EventArgs) Handles picHelp.Click
        ShowHelp(Me, "restorepreviousversion")
    End Sub
End Class
