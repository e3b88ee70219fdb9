' Lists the Access databases in the Database folder beside the executable and lets the user delete
' one. Loading the form fills the list, and a confirmed delete removes the file and then rebuilds
' the list, so the list and Delete button match what remains.
Imports System.IO
Imports System.Reflection

Public Class frmDeleteSite
    Friend SiteNameToOpen As String = ""
    Friend NewSite As Boolean

    Sub New()
        'Add any initialization after the InitializeComponent() call.
        InitializeComponent()
        subSetupText()
    End Sub

    Public Sub subSetupText()
        Text = My.Resources.Sites

        btnDelete.Text = My.Resources.DeleteSite
        btnExit.Text = My.Resources.CloseX
    End Sub

    Private Sub frmSites_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        subShowSites()
    End Sub

    Private Sub subShowSites()
        Cursor = Cursors.WaitCursor

        ListSites.Items.Clear()
        Try
            'Gather the sites
            For Each DBfile In Directory.GetFiles(String.Format("{0}\Database", My.Application.Info.DirectoryPath), "*.accdb", SearchOption.TopDirectoryOnly)
                ListSites.Items.Add(Path.GetFileNameWithoutExtension(DBfile))
            Next

            If ListSites.Items.Count > 0 Then ListSites.SelectedIndex = 0
            ' With no databases found, Delete stays disabled.
            btnDelete.Enabled = ListSites.Items.Count > 0
        Catch ex As Exception
            MsgBox(MethodInfo.GetCurrentMethod.Name & ", Exception: ," & ex.Message)
        End Try

        Cursor = Cursors.Default
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        Try
            If ListSites.Items.Count = 0 Then Return

            Dim result = MsgBox(My.Resources.DeleteSite & " " & ListSites.Text & "?", MsgBoxStyle.YesNo)
            If result = MsgBoxResult.Yes Then
                ' If this fails, the Catch reports it and the list is not refreshed.
                File.Delete(String.Format("{0}\Database\{1}.accdb", My.Application.Info.DirectoryPath, ListSites.Text))

                subShowSites()
            End If

        Catch ex As Exception
            MsgBox(MethodInfo.GetCurrentMethod.Name & ", Exception: ," & ex.Message)
        End Try
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        ' Setting DialogResult closes the form when it is shown as a dialog.
        DialogResult = DialogResult.Cancel
    End Sub
End Class
