' Lets the user pick the key database (Access or SQL) and edit the SQL Server connection settings,
' then save them to KeyManagerSettings. Load copies the stored settings into the controls. Every
' change handler rebuilds a preview connection string with GetTestConnectionString and shows it in
' lblConnectionStringInfo. The same string is used by the connection test and for table creation
' in the local-database button. That button runs CreateSQLDatabase, CreateSQLLogin and
' CreateSQLTables in that order. Save writes the controls back to the settings and closes the
' form.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports System.Reflection

Public Class frmDatabaseSetup
    Private gstSQLDatabase As stSQLDatabase

    Private Structure stSQLDatabase
        Dim AttachDbFilename As String
        Dim ConnectTimeout As String
        Dim DataSource As String
        Dim Port As String
        Dim DBPassword As String
        Dim DBUser As String
        Dim InitialCatalog As String
        Dim IntegratedSecurity As String
        Dim SQLDBLocation As String
        Dim Trusted_Connection As String
        Dim UserInstance As String
        Dim AttachDbFilename_STRING As String
        Dim ConnectTimeout_STRING As String
        Dim DataSource_STRING As String
        Dim Port_STRING As String
        Dim DBPassword_STRING As String
        Dim DBUser_STRING As String
        Dim InitialCatalog_STRING As String
        Dim IntegratedSecurity_STRING As String
        Dim SQLDBLocation_STRING As String
        Dim Trusted_Connection_STRING As String
        Dim UserInstance_STRING As String
    End Structure

    ''' <summary>
    ''' Each display caption is paired with an integer security code, and the code is what the
    ''' handlers read back through CInt(SelectedValue). Load restores the choice by SelectedIndex
    ''' from the saved code, so the codes must stay equal to their list positions (0 to 3).
    ''' </summary>
    ReadOnly SQLSecurityPairs As New List(Of KeyValuePair(Of String, Integer))() From
        {
            New KeyValuePair(Of String, Integer)(My.Resources.strNone, 0),
            New KeyValuePair(Of String, Integer)(My.Resources.IntegratedSecurity, 1),
            New KeyValuePair(Of String, Integer)(My.Resources.IntegratedSecuritySSPI, 2),
            New KeyValuePair(Of String, Integer)(My.Resources.TrustedConnection, 3)
        }

    ''' <summary>
    ''' A single site-options dialog is created with the form and reused on every create attempt.
    ''' Its sector, hotel-mode and site-name controls are read after it returns OK.
    ''' </summary>
    ReadOnly frmSiteOptionsX As New frmSiteOptions(True)


    ''' <summary>
    ''' Captions come from resources. The engine list order is relied on elsewhere: index 0 is SQL
    ''' Express and index 1 is SQL Server. That index is stored as SQLEngine and tested in
    ''' btnTestConnection_Click.
    ''' </summary>
    Sub New()
        InitializeComponent()
        Text = My.Resources.DatabaseOptions
        LabelSelectDatabase.Text = My.Resources.SelectDatabaseType
        chbUserInstance.Text = My.Resources.SQLUserInstance
        lblSQL_DBLocation.Text = My.Resources.SQLEngine
        lblMinSQL.Text = My.Resources.MinSQLVersion
        lblSQL_IPAddress.Text = My.Resources.SQLIPAddress
        lblSQL_Port.Text = My.Resources.PortIP
        lblSQL_User.Text = My.Resources.UserX
        lblSQL_Password.Text = My.Resources.PasswordString
        lblSQL_ConnectTimeout.Text = My.Resources.ConnectTimeout & " (" & My.Resources.seconds & ")"
        lblSQL_Security.Text = My.Resources.SecurityX
        lblConnectionString.Text = My.Resources.SQLConnectionString
        btnCreateLocalDB.Text = My.Resources.CreateLocalDatabase
        btnTestConnection.Text = My.Resources.TestConnection
        btnSave.Text = My.Resources.SaveX
        btnCancel.Text = My.Resources.CancelX

        ComboBoxSQLEngine.Items.Add(My.Resources.SQLExpress)
        ComboBoxSQLEngine.Items.Add(My.Resources.SQLServer)

        ' Binding through a BindingSource lets the combo show the captions and yield the integer
        ' codes.
        ComboBoxSecurity.DataSource = New BindingSource(SQLSecurityPairs, Nothing)

        ComboBoxSecurity.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Each assignment raises the matching change handler, so the preview is recomputed several
    ''' times while the fields fill in. Fields not yet loaded are still empty, and an empty timeout
    ''' is mapped to 0 rather than passed to CInt.
    ''' </summary>
    Private Sub frmDatabaseSetup_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ComboBoxDBType.SelectedIndex = If(KeyManagerSettings.DBIsAccess, 0, 1)
        ComboBoxSQLEngine.SelectedIndex = KeyManagerSettings.SQLEngine
        chbUserInstance.Checked = KeyManagerSettings.SQLUserInstance
        txtSQL_IPAddress.Text = KeyManagerSettings.SQLServerIPAddress
        txtSQL_Port.Text = KeyManagerSettings.SQLServerPort.ToString()
        txtSQL_User.Text = KeyManagerSettings.SQLUserID
        txtSQL_Password.Text = KeyManagerSettings.SQLUserPassword
        txtSQL_ConnectTimeout.Text = KeyManagerSettings.SQLTimeout.ToString()
        ComboBoxSecurity.SelectedIndex = KeyManagerSettings.SQLSecurity

    End Sub

    Private Sub ComboBoxDBType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxDBType.SelectedIndexChanged
        ' The SQL panel appears only for database type index 1. Server address, port and
        ' credentials appear only for the SQL Server engine. The user-instance option appears in
        ' the other case.
        flpSQL.Visible = (ComboBoxDBType.SelectedIndex = 1)
        flpSQLConnectionParam.Visible = (ComboBoxSQLEngine.Text = My.Resources.SQLServer)
        chbUserInstance.Visible = Not flpSQLConnectionParam.Visible

        ' An empty timeout becomes 0; otherwise the text is converted, e.g. "30" gives 30. The
        ' same guard expression is repeated in every handler that builds the string.
        lblConnectionStringInfo.Text = GetTestConnectionString(ComboBoxSQLEngine.SelectedIndex, If(txtSQL_ConnectTimeout.Text = "", 0, CInt(txtSQL_ConnectTimeout.Text)), chbUserInstance.Checked, CStr(txtSQL_Port.Text), CStr(txtSQL_IPAddress.Text), CInt(ComboBoxSecurity.SelectedValue), txtSQL_User.Text, txtSQL_Password.Text)

    End Sub

    Private Sub ComboBoxSQLEngine_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxSQLEngine.SelectedIndexChanged

        ' Visibility is decided by comparing the displayed text with the resource caption, not by
        ' index.
        chbUserInstance.Visible = (ComboBoxSQLEngine.Text = My.Resources.SQLExpress)
        flpSQLConnectionParam.Visible = Not chbUserInstance.Visible
        lblConnectionStringInfo.Text = GetTestConnectionString(ComboBoxSQLEngine.SelectedIndex, If(txtSQL_ConnectTimeout.Text = "", 0, CInt(txtSQL_ConnectTimeout.Text)), chbUserInstance.Checked, CStr(txtSQL_Port.Text), CStr(txtSQL_IPAddress.Text), CInt(ComboBoxSecurity.SelectedValue), txtSQL_User.Text, txtSQL_Password.Text)

        ' Only SQL Express offers the create-local-database button and its info text.
        If (ComboBoxSQLEngine.Text = My.Resources.SQLExpress) Then
            lblLocalDBInfo.Text = My.Resources.LocalDBInfo
            btnCreateLocalDB.Visible = True
        Else
            lblLocalDBInfo.Text = My.Resources.CustomDBInfo
            btnCreateLocalDB.Visible = False
        End If

    End Sub

    Private Sub chbUserInstance_CheckedChanged(sender As Object, e As EventArgs) Handles chbUserInstance.CheckedChanged
        lblConnectionStringInfo.Text = GetTestConnectionString(ComboBoxSQLEngine.SelectedIndex, If(txtSQL_ConnectTimeout.Text = "", 0, CInt(txtSQL_ConnectTimeout.Text)), chbUserInstance.Checked, CStr(txtSQL_Port.Text), CStr(txtSQL_IPAddress.Text), CInt(ComboBoxSecurity.SelectedValue), txtSQL_User.Text, txtSQL_Password.Text)
    End Sub

    ''' <summary>
    ''' One handler serves all five text boxes, so editing any of them refreshes the preview.
    ''' </summary>
    Private Sub txtSQL_IPAddress_TextChanged(sender As Object, e As EventArgs) Handles txtSQL_IPAddress.TextChanged, txtSQL_Port.TextChanged, txtSQL_User.TextChanged, txtSQL_Password.TextChanged, txtSQL_ConnectTimeout.TextChanged
        lblConnectionStringInfo.Text = GetTestConnectionString(ComboBoxSQLEngine.SelectedIndex, If(txtSQL_ConnectTimeout.Text = "", 0, CInt(txtSQL_ConnectTimeout.Text)), chbUserInstance.Checked, CStr(txtSQL_Port.Text), CStr(txtSQL_IPAddress.Text), CInt(ComboBoxSecurity.SelectedValue), txtSQL_User.Text, txtSQL_Password.Text)
    End Sub

    Private Sub txtSQL_Port_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSQL_Port.KeyPress, txtSQL_ConnectTimeout.KeyPress
        ' Only Enter (13), Backspace (8) and characters IsNumeric accepts get through. Typing "a"
        ' sets Handled and the key is dropped; typing "5" is kept. This keeps the port and timeout
        ' boxes convertible by CInt.
        If (Not (Asc(e.KeyChar) = 13)) And (Not (Asc(e.KeyChar) = 8)) And (Not IsNumeric(e.KeyChar)) Then
            e.Handled = True
        Else
            e.Handled = False
        End If
    End Sub

    Private Sub ComboBoxSecurity_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxSecurity.SelectedIndexChanged
        lblConnectionStringInfo.Text = GetTestConnectionString(ComboBoxSQLEngine.SelectedIndex, If(txtSQL_ConnectTimeout.Text = "", 0, CInt(txtSQL_ConnectTimeout.Text)), chbUserInstance.Checked, CStr(txtSQL_Port.Text), CStr(txtSQL_IPAddress.Text), CInt(ComboBoxSecurity.SelectedValue), txtSQL_User.Text, txtSQL_Password.Text)
    End Sub

    Private Sub btnCreateLocalDB_Click(sender As Object, e As EventArgs) Handles btnCreateLocalDB.Click
        ' The layout is disabled and a wait cursor shown for the whole operation. Both are
        ' restored at the end of the method on every path, because the Catch below absorbs any
        ' exception.
        tlpMain.Enabled = False
        Cursor = Cursors.WaitCursor

        ' An existing database file under the application folder stops creation, so a present file
        ' is never recreated.
        If IO.File.Exists(My.Application.Info.DirectoryPath & "\Database\KeyManager.mdf") Then
            MessageBox.Show(My.Resources.SQLDBFileExist, OEM.SoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Try

                ' Nothing is created unless the site dialog returns OK. The database must exist
                ' before the login, and both before the tables. If any step throws, the later
                ' steps are skipped and the message box reports it.
                If frmSiteOptionsX.ShowDialog() = DialogResult.OK Then
                    CreateSQLDatabase(chbUserInstance.Checked, If(txtSQL_ConnectTimeout.Text = "", 0, CInt(txtSQL_ConnectTimeout.Text)))
                    CreateSQLLogin(chbUserInstance.Checked, If(txtSQL_ConnectTimeout.Text = "", 0, CInt(txtSQL_ConnectTimeout.Text)))

                    ' The tables are created through the connection string built from the current
                    ' fields. The site choices from the dialog are passed in with it: sector
                    ' index, hotel mode and site name.
                    CreateSQLTables(GetTestConnectionString(ComboBoxSQLEngine.SelectedIndex, If(txtSQL_ConnectTimeout.Text = "", 0, CInt(txtSQL_ConnectTimeout.Text)), chbUserInstance.Checked, CStr(txtSQL_Port.Text), CStr(txtSQL_IPAddress.Text), CInt(ComboBoxSecurity.SelectedValue), txtSQL_User.Text, txtSQL_Password.Text), frmSiteOptionsX.ComboSectors.SelectedIndex, frmSiteOptionsX.rbHotelMode.Checked, frmSiteOptionsX.txtSiteName.Text)
                    MsgBox(My.Resources.DatabaseCreatedInfo)
                End If
            Catch ex As Exception
                MsgBox(MethodBase.GetCurrentMethod.Name & ", Exception: ," & ex.Message)
            End Try
        End If

        tlpMain.Enabled = True
        Cursor = Cursors.Default
    End Sub

    Private Sub btnTestConnection_Click(sender As Object, e As EventArgs) Handles btnTestConnection.Click

        ' A server name is required only for SQL Server (engine index 1); SQL Express is tried
        ' without one.
        If (ComboBoxSQLEngine.SelectedIndex = 1) AndAlso (txtSQL_IPAddress.TextLength = 0) Then
            MessageBox.Show(My.Resources.ServerNameMust)
            Exit Sub
        End If

        tlpMain.Enabled = False
        Cursor = Cursors.WaitCursor

        Dim Conn As New SqlConnection()

        ' Reading the Version row of Sistem checks that the tables exist, not only that the server
        ' accepts the connection.
        Dim SQLCommand = "Select Value1 FROM Sistem WHERE Parameter = 'Version'"

        Try
            Conn.ConnectionString = GetTestConnectionString(ComboBoxSQLEngine.SelectedIndex, If(txtSQL_ConnectTimeout.Text = "", 0, CInt(txtSQL_ConnectTimeout.Text)), chbUserInstance.Checked, CStr(txtSQL_Port.Text), CStr(txtSQL_IPAddress.Text), CInt(ComboBoxSecurity.SelectedValue), txtSQL_User.Text, txtSQL_Password.Text)
            Dim Adapter As SqlDataAdapter = New SqlDataAdapter(SQLCommand, Conn)
            Conn.Open()
            Dim table As DataTable = New DataTable()
            Adapter.Fill(table)
            Conn.Close()
            MsgBox(My.Resources.ConnectionOK)
        Catch ex As Exception
            MsgBox(MethodBase.GetCurrentMethod.Name & ", Exception: ," & ex.Message)
        Finally
            ' If Open or Fill throws, the connection may still be open here. It is closed and the
            ' form re-enabled whether the test passed or failed.
            If Conn.State = ConnectionState.Open Then Conn.Close()
            tlpMain.Enabled = True
            Cursor = Cursors.Default
        End Try
    End Sub


    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Try
            ' Index 0 means Access. SQLSecurity is stored as the selected code, which Load later
            ' uses as an index. Close is reached only if every assignment succeeds; otherwise the
            ' error is shown and the form stays open with the settings partly written.
            KeyManagerSettings.DBIsAccess = (ComboBoxDBType.SelectedIndex = 0)
            KeyManagerSettings.SQLUserInstance = chbUserInstance.Checked
            KeyManagerSettings.SQLEngine = ComboBoxSQLEngine.SelectedIndex
            KeyManagerSettings.SQLServerIPAddress = txtSQL_IPAddress.Text
            KeyManagerSettings.SQLServerPort = txtSQL_Port.Text
            KeyManagerSettings.SQLUserID = txtSQL_User.Text
            KeyManagerSettings.SQLUserPassword = txtSQL_Password.Text
            KeyManagerSettings.SQLTimeout = txtSQL_ConnectTimeout.Text
            KeyManagerSettings.SQLSecurity = CInt(ComboBoxSecurity.SelectedValue)
            Me.Close()
        Catch ex As Exception
            MsgBox(MethodBase.GetCurrentMethod.Name & ", Exception: ," & ex.Message)
        End Try
    End Sub

    Private Sub ButtonHelp_Click(sender As Object, e As EventArgs) Handles ButtonHelp.Click
        ' Opens the help topic keyed "firststart".
        ShowHelp(Me, "firststart")
    End Sub


End Class
