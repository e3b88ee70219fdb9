''' <summary>
''' Shows operator accounts and lets the user view, edit, add and delete them, along with their
''' permission sets. The operators DataTable is bound to the grid. Entering a row stores its DataRow
''' in rowOperator, and FilOperatorData then copies that row's name, login and comma-separated
''' permission tokens into the text boxes and check boxes. SaveOperator does the reverse: it checks
''' that the name and login are unique in the same table, rebuilds the token string and writes the
''' table back through fnDatabaseUpdate. Delete and change password use that same call. Rows with
''' RedBr of 1 or less are shown with Save and Delete disabled, and a row with RedBr 1 is also
''' refused by the delete handler.
''' </summary>
Public Class frmOperators

    ''' <summary>
    ''' Operators table shared by the grid binding, the add dialog and every fnDatabaseUpdate call
    ''' in this form.
    ''' </summary>
    Dim dtOperators As DataTable
    ''' <summary>
    ''' Row of the grid line most recently entered, or Nothing after a RowEnter with a negative
    ''' index.
    ''' </summary>
    Dim rowOperator As DataRow

    ''' <summary>
    ''' Fills every caption from resources. Outside hotel mode it hides the card-type panel and both
    ''' guest-card boxes, leaving only the access-control check box for card rights.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Text = My.Resources.Operators
        colName.HeaderText = My.Resources.Operators
        Me.lblName.Text = My.Resources.repName
        Me.lblLogin.Text = My.Resources.LoginX
        Me.lblPassword.Text = My.Resources.PasswordString
        Me.CheckFull.Text = My.Resources.Unlimited
        Me.CheckHardwareSettings.Text = My.Resources.HardwareConfiguration
        Me.CheckReports.Text = My.Resources.Reports
        Me.CheckSiteOptions.Text = My.Resources.SiteOptions
        Me.CheckOperators.Text = My.Resources.Operators
        Me.CheckRepository.Text = My.Resources.Repository1
        Me.CheckAccessControl.Text = My.Resources.AccessControl
        If LoggedSite.HotelMode Then
            Me.CheckUserCards.Text = My.Resources.AccessType0
            Me.CheckFloorCards.Text = My.Resources.AccessType1
            Me.CheckBuildingsCards.Text = My.Resources.AccessType2
            Me.CheckSiteCards.Text = My.Resources.AccessType3
            Me.CheckCreateGuestCards.Text = My.Resources.CreateGuestCards
            Me.CheckIssueGuestCard.Text = My.Resources.IssueGuestCard
        Else
            Me.flpCards.Visible = False
            Me.CheckCreateGuestCards.Visible = False
            Me.CheckIssueGuestCard.Visible = False
        End If
        btnSave.Text = My.Resources.SaveX
        btnChangePassword.Text = My.Resources.ChangePassword
        btnDeleteOperator.Text = My.Resources.DeleteOperator
        btnAdd.Text = My.Resources.Add
        btnExit.Text = My.Resources.CloseX

    End Sub
    Private Sub frmOperators_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' With an Access database the form edits the global gdtOperators table itself. Otherwise
        ' it fills a table from its own query.
        If KeyManagerSettings.DBIsAccess Then
            dtOperators = gdtOperators
        Else
            dtOperators = fnSet_DA_Operators("SELECT * FROM Operators")
        End If

        dgvOperators.AutoGenerateColumns = False
        dgvOperators.DataSource = New BindingSource(dtOperators, Nothing)

        ' The handler is attached only after DataSource is set, so RowEnter events raised while
        ' the grid binds never reach it. FormClosing detaches it again.
        AddHandler dgvOperators.RowEnter, AddressOf dgvOperators_RowEnter

    End Sub

    Private Sub frmOperators_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        RemoveHandler dgvOperators.RowEnter, AddressOf dgvOperators_RowEnter

    End Sub
    Private Sub dgvOperators_RowEnter(sender As Object, e As DataGridViewCellEventArgs)

        ' Cleared first so that the negative-index path leaves no stale row for Save, Delete or
        ' Change Password to act on.
        rowOperator = Nothing

        If e.RowIndex < 0 Then

            btnDeleteOperator.Enabled = False
            flpOperatorButtons.Enabled = False
            flpDetails.Enabled = False
            ClearOperatorData()

            Exit Sub
        End If
        rowOperator = DirectCast(dgvOperators.Rows(e.RowIndex).DataBoundItem, DataRowView).Row

        ' RedBr above 1 marks a row that may be saved or deleted. For example, RedBr 1 gives
        ' False, which disables both buttons while leaving Change Password available.
        Dim IsOperator As Boolean = CInt(rowOperator("RedBr")) > 1

        btnDeleteOperator.Enabled = IsOperator
        flpOperatorButtons.Enabled = True
        btnSave.Enabled = IsOperator
        FilOperatorData()

    End Sub

    Private Sub CheckFull_CheckedChanged(sender As Object, e As EventArgs) Handles CheckFull.CheckedChanged
        ' IsChecked is true when Full is unchecked, so each individual permission box is editable
        ' only without Full.
        Dim IsChecked As Boolean = Not CheckFull.Checked
        CheckHardwareSettings.Enabled = IsChecked
        CheckReports.Enabled = IsChecked
        CheckSiteOptions.Enabled = IsChecked
        CheckOperators.Enabled = IsChecked
        CheckRepository.Enabled = IsChecked
        CheckAccessControl.Enabled = IsChecked
        CheckCreateGuestCards.Enabled = IsChecked
        CheckIssueGuestCard.Enabled = IsChecked
        ' With Full checked (IsChecked False) the card panel is enabled. With Full unchecked it
        ' follows the access-control box.
        flpCards.Enabled = Not IsChecked OrElse CheckAccessControl.Checked

    End Sub

    Private Sub CheckAccessControl_CheckedChanged(sender As Object, e As EventArgs) Handles CheckAccessControl.CheckedChanged
        ' In hotel mode the card panel is usable only with access control. Otherwise the hidden
        ' user-card box simply mirrors access control, so saving then also stores "usercard".
        If LoggedSite.HotelMode Then
            flpCards.Enabled = CheckAccessControl.Checked
        Else
            CheckUserCards.Checked = CheckAccessControl.Checked
        End If
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        Try
            Dim frm As New frmOperator(dtOperators)
            frm.ShowDialog(Me)
        Catch ex As Exception
            ' Failures are reported as the method name plus the exception text instead of being
            ' rethrown. SaveOperator uses the same pattern.
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod().Name & ", Exception: ," & ex.Message)
        End Try
    End Sub

    Private Sub btnDeleteOperator_Click(sender As Object, e As EventArgs) Handles btnDeleteOperator.Click

        ' Nothing means no row is entered, and RedBr 1 is never deletable, whatever the button
        ' state.
        If rowOperator Is Nothing OrElse CInt(rowOperator("RedBr")) = 1 Then
            Exit Sub
        End If

        If MsgBox($"{My.Resources.DeleteOperator} {rowOperator("Name")}", vbYesNo) = vbYes Then
            rowOperator.Delete() 'brishi od dtOperators
            fnDatabaseUpdate(dtOperators, gACC_DA_Operators, gSQL_DA_Operators)
        End If
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub btnChangePassword_Click(sender As Object, e As EventArgs) Handles btnChangePassword.Click
        Using chPass As New frmChangePassword
        ' The new password text is stored as typed in the Lozinka column. The button panel is
        ' enabled only after a valid row has been entered, so rowOperator is set here.
        If chPass.ShowDialog = Windows.Forms.DialogResult.OK Then
            rowOperator("Lozinka") = chPass.txtPasswordNew.Text
            fnDatabaseUpdate(dtOperators, gACC_DA_Operators, gSQL_DA_Operators)
        End If
        End Using
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        SaveOperator()
    End Sub

    Public Sub FilOperatorData()
        txtName.Text = rowOperator("Name").ToString
        txtLogin.Text = rowOperator("Login").ToString

        ' Contains compares whole tokens, so "usercard" matches only an exact "usercard" entry. An
        ' empty Permissions value yields no matching token, and every box ends up unchecked.
        Dim strPermissions() As String = Split(rowOperator("Permissions").ToString, ",")
        ' Full is set first, and its CheckedChanged handler enables or disables the other boxes
        ' before their values are loaded.
        CheckFull.Checked = strPermissions.Contains("full")
        CheckHardwareSettings.Checked = strPermissions.Contains("hardware")
        CheckReports.Checked = strPermissions.Contains("reports")
        CheckSiteOptions.Checked = strPermissions.Contains("site")
        CheckOperators.Checked = strPermissions.Contains("operators")
        CheckRepository.Checked = strPermissions.Contains("repository")

        ' Access control is set before the card boxes. Outside hotel mode its handler copies its
        ' value into the user-card box, and the next line then overwrites that with the stored
        ' token.
        CheckAccessControl.Checked = strPermissions.Contains("accesscontrol")
        CheckUserCards.Checked = strPermissions.Contains("usercard")
        CheckFloorCards.Checked = strPermissions.Contains("floorcard")
        CheckBuildingsCards.Checked = strPermissions.Contains("buildingcard")
        CheckSiteCards.Checked = strPermissions.Contains("sitecard")
        CheckCreateGuestCards.Checked = strPermissions.Contains("createguestcard")
        CheckIssueGuestCard.Checked = strPermissions.Contains("issueguestcard")


    End Sub

    Public Sub ClearOperatorData()
        txtName.Clear()
        txtLogin.Clear()

        Dim strPermissions() As String = If(rowOperator Is Nothing, New String() {}, Split(rowOperator("Permissions").ToString, ","))
        CheckFull.Checked = False
        CheckHardwareSettings.Checked = False
        CheckReports.Checked = False
        CheckSiteOptions.Checked = False
        CheckOperators.Checked = False
        CheckRepository.Checked = False

        CheckAccessControl.Checked = False
        CheckUserCards.Checked = False
        CheckFloorCards.Checked = False
        CheckBuildingsCards.Checked = False
        CheckSiteCards.Checked = False
        CheckCreateGuestCards.Checked = False
        CheckIssueGuestCard.Checked = False
    End Sub
    Public Sub SaveOperator()
        Try
            ' Checks run in a fixed order: name present, name unique, login present, login unique.
            ' The first failure focuses its text box and stops without changing the row.
            If txtName.TextLength < 1 Then
                txtName.Focus()
                Exit Sub
            End If

            Dim RedBr As Integer = CInt(rowOperator("RedBr"))

            ' Single quotes are doubled for the Select filter syntax, so O'Brien becomes
            ' 'O''Brien'. The RedBr condition excludes the row being edited, so keeping its own
            ' name is not a clash.
            If dtOperators.Select("Name = '" & txtName.Text.Replace("'", "''") & "' AND RedBr <> '" & RedBr & "'").FirstOrDefault IsNot Nothing Then
                MsgBox(My.Resources.NameExists)
                txtName.SelectionLength = txtName.TextLength
                txtName.Focus()
                Exit Sub
            End If

            If txtLogin.TextLength < 1 Then
                txtLogin.Focus()
                Exit Sub
            End If
            If dtOperators.Select("Login = '" & txtLogin.Text.Replace("'", "''") & "' AND RedBr <> '" & RedBr & "'").FirstOrDefault IsNot Nothing Then
                MsgBox(My.Resources.LoginExists)
                txtLogin.SelectionLength = txtLogin.TextLength
                txtLogin.Focus()
                Exit Sub
            End If

            ' Name and login are written only after every check has passed.
            rowOperator("Name") = txtName.Text
            rowOperator("Login") = txtLogin.Text

            Dim lstPermissions As New List(Of String)

            ' With Full checked, "full" is the only token stored, and the individual boxes are
            ' ignored even if they are still checked.
            If CheckFull.Checked Then
                lstPermissions.Add("full")
            Else
                If CheckHardwareSettings.Checked Then lstPermissions.Add("hardware")
                If CheckReports.Checked Then lstPermissions.Add("reports")
                If CheckSiteOptions.Checked Then lstPermissions.Add("site")
                If CheckOperators.Checked Then lstPermissions.Add("operators")
                If CheckRepository.Checked Then lstPermissions.Add("repository")
                ' Card tokens are stored only under access control. For example, Reports plus
                ' Access control plus User cards gives "reports,accesscontrol,usercard".
                If CheckAccessControl.Checked Then
                    lstPermissions.Add("accesscontrol")
                    If CheckUserCards.Checked Then lstPermissions.Add("usercard")
                    If CheckFloorCards.Checked Then lstPermissions.Add("floorcard")
                    If CheckBuildingsCards.Checked Then lstPermissions.Add("buildingcard")
                    If CheckSiteCards.Checked Then lstPermissions.Add("sitecard")
                End If
                ' Guest-card tokens are independent of access control and are stored whenever
                ' their boxes are checked.
                If CheckCreateGuestCards.Checked Then lstPermissions.Add("createguestcard")
                If CheckIssueGuestCard.Checked Then lstPermissions.Add("issueguestcard")

            End If
            rowOperator("Permissions") = If(lstPermissions.Count = 0, "", Join(lstPermissions.ToArray, ","))

            ' The row changes are written to the database through the Access or SQL adapter passed
            ' here.
            fnDatabaseUpdate(dtOperators, gACC_DA_Operators, gSQL_DA_Operators)
        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod().Name & ", Exception: ," & ex.Message)
        End Try

    End Sub

    Private Sub ButtonHelp_Click(sender As Object, e As EventArgs) Handles ButtonHelp.Click
        ' Opens help at the "operators" topic for this form.
        ShowHelp(Me, "operators")
    End Sub
End Class
