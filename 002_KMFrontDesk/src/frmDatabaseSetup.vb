' Dialog that loads the database connection settings from KMFrontDeskSettings into its controls,
' lets the user choose Access or SQL Server and an engine, and writes the values back on save. The
' constructor must run first: it fills the engine list and binds the security list so that Load
' can select the saved indices. Setting those indices in Load fires the change handlers, and every
' handler rebuilds the preview label through GetTestConnectionString from the current control
' values. The test button passes that same string to a SqlConnection, and Save copies the control
' values into the shared settings object before closing.
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.SqlClient
Imports System.Reflection

Public Class frmDatabaseSetup
    Private gstSQLDatabase As New stSQLDatabase

    ''' <summary>
    ''' The key is the localized display text and the value is the integer saved in SQLSecurity.
    ''' Each value equals its list position (None is 0 and TrustedConnection is 3), so Load can use
    ''' the saved integer directly as SelectedIndex.
    ''' </summary>
    Private ReadOnly SQLSecurityPairs As New List(Of KeyValuePair(Of String, Integer)) From {
        New KeyValuePair(Of String, Integer)(My.Resources.strNone, 0),
        New KeyValuePair(Of String, Integer)(My.Resources.IntegratedSecurity, 1),
        New KeyValuePair(Of String, Integer)(My.Resources.IntegratedSecuritySSPI, 2),
        New KeyValuePair(Of String, Integer)(My.Resources.TrustedConnection, 3)
    }


    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Text = My.Resources.DatabaseOptions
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

        btnTestConnection.Text = My.Resources.TestConnection
        btnSave.Text = My.Resources.SaveX
        btnCancel.Text = My.Resources.CancelX

        ' The order sets the stored engine number: index 0 is Express and index 1 is full SQL
        ' Server, which the test button checks before connecting.
        ComboBoxSQLEngine.Items.Add(My.Resources.SQLExpress)
        ComboBoxSQLEngine.Items.Add(My.Resources.SQLServer)

        ' The binding is made here, before Load, so the security list already has items when Load
        ' assigns SelectedIndex from the saved setting.
        ComboBoxSecurity.DataSource = New BindingSource(SQLSecurityPairs, Nothing)
        ComboBoxSecurity.SelectedIndex = 0
    End Sub

    Private Sub frmDatabaseSetup_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Index 0 means Access and 1 means SQL. Setting the index raises
        ' ComboBoxDBType_SelectedIndexChanged before the text boxes below are filled, so that
        ' first preview runs with an empty timeout box.
        ComboBoxDBType.SelectedIndex = If(KMFrontDeskSettings.DBIsAccess, 0, 1)
        ComboBoxSQLEngine.SelectedIndex = KMFrontDeskSettings.SQLEngine
        chbUserInstance.Checked = KMFrontDeskSettings.SQLUserInstance
        txtSQL_IPAddress.Text = KMFrontDeskSettings.SQLServerIPAddress
        txtSQL_Port.Text = KMFrontDeskSettings.SQLServerPort.ToString()
        txtSQL_User.Text = KMFrontDeskSettings.SQLUserID
        txtSQL_Password.Text = KMFrontDeskSettings.SQLUserPassword
        txtSQL_ConnectTimeout.Text = KMFrontDeskSettings.SQLTimeout.ToString
        ComboBoxSecurity.SelectedIndex = KMFrontDeskSettings.SQLSecurity
    End Sub

    Private Sub ComboBoxDBType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxDBType.SelectedIndexChanged
        ' The SQL panel appears only for index 1. Server, port and user fields appear only for
        ' full SQL Server, and the user-instance checkbox only when they are hidden.
        flpSQL.Visible = ComboBoxDBType.SelectedIndex = 1
        flpSQLConnectionParam.Visible = ComboBoxSQLEngine.Text = My.Resources.SQLServer
        chbUserInstance.Visible = Not flpSQLConnectionParam.Visible

        ' An empty timeout box counts as 0 so the preview can be built while the box is being
        ' cleared. Any other text goes through CInt.
        lblConnectionStringInfo.Text = GetTestConnectionString(ComboBoxSQLEngine.SelectedIndex,
            If(txtSQL_ConnectTimeout.Text = "", 0, CInt(txtSQL_ConnectTimeout.Text)),
            chbUserInstance.Checked, txtSQL_Port.Text, txtSQL_IPAddress.Text, CInt(ComboBoxSecurity.SelectedValue), txtSQL_User.Text, txtSQL_Password.Text)
    End Sub

    Private Sub ComboBoxSQLEngine_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxSQLEngine.SelectedIndexChanged
        ' The visibility is decided by comparing the displayed engine text with the localized
        ' resource string, not by the index.
        chbUserInstance.Visible = ComboBoxSQLEngine.Text = My.Resources.SQLExpress
        flpSQLConnectionParam.Visible = Not chbUserInstance.Visible
        lblConnectionStringInfo.Text = GetTestConnectionString(ComboBoxSQLEngine.SelectedIndex,
            If(txtSQL_ConnectTimeout.Text = "", 0, CInt(txtSQL_ConnectTimeout.Text)), chbUserInstance.Checked,
            txtSQL_Port.Text, txtSQL_IPAddress.Text, CInt(ComboBoxSecurity.SelectedValue), txtSQL_User.Text, txtSQL_Password.Text)
        ' The info label explains the local Express setup or the custom server setup, matching the
        ' engine just chosen.
        If ComboBoxSQLEngine.Text = My.Resources.SQLExpress Then
            lblLocalDBInfo.Text = My.Resources.LocalDBInfo
        Else
            lblLocalDBInfo.Text = My.Resources.CustomDBInfo
        End If
    End Sub

    Private Sub chbUserInstance_CheckedChanged(sender As Object, e As EventArgs) Handles chbUserInstance.CheckedChanged
        lblConnectionStringInfo.Text = GetTestConnectionString(ComboBoxSQLEngine.SelectedIndex,
            If(txtSQL_ConnectTimeout.Text = "", 0, CInt(txtSQL_ConnectTimeout.Text)),
            chbUserInstance.Checked, txtSQL_Port.Text, txtSQL_IPAddress.Text, CInt(ComboBoxSecurity.SelectedValue), txtSQL_User.Text, txtSQL_Password.Text)
    End Sub

    ''' <summary>
    ''' One handler serves all five text boxes, so editing any connection field refreshes the
    ''' preview.
    ''' </summary>
    Private Sub txtSQL_IPAddress_TextChanged(sender As Object, e As EventArgs) Handles txtSQL_IPAddress.TextChanged, txtSQL_User.TextChanged, txtSQL_Port.TextChanged, txtSQL_ConnectTimeout.TextChanged, txtSQL_Password.TextChanged
        lblConnectionStringInfo.Text = GetTestConnectionString(ComboBoxSQLEngine.SelectedIndex,
            If(txtSQL_ConnectTimeout.Text = "", 0, CInt(txtSQL_ConnectTimeout.Text)),
            chbUserInstance.Checked, txtSQL_Port.Text, txtSQL_IPAddress.Text, CInt(ComboBoxSecurity.SelectedValue), txtSQL_User.Text, txtSQL_Password.Text)
    End Sub

    Private Sub txtSQL_Port_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSQL_Port.KeyPress, txtSQL_ConnectTimeout.KeyPress
        ' Only Enter, Backspace and digits pass. Keys.Enter (13) and Keys.Back (8) match the
        ' character codes of those keys. Typing "a" sets Handled to True, so the character is
        ' dropped from the port and timeout boxes.
        If Not Asc(e.KeyChar) = Keys.Enter And
           Not Asc(e.KeyChar) = Keys.Back And
           Not IsNumeric(e.KeyChar) Then
            e.Handled = True
            Return
        End If
        e.Handled = False
    End Sub

    Private Sub ComboBoxSecurity_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxSecurity.SelectedIndexChanged
        lblConnectionStringInfo.Text = GetTestConnectionString(ComboBoxSQLEngine.SelectedIndex,
            If(txtSQL_ConnectTimeout.Text = "", 0, CInt(txtSQL_ConnectTimeout.Text)),
            chbUserInstance.Checked, txtSQL_Port.Text, txtSQL_IPAddress.Text, CInt(ComboBoxSecurity.SelectedValue), txtSQL_User.Text, txtSQL_Password.Text)
    End Sub

    Private Sub btnTestConnection_Click(sender As Object, e As EventArgs) Handles btnTestConnection.Click
        ' A server address is required only for full SQL Server (index 1). With Express the
        ' connection can be tested without one.
        If ComboBoxSQLEngine.SelectedIndex = 1 AndAlso txtSQL_IPAddress.TextLength = 0 Then
            MessageBox.Show(My.Resources.ServerNameMust)
            Return
        End If
        ' The connection attempt runs on the UI thread. Disabling the layout and showing the wait
        ' cursor block further input until the Finally block restores both.
        tlpMain.Enabled = False
        Cursor = Cursors.WaitCursor

        Dim sqlConnection As New SqlConnection
        Try
            sqlConnection.ConnectionString = GetTestConnectionString(ComboBoxSQLEngine.SelectedIndex,
                If(txtSQL_ConnectTimeout.Text = "", 0, CInt(txtSQL_ConnectTimeout.Text)),
                chbUserInstance.Checked, txtSQL_Port.Text, txtSQL_IPAddress.Text, CInt(ComboBoxSecurity.SelectedValue), txtSQL_User.Text, txtSQL_Password.Text)
            ' Reading the Version row from the Sistem table tests more than the login: the test
            ' also fails if the connection opens but that table cannot be queried.
            Dim da As New SqlDataAdapter("Select Value1 FROM Sistem WHERE Parameter = 'Version'", sqlConnection)
            sqlConnection.Open()

            Dim ds As New DataTable
            da.Fill(ds)

            sqlConnection.Close()

            MsgBox(My.Resources.ConnectionOK)

        Catch ex As Exception
            ' The message starts with the method name, then the exception text.
            MsgBox(MethodBase.GetCurrentMethod().Name & ", Exception: ," & ex.Message)

        Finally
            ' This closes the connection when an exception was thrown after Open succeeded, so a
            ' failed test does not leave it open.
            If sqlConnection.State = ConnectionState.Open Then sqlConnection.Close()
            tlpMain.Enabled = True
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Try
            Dim port As Integer = CInt(txtSQL_Port.Text)
            Dim timeout As Integer = CInt(txtSQL_ConnectTimeout.Text)
            ' Only index 0 stores Access. The SQL fields below are saved whatever the type, so
            ' switching back to SQL later shows the last values entered.
            KMFrontDeskSettings.DBIsAccess = ComboBoxDBType.SelectedIndex = 0
            KMFrontDeskSettings.SQLUserInstance = chbUserInstance.Checked
            KMFrontDeskSettings.SQLEngine = ComboBoxSQLEngine.SelectedIndex
            KMFrontDeskSettings.SQLServerIPAddress = txtSQL_IPAddress.Text
            ' Port and timeout text is converted before any setting is assigned. If conversion
            ' fails, the Catch shows the message, the dialog stays open, and no setting is
            ' changed.
            KMFrontDeskSettings.SQLServerPort = port
            KMFrontDeskSettings.SQLUserID = txtSQL_User.Text
            KMFrontDeskSettings.SQLUserPassword = txtSQL_Password.Text
            KMFrontDeskSettings.SQLTimeout = timeout
            ' This stores the bound pair's integer value, which Load later uses as the list index.
            KMFrontDeskSettings.SQLSecurity = CInt(ComboBoxSecurity.SelectedValue)
            ' The dialog closes only after every setting has been assigned. Any exception in the
            ' block skips this call and leaves the form open.
            Close()
        Catch ex As Exception
            MsgBox(MethodBase.GetCurrentMethod().Name & ", Exception: ," & ex.Message)
        End Try
    End Sub

    Private Sub ButtonHelp_Click(sender As Object, e As EventArgs)
        ShowHelp(Me, "firststart")
    End Sub

    ''' <summary>
    ''' Groups the parts of a SQL connection, each held as a value field with a matching _STRING
    ''' field.
    ''' </summary>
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
End Class
