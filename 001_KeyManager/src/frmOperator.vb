''' <summary>
''' Collects a new operator's name, login, password and permissions and adds them as a row to the
''' operators table handed in by the caller, so the caller's table gains the row. The constructor
''' sets localized captions and, outside hotel mode, hides the card-type panel and the guest-card
''' options. The checkbox handlers keep dependent options enabled or linked as choices change.
''' Saving checks that the name and login are unique in the table, builds a comma-separated
''' permission string, adds the row and writes it to the database through
''' fnDatabaseUpdateWithAutoincrement. If that write fails, the row is taken back out of the table.
''' </summary>
Public Class frmOperator

    ''' <summary>
    ''' The same table object that was passed to the constructor, so rows added on save also appear
    ''' in the caller's table.
    ''' </summary>
    Private dtOperators As DataTable


    Public Sub New(ByRef _dtOperators As DataTable)

        InitializeComponent()
        Try
            Me.Text = My.Resources.OperatorX
            lblName.Text = My.Resources.repName
            lblLogin.Text = My.Resources.LoginX
            CheckFull.Text = My.Resources.Unlimited
            CheckHardwareSettings.Text = My.Resources.HardwareConfiguration
            CheckReports.Text = My.Resources.Reports
            CheckSiteOptions.Text = My.Resources.SiteOptions
            CheckOperators.Text = My.Resources.Operators
            CheckRepository.Text = My.Resources.Repository1
            CheckAccessControl.Text = My.Resources.AccessControl

            ' Outside hotel mode CheckUserCards stays on the form but is hidden inside flpCards,
            ' so it can still be checked through the access-control handler.
            If LoggedSite.HotelMode = True Then
                CheckUserCards.Text = My.Resources.AccessType0
                CheckFloorCards.Text = My.Resources.AccessType1
                CheckBuildingsCards.Text = My.Resources.AccessType2
                CheckSiteCards.Text = My.Resources.AccessType3
                CheckCreateGuestCards.Text = My.Resources.CreateGuestCards
                CheckIssueGuestCard.Text = My.Resources.IssueGuestCard
            Else
                flpCards.Visible = False
                CheckCreateGuestCards.Visible = False
                CheckIssueGuestCard.Visible = False

            End If

            btnSave.Text = My.Resources.SaveX
            btnExit.Text = My.Resources.CloseX

            dtOperators = _dtOperators
            lblPassword.Text = My.Resources.PasswordString

        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod().Name + ", Exception: ," + ex.Message)
        End Try
    End Sub

    Private Sub CheckFull_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckFull.CheckedChanged
        ' While full access is checked, each individual permission is disabled, because saving
        ' then stores only "full".
        Dim _enable As Boolean = Not (CheckFull.Checked)
        CheckHardwareSettings.Enabled = _enable
        CheckReports.Enabled = _enable
        CheckSiteOptions.Enabled = _enable
        CheckOperators.Enabled = _enable
        CheckRepository.Enabled = _enable
        CheckAccessControl.Enabled = _enable

        CheckCreateGuestCards.Enabled = _enable
        CheckIssueGuestCard.Enabled = _enable

        ' With full access checked this is True; otherwise the card panel follows the
        ' access-control box.
        flpCards.Enabled = (Not _enable) OrElse CheckAccessControl.Checked
    End Sub

    Private Sub CheckAccessControl_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckAccessControl.CheckedChanged
        If LoggedSite.HotelMode = True Then
            flpCards.Enabled = CheckAccessControl.Checked
        Else
            ' Mirrors access control into the hidden user-card box, so saving with access control
            ' checked also stores "usercard".
            CheckUserCards.Checked = CheckAccessControl.Checked
        End If
       
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            ' An empty name only moves focus back to the box; no message is shown.
            If txtName.TextLength < 1 Then
                txtName.Focus()
                Exit Sub
            Else
                ' Single quotes are doubled so the name is read as a literal in the DataTable
                ' filter; any matching row blocks the save.
                If dtOperators.Select("Name = '" + txtName.Text.Replace("'", "''") + "'").FirstOrDefault IsNot Nothing Then
                    MsgBox(My.Resources.NameExists)
                    txtName.SelectionLength = txtName.TextLength
                    txtName.Focus()
                    Exit Sub
                End If
            End If

            If txtLogin.TextLength < 1 Then
                txtLogin.Focus()
                Exit Sub
            Else
                If dtOperators.Select("Login = '" + txtLogin.Text.Replace("'", "''") + "'").FirstOrDefault IsNot Nothing Then
                    MsgBox(My.Resources.LoginExists)
                    txtLogin.SelectionLength = txtLogin.TextLength
                    txtLogin.Focus()
                    Exit Sub
                End If
            End If

            ' NewRow gives a detached row with the table's columns; it joins the table only when
            ' Rows.Add runs.
            Dim dr As DataRow = dtOperators.NewRow
            dr("Name") = txtName.Text
            dr("Login") = txtLogin.Text
            dr("Lozinka") = txtPassword.Text

            ' For example, Reports plus Access Control with Floor cards gives
            ' "reports,accesscontrol,floorcard"; Full alone gives "full" whatever else is checked.
            Dim _operatorPerm As New List(Of String)
            If CheckFull.Checked Then
                _operatorPerm.Add("full")
            Else
                If CheckHardwareSettings.Checked Then
                    _operatorPerm.Add("hardware")
                End If

                If CheckReports.Checked Then
                    _operatorPerm.Add("reports")
                End If

                If CheckSiteOptions.Checked Then
                    _operatorPerm.Add("site")
                End If

                If CheckOperators.Checked Then
                    _operatorPerm.Add("operators")
                End If

                If CheckRepository.Checked Then
                    _operatorPerm.Add("repository")
                End If

                If CheckAccessControl.Checked Then
                    _operatorPerm.Add("accesscontrol")
                    ' Card-type tokens are stored only when access control itself is checked.
                    If CheckUserCards.Checked Then
                        _operatorPerm.Add("usercard")
                    End If

                    If CheckFloorCards.Checked Then
                        _operatorPerm.Add("floorcard")
                    End If

                    If CheckBuildingsCards.Checked Then
                        _operatorPerm.Add("buildingcard")
                    End If

                    If CheckSiteCards.Checked Then
                        _operatorPerm.Add("sitecard")
                    End If
                End If

                ' Guest-card permissions do not depend on access control.
                If CheckCreateGuestCards.Checked Then
                    _operatorPerm.Add("createguestcard")
                End If

                If CheckIssueGuestCard.Checked Then
                    _operatorPerm.Add("issueguestcard")
                End If
            End If

            ' When nothing is checked, Permissions is stored as an empty string.
            dr("Permissions") = If(_operatorPerm.Count = 0, "", Join(_operatorPerm.ToArray, ","))
            dr("RedBr") = 0
            dtOperators.Rows.Add(dr)

            ' A row still in the Added state was not accepted by the update, so it is removed to
            ' keep the table matching the database.
            If Not fnDatabaseUpdateWithAutoincrement(dtOperators, gACC_DA_Operators, gSQL_DA_Operators) AndAlso dr.RowState = DataRowState.Added Then dtOperators.Rows.Remove(dr)

            ' The form closes whether or not the database update succeeded.
            Me.Close()

        Catch ex As Exception
            ' On an exception the form stays open, so the entries can be corrected and saved
            ' again.
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod().Name + ", Exception: ," + ex.Message)
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Opens the "addingoperator" help topic, with this form passed as the owner.
        Call ShowHelp(Me, "addingoperator")
    End Sub
End Class
