' Lets the user pick a repository folder and enter a ZIP password, starting from the current
' RepositoryFolder and ZIPPassword values. Saving writes the edited values back to those
' variables, stores Simple3DES-encrypted copies in KeyManagerSettings, then closes the form.
Option Explicit On

Public Class frmRepositoryOptions
    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Text = My.Resources.RepositoryConfiguration
        lblRepositoryFolder.Text = My.Resources.RepositoryFolder
        lblZIPPassword.Text = My.Resources.PasswordString
        btnSave.Text = My.Resources.SaveX
        lblFolder.Text = RepositoryFolder
        txtZIPPassword.Text = ZIPPassword
    End Sub

    Private Sub btnFolder_Click(sender As Object, e As EventArgs) Handles btnFolder.Click
        Using fb As New FolderBrowserDialog With {
            .SelectedPath = lblFolder.Text,
            .ShowNewFolderButton = True
        }

        If fb.ShowDialog = DialogResult.OK Then
            ' The application's own Database subfolder is rejected without any message, so the
            ' label keeps its previous folder. The comparison is an exact, case-sensitive string
            ' match.
            If fb.SelectedPath <> My.Application.Info.DirectoryPath + "\Database" Then
                lblFolder.Text = fb.SelectedPath
            End If
        End If
        End Using

    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' These are assigned before the Try, so they keep the new values even if encryption
        ' throws.
        RepositoryFolder = lblFolder.Text
        ZIPPassword = txtZIPPassword.Text

        Try
            Dim objSimple3Des As New Simple3DES
            KeyManagerSettings.RepositoryFolder = objSimple3Des.EncryptData(RepositoryFolder)
            KeyManagerSettings.RepositoryPassword = objSimple3Des.EncryptData(ZIPPassword)
        Catch ex As Exception
            MsgBox("Error in " & System.Reflection.MethodBase.GetCurrentMethod.Name & ", Exception:  ," & ex.Message)
        End Try


        ' Reached both on success and after the error message.
        Me.Close()

    End Sub

    Private Sub picHelp_Click(sender As Object, e As EventArgs) Handles picHelp.Click
        ShowHelp(Me, "repositoryconfiguration")
    End Sub
End Class
