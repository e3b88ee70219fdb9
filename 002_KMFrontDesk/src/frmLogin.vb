Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.IO

Public Class frmLogin

  Public Sub New()
    ' This call is required by the designer.
    InitializeComponent()
    Text = My.Resources.LoginX
    ' The logo is read from the OEM folder beside the executable, so a missing file makes
    ' Image.FromFile throw here.
    PictureLogo.BackgroundImage = Image.FromFile(My.Application.Info.DirectoryPath & "/OEM/AppLogo.png")

    lblUserName.Text = My.Resources.OperatorX
    lblPassword.Text = My.Resources.PasswordString

    ' In Access mode each site is its own .accdb file, so the site picker is shown. In SQL Server
    ' mode the shared connection decides the database, so the picker is hidden.
    If KMFrontDeskSettings.DBIsAccess Then
      lblSiteName.Text = My.Resources.Site
    Else
      lblSiteName.Visible = False
      comboSite.Visible = False
    End If

    btnLogin.Text = My.Resources.LoginX
    btnExit.Text = My.Resources.CancelX

  End Sub

  Private Sub frmLogin_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    loadSites()
  End Sub

  Private Sub txtUsername_KeyUp(sender As Object, e As KeyEventArgs) Handles txtUsername.KeyUp
    If e.KeyCode = Keys.Enter Then
      txtPassword.SelectionLength = txtPassword.TextLength
      txtPassword.Focus()
    End If
  End Sub

  ''' <summary>
  ''' In Access mode Enter moves to the site list; otherwise it logs in at once. Passing Nothing for
  ''' e is harmless because btnLogin_Click never reads it.
  ''' </summary>
  Private Sub txtPassword_KeyUp(sender As Object, e As KeyEventArgs) Handles txtPassword.KeyUp
    If e.KeyCode = Keys.Enter Then
      If KMFrontDeskSettings.DBIsAccess Then
        comboSite.Focus()
      Else
        btnLogin_Click(Me, Nothing)
      End If
    End If
  End Sub

  Private Sub comboSite_KeyUp(sender As Object, e As KeyEventArgs) Handles comboSite.KeyUp
    If e.KeyCode = Keys.Enter Then
      btnLogin_Click(Me, Nothing)
    End If
  End Sub

  ''' <summary>
  ''' On a match this fills LoggedSite and sets DialogResult to OK. With no match the form stays
  ''' open for another try.
  ''' </summary>
  Private Sub btnLogin_Click(sender As Object, e As EventArgs) Handles btnLogin.Click

    Try

      Dim dt As New DataTable

      If KMFrontDeskSettings.DBIsAccess Then
        ' The text is empty when loadSites found no .accdb files or the user cleared the box.
        If comboSite.Text.Length = 0 Then
          MsgBox(My.Resources.NoSites)
          Exit Sub
        End If

        ' Site "Main" opens Database\Main.accdb under the program folder, because sites are listed
        ' by file name without extension.
        Dim oleConnectionString As String = String.Format("Provider=Microsoft.ACE.OLEDB.12.0;Data Source={0}\Database\{1}.accdb;Jet OLEDB:Database Password=<database-password>", My.Application.Info.DirectoryPath, comboSite.Text)

        Using oleConnection As New OleDbConnection With {.ConnectionString = oleConnectionString}
        oleConnection.Open()

        ' OleDb parameters are positional, so the two AddWithValue calls must keep the order of
        ' the ? placeholders.
        Dim oleAdapter As New OleDbDataAdapter("Select * FROM Operators WHERE Login = ? AND Lozinka = ?", oleConnection)
        oleAdapter.SelectCommand.Parameters.AddWithValue("?", txtUsername.Text)
        oleAdapter.SelectCommand.Parameters.AddWithValue("?", txtPassword.Text)
        oleAdapter.Fill(dt)
        End Using

      Else
        ' Fill opens the shared connection if it is closed and then restores its earlier state.
        Dim sqlAdapter As New SqlDataAdapter("Select TOP 1 * FROM Operators WHERE [Login] = @Login AND Lozinka = @Lozinka", gSQL_Connection)
        sqlAdapter.SelectCommand.Parameters.AddWithValue("@Login", txtUsername.Text)
        sqlAdapter.SelectCommand.Parameters.AddWithValue("@Lozinka", txtPassword.Text)
        sqlAdapter.Fill(dt)
      End If

      If dt.Rows.Count = 0 Then
        MsgBox(My.Resources.InvalidOperatorNamePassword)
        txtUsername.Focus()
      Else
        ' Only the first matching row is used.
        Dim dataRow As DataRow = dt.Rows(0)

        ' In SQL Server mode loadSites never fills comboSite, so SiteName takes whatever text the
        ' hidden box holds.
        LoggedSite.SiteName = comboSite.Text
        frmMain.lblSiteOpened.Text = LoggedSite.SiteName

        ' If RedBr is DBNull, CInt throws, and the Catch shows the error without completing the
        ' login.
        LoggedSite.OperatorRedBr = CInt(dataRow.Item("RedBr"))
        LoggedSite.OperatorName = dataRow.Item("Name").ToString
        LoggedSite.OperatorLogin = dataRow.Item("Login").ToString
        ' "a,b" gives {"a","b"}, and an empty column gives one empty string.
        LoggedSite.OperatorPermissions = Split(dataRow.Item("Permissions").ToString, ",")

        DialogResult = Windows.Forms.DialogResult.OK
      End If

      ' This runs after a failed attempt too, so the chosen site is remembered either way.
      If KMFrontDeskSettings.DBIsAccess Then My.Settings.LastSite = comboSite.Text

    Catch ex As Exception
      MsgBox(System.Reflection.MethodBase.GetCurrentMethod().Name & ", " & "Exception: ," & ex.Message)
    End Try

  End Sub

  Sub loadSites()
    If KMFrontDeskSettings.DBIsAccess Then
      ' Only .accdb files directly in the Database folder count as sites. Their names drop the
      ' extension, which btnLogin_Click adds back.
      Dim sDatabses() As String = Directory.GetFiles(String.Format("{0}\Database\", My.Application.Info.DirectoryPath), "*.accdb", SearchOption.TopDirectoryOnly)
      Dim asDatabses As String() = Array.ConvertAll(Of String, String)(sDatabses, Function(sPath) Path.GetFileNameWithoutExtension(sPath))
      comboSite.DataSource = New BindingSource(asDatabses, Nothing)

      ' The last site is preselected only if its file is still present; otherwise the list keeps
      ' its default selection.
      If asDatabses.Contains(My.Settings.LastSite) Then comboSite.Text = My.Settings.LastSite
    End If
  End Sub

  Private Sub ButtonHelp_Click(sender As Object, e As EventArgs) Handles ButtonHelp.Click
    ShowHelp(Me, "firstlogin")
  End Sub
End Class
