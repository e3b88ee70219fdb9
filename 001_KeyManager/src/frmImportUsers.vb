' Imports users from a chosen Excel worksheet into the Users table and adds any departments those
' users name. Opening a file reads the sheet through the ACE OLE DB provider into dtExcelUsers as
' all-text columns and puts a status column in front. The user then maps each user field to an
' Excel column in dgvColumns. CheckData applies that mapping to dgvExcel's headers through
' ShowData, finds column positions with findColumnsIndex and writes a status into every row.
' ImportData adds only the rows whose status is the will-be-imported text. btnImport is enabled
' only after a check that returns OK or OKWithErrors.
Imports System.Text.RegularExpressions
Imports System.Data.OleDb

Public Class frmImportUsers

    ''' <summary>
    ''' Holds the worksheet rows as text, plus the status column at ordinal 0. It is replaced on
    ''' each file open, then read and annotated by both CheckData and ImportData.
    ''' </summary>
    Dim dtExcelUsers As New DataTable
    ''' <summary>
    ''' Name of the status column. Checks write into it and later filters select rows by its value,
    ''' where an empty string means no check has rejected the row yet.
    ''' </summary>
    ReadOnly ImportColumnName As String = My.Resources.ImportStatus
    ReadOnly NotSet As String = My.Resources.NotSet

    ''' <summary>
    ''' Positions of the mapped fields in dgvExcel, refreshed by findColumnsIndex. Position 0 is
    ''' always the status column, so 0 also means the field is not mapped.
    ''' </summary>
    Dim ExcelGridUserNameColumnIndex As Integer
    Dim ExcelGridEmployeeIDColumnIndex As Integer
    Dim ExcelGridDepartmentColumnIndex As Integer

    Dim ExcelGridDetail1ColumnIndex As Integer
    Dim ExcelGridDetail2ColumnIndex As Integer
    Dim ExcelGridDetail3ColumnIndex As Integer
    Dim ExcelGridDetail4ColumnIndex As Integer
    Dim ExcelGridDetail5ColumnIndex As Integer
    Dim ExcelGridDetail6ColumnIndex As Integer
    Dim ExcelGridTelColumnIndex As Integer
    Dim ExcelGridEmailColumnIndex As Integer

    ''' <summary>
    ''' The users and departments tables that the import checks against and adds to. Both are set in
    ''' Load.
    ''' </summary>
    Dim dtUsers As DataTable
    Dim dtDepartments As DataTable

    ''' <summary>
    ''' Localizes the captions and seeds dgvColumns with one row per importable field, each mapped
    ''' to NotSet at first. ShowData copies these captions into dgvExcel headers and
    ''' findColumnsIndex matches them, so all three places must use the same resource strings.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        Me.Text = My.Resources.ImportUsers
        btnOpenExcel.Text = My.Resources.btnOpenExcelFile
        lblSheet.Text = My.Resources.Sheet

        btnCheckData.Text = My.Resources.CheckImportdata

        colUserField.HeaderText = My.Resources.UserData
        colExcelCol.HeaderText = My.Resources.ExcelColumn
        colExcelCol.Items.Add(NotSet)
        btnImport.Text = My.Resources.ImportUsers

        lblDefaultDepartment.Text = My.Resources.DefaultDepartment

        ' Add any initialization after the InitializeComponent() call.
        dgvColumns.Rows.Add(New Object() {My.Resources.repName, NotSet})
        dgvColumns.Rows.Add(New Object() {My.Resources.repDepartment, NotSet})
        dgvColumns.Rows.Add(New Object() {My.Resources.repEmployeeID, NotSet})
        dgvColumns.Rows.Add(New Object() {My.Resources.Phone, NotSet})
        dgvColumns.Rows.Add(New Object() {My.Resources.Email, NotSet})
        ' Detail rows get captions such as "Detail 3", which match the String.Format patterns in
        ' findColumnsIndex.
        For i = 1 To 6
            dgvColumns.Rows.Add(New Object() {String.Format("{0} {1}", My.Resources.Detail, i), NotSet})
        Next

    End Sub

    Private Sub frmImportUsers_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' With Access, the global tables are shared by reference, so CaseSensitive and any
            ' rows added later also apply to gdtUsers and gdtDepartments. Otherwise fresh tables
            ' are loaded.
            If KeyManagerSettings.DBIsAccess Then
                dtUsers = gdtUsers
                dtDepartments = gdtDepartments
            Else
                dtUsers = fnSet_DA_Users("SELECT * From Users")
                dtDepartments = fnSet_DA_Departments()
            End If
            ' Case-insensitive tables let the name filters in CheckData and ImportData treat
            ' "Sales" and "SALES" as the same name, which agrees with the upper-cased duplicate
            ' grouping.
            dtUsers.CaseSensitive = False
            dtDepartments.CaseSensitive = False
            ComboDepartment.DataSource = New BindingSource(dtDepartments, Nothing)
            ComboDepartment.DisplayMember = "Name"
            ' RedBr is the value ImportData stores in each new user's Department column, so the
            ' combo value and the user reference come from the same field.
            ComboDepartment.ValueMember = "RedBr"
            ' Throws when the table has no departments; the Catch only shows the message.
            ComboDepartment.SelectedIndex = 0

        Catch ex As Exception
            MsgBox(Reflection.MethodBase.GetCurrentMethod().Name & ", Exception: ," & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens one workbook, lets the user pick a sheet, loads it as text and resets the mapping
    ''' choices to the new columns. On success the open button is disabled, so one form instance
    ''' handles one file. On any failure the mapping grid, data grid and action buttons are
    ''' disabled.
    ''' </summary>
    Private Sub btnOpenExcel_Click(sender As Object, e As EventArgs) Handles btnOpenExcel.Click
        Dim objConnection As OleDbConnection = Nothing
        Try
            Dim dlgExcelFile As New OpenFileDialog
            dlgExcelFile.Filter = "Excel files|*.xlsx"
            dlgExcelFile.Multiselect = False
            dlgExcelFile.Title = My.Resources.Import

            If dlgExcelFile.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub

            Dim strConnectionString As String = String.Format("provider=Microsoft.ACE.OLEDB.12.0; Data Source='{0}'; Extended Properties=Excel 12.0;", dlgExcelFile.FileName)
            objConnection = New OleDbConnection(strConnectionString)
            objConnection.Open()

            ' The Tables schema lists worksheets under names such as 'My Sheet$' (quoted when the
            ' name has spaces) or Sheet1$. Trimming gives My Sheet and Sheet1 for the picker, and
            ' the query below adds the $ back inside brackets.
            Dim dtSheets As DataTable = objConnection.GetSchema("Tables")
            For Each dr As DataRow In dtSheets.Rows
                dr("TABLE_NAME") = dr("TABLE_NAME").ToString.Trim("'"c).TrimEnd("$"c)
            Next

            Dim frmSheet As New frmSheetSelect(dtSheets)
            If frmSheet.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub

            Dim objAdapter1 As OleDbDataAdapter = New OleDbDataAdapter(String.Format("select * from [{0}$]", frmSheet.ComboSheets.Text), objConnection)

            dtExcelUsers.Rows.Clear()
            Dim dtExcelUsersTemp As New DataTable
            objAdapter1.Fill(dtExcelUsersTemp)

            ' Clone copies the schema without rows, and a column's DataType can only change while
            ' the table holds no data. So the types become String before ImportRow converts each
            ' value, and numeric cells such as employee IDs arrive as text for the LEN checks.
            dtExcelUsers = dtExcelUsersTemp.Clone
            For Each c As DataColumn In dtExcelUsers.Columns
                c.DataType = GetType(String)
            Next
            For Each dr As DataRow In dtExcelUsersTemp.Rows
                dtExcelUsers.ImportRow(dr)
            Next

            ' The suffix turns Name into "Name Excel", so a sheet header cannot share a name with
            ' the status column added below, which Columns.Add would reject.
            For Each column As DataColumn In dtExcelUsers.Columns
                column.ColumnName = String.Format("{0} Excel", column.ColumnName)
            Next

            ' Removes characters that have meaning in DataTable.Select filter syntax, such as
            ' quotes, brackets and wildcards, because cell values are later placed in filter
            ' strings. For example O'Brien becomes OBrien, and the imported name keeps that form.
            Dim invalids = "[\*\(\)\'\,\[\]\<\>\?]"
            For Each dr As DataRow In dtExcelUsers.Rows
                For i As Integer = 0 To dtExcelUsers.Columns.Count - 1
                    If Not IsDBNull(dr(i)) Then
                        dr(i) = Regex.Replace(dr(i).ToString, invalids, String.Empty)
                    End If
                Next
            Next

            txtExcelFile.Text = dlgExcelFile.FileName
            txtExcelSeet.Text = frmSheet.ComboSheets.Text

            ' The dropdown offers NotSet plus every renamed Excel column, and every field mapping
            ' goes back to NotSet.
            colExcelCol.Items.Clear()
            colExcelCol.Items.Add(NotSet)
            For Each r As DataColumn In dtExcelUsers.Columns
                colExcelCol.Items.Add(r.ColumnName)
            Next

            For Each r As DataGridViewRow In dgvColumns.Rows
                r.Cells(colExcelCol.Index).Value = NotSet
            Next

            Dim ImportColumn As New DataColumn
            ImportColumn.ColumnName = ImportColumnName
            ImportColumn.DataType = GetType(String)
            ImportColumn.DefaultValue = My.Resources.ImportStatusNotChecked
            ' The status column is added after the text conversion and placed at ordinal 0, so it
            ' becomes grid column 0 once bound. DefaultValue gives every row the not-checked text.
            dtExcelUsers.Columns.Add(ImportColumn)
            ImportColumn.SetOrdinal(0)

            dgvExcel.DataSource = dtExcelUsers

            objConnection.Close()

            ' All columns stay hidden until ShowData reveals the mapped ones.
            For Each c As DataGridViewColumn In dgvExcel.Columns
                c.Visible = False
            Next

            dgvColumns.Enabled = True
            dgvExcel.Enabled = True
            btnCheckData.Enabled = True
            btnOpenExcel.Enabled = False
        Catch ex As Exception
            dgvColumns.Enabled = False
            dgvExcel.Enabled = False
            btnCheckData.Enabled = False
            btnImport.Enabled = False
            MsgBox(ex.ToString)
        Finally
            If objConnection IsNot Nothing Then objConnection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Applies the current mapping to dgvExcel. The status column and every mapped column are
    ''' shown, each mapped column's header becomes its user-field caption, and all other columns are
    ''' hidden with their header reset to the column name. findColumnsIndex reads these headers, so
    ''' this must run first. If one Excel column is mapped to two fields, only the field that comes
    ''' first in dgvColumns gets its caption.
    ''' </summary>
    Private Sub ShowData()
        Dim ColumnsNames As New List(Of String) From {ImportColumnName}

        For Each r As DataGridViewRow In dgvColumns.Rows
            ColumnsNames.Add(r.Cells(colExcelCol.Index).Value.ToString)
        Next

        For Each c As DataGridViewColumn In dgvExcel.Columns
            If ColumnsNames.Contains(c.DataPropertyName) Then
                c.Visible = True
                For Each r As DataGridViewRow In dgvColumns.Rows
                    If c.DataPropertyName = r.Cells(colExcelCol.Index).Value.ToString Then
                        c.HeaderText = r.Cells(colUserField.Index).Value.ToString
                        Exit For
                    End If
                Next
            Else
                c.Visible = False
                c.HeaderText = c.DataPropertyName
            End If
        Next

        btnCheckData.Enabled = True

    End Sub

    ''' <summary>
    ''' Runs CheckData and enables import for OK and OKWithErrors. Any other return value is error
    ''' text and leaves import disabled.
    ''' </summary>
    Private Sub btnCheckData_Click(sender As Object, e As EventArgs) Handles btnCheckData.Click
        Me.Cursor = Cursors.WaitCursor
        btnImport.Enabled = False
        Dim CheckResult As String = CheckData()
        Select Case CheckResult
            Case "OK"
                btnImport.Enabled = True
                MessageBox.Show(My.Resources.DataOKForImport, btnCheckData.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Case "OKWithErrors"
                btnImport.Enabled = True
                MessageBox.Show(My.Resources.DataOKWithErrors, btnCheckData.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Case Else
                MessageBox.Show(CheckResult, btnCheckData.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Select
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Validates the mapped data and records a status for each row. It returns "OK", "OKWithErrors"
    ''' when some rows were rejected, or an error message. Each check selects only rows whose status
    ''' is still empty, so the first check that rejects a row sets its final status. Rows still
    ''' empty at the end get the will-be-imported status. Unmapped optional fields are skipped.
    ''' </summary>
    Public Function CheckData() As String
        txtStatus.Text = My.Resources.CheckingStart
        Application.DoEvents()
        Dim DataHasErrors As Boolean = False
        Try
            If ComboDepartment.Text.Length = 0 Then
                Return My.Resources.MissingDefaultDepartment
            End If

            ShowData()
            findColumnsIndex()

            ' Index 0 is the status column, so 0 means no Excel column carries the name caption.
            If ExcelGridUserNameColumnIndex = 0 Then
                Return My.Resources.MissingUserNameColumn
            End If

            ' Clears statuses from any earlier check so every row is judged again under the
            ' current mapping.
            For Each r As DataRow In dtExcelUsers.Rows
                r(ImportColumnName) = ""
            Next

            Dim colUserNameX As String
            txtStatus.Text += vbCrLf & My.Resources.CheckingNames
            Application.DoEvents()
            colUserNameX = dgvExcel.Columns(ExcelGridUserNameColumnIndex).DataPropertyName
            ' Rows without a name are marked ignored. They do not set DataHasErrors, so a sheet
            ' whose only problem is blank names still returns OK.
            For Each r As DataRow In dtExcelUsers.Select(String.Format("[{0}] = '' OR [{1}] is null", colUserNameX, colUserNameX))
                r(ImportColumnName) = My.Resources.Ignored
            Next

            ' Names are upper-cased, so grouping ignores case. "Ann" and "ANN" form one group of
            ' two, and both rows are marked as duplicates, so neither is imported.
            Dim ExcelUsersDB = From row In dtExcelUsers.Select(String.Format("[{0}] <> '' AND [{1}] is not null", colUserNameX, colUserNameX)).AsEnumerable()
                               Select row,
                                      UserNameX = row.Field(Of String)(colUserNameX).ToUpper()
            Dim ExcelUsersDBGroupped = From rGroup In ExcelUsersDB
                                  Group rGroup.row By rGroup.UserNameX Into DupNames = Group
                                  Where DupNames.Count > 1
                                  Select DupNames
            For Each r As DataRow() In ExcelUsersDBGroupped
                For Each rUsers In r
                    rUsers(ImportColumnName) = My.Resources.DuplicateName
                Next
            Next
            ' Count runs the deferred query again; the grouping depends only on names, so the
            ' groups are the same.
            DataHasErrors = ExcelUsersDBGroupped.Count > 0

            ' The name limit is 80 characters. Duplicates already carry a status, so this filter
            ' skips them.
            Dim rows = dtExcelUsers.Select(String.Format("[{0}] = '' AND LEN([{1}]) > 80", ImportColumnName, colUserNameX))
            For Each r As DataRow In rows
                r(ImportColumnName) = My.Resources.ImportNameTooLong
            Next
            If rows.Count > 0 Then DataHasErrors = True

            rows = dtExcelUsers.Select(String.Format("[{0}] = ''", ImportColumnName))
            For Each r As DataRow In rows
                ' Matches existing users without regard to case because dtUsers.CaseSensitive is
                ' False. The name goes into the filter as it is, after the quote removal done when
                ' the file was opened.
                If dtUsers.Select(String.Format("[Name] = '{0}'", r(colUserNameX))).FirstOrDefault IsNot Nothing Then
                    r(ImportColumnName) = My.Resources.msgUserExists
                    DataHasErrors = True
                End If
            Next
            txtStatus.Text += vbCrLf & My.Resources.CheckingDepartments
            Application.DoEvents()
            ' Department names longer than 50 characters are rejected.
            If ExcelGridDepartmentColumnIndex > 0 Then
                Dim colDepartment As String = dgvExcel.Columns(ExcelGridDepartmentColumnIndex).DataPropertyName

                rows = dtExcelUsers.Select(String.Format("[{0}] = '' AND LEN([{1}]) > 50", ImportColumnName, colDepartment))
                For Each r As DataRow In rows
                    r(ImportColumnName) = My.Resources.ImportDepartmentNameTooLong
                Next
                If rows.Count > 0 Then DataHasErrors = True

                'Set Default Department if the Department missing
                rows = dtExcelUsers.Select(String.Format("([{0}] = '') AND (LEN([{1}]) = 0 OR [{2}] is null)", ImportColumnName, colDepartment, colDepartment))
                For Each r As DataRow In rows
                    r(colDepartment) = ComboDepartment.Text
                Next
            End If
            txtStatus.Text += vbCrLf & My.Resources.CheckingPhone
            Application.DoEvents()
            ' Phones and emails allow up to 250 characters.
            If ExcelGridTelColumnIndex > 0 Then
                Dim colPhones As String = dgvExcel.Columns(ExcelGridTelColumnIndex).DataPropertyName

                rows = dtExcelUsers.Select(String.Format("[{0}] = '' AND LEN([{1}]) > 250", ImportColumnName, colPhones))
                For Each r As DataRow In rows
                    r(ImportColumnName) = My.Resources.ImportPhoneTooLong
                Next
                If rows.Count > 0 Then DataHasErrors = True
            End If
            txtStatus.Text += vbCrLf & My.Resources.CheckingEmail
            Application.DoEvents()
            If ExcelGridEmailColumnIndex > 0 Then
                Dim colEmails As String = dgvExcel.Columns(ExcelGridEmailColumnIndex).DataPropertyName

                rows = dtExcelUsers.Select(String.Format("[{0}] = '' AND LEN([{1}]) > 250", ImportColumnName, colEmails))
                For Each r As DataRow In rows
                    r(ImportColumnName) = My.Resources.ImportEmailTooLong
                Next
                If rows.Count > 0 Then DataHasErrors = True
            End If
            txtStatus.Text += vbCrLf & My.Resources.CheckingEmployeeID
            Application.DoEvents()
            ' The employee ID and each of the six details allow up to 50 characters.
            If ExcelGridEmployeeIDColumnIndex > 0 Then
                Dim colEmployeeID As String = dgvExcel.Columns(ExcelGridEmployeeIDColumnIndex).DataPropertyName

                rows = dtExcelUsers.Select(String.Format("[{0}] = '' AND LEN([{1}]) > 50", ImportColumnName, colEmployeeID))
                For Each r As DataRow In rows
                    r(ImportColumnName) = My.Resources.ImportEmployeeIDTooLong
                Next
                If rows.Count > 0 Then DataHasErrors = True
            End If
            txtStatus.Text += String.Format("{0}{1}", vbCrLf, My.Resources.CheckingDetail)
            Application.DoEvents()
            If ExcelGridDetail1ColumnIndex > 0 Then
                Dim colDetail1 As String = dgvExcel.Columns(ExcelGridDetail1ColumnIndex).DataPropertyName

                rows = dtExcelUsers.Select(String.Format("[{0}] = '' AND LEN([{1}]) > 50", ImportColumnName, colDetail1))
                For Each r As DataRow In rows
                    r(ImportColumnName) = My.Resources.ImportDetail1TitleTooLong
                Next
                If rows.Count > 0 Then DataHasErrors = True
            End If

            ' Texts for details 2 to 6 come from the detail 1 resources by replacing every "1"
            ' with the detail number, so any other "1" in those texts changes as well.
            txtStatus.Text += String.Format("{0}{1}", vbCrLf, Replace(My.Resources.CheckingDetail, "1", "2"))
            Application.DoEvents()
            If ExcelGridDetail2ColumnIndex > 0 Then
                Dim colDetail2 As String = dgvExcel.Columns(ExcelGridDetail2ColumnIndex).DataPropertyName

                rows = dtExcelUsers.Select(String.Format("[{0}] = '' AND LEN([{1}]) > 50", ImportColumnName, colDetail2))
                For Each r As DataRow In rows
                    r(ImportColumnName) = Replace(My.Resources.ImportDetail1TitleTooLong, "1", "2")
                Next
                If rows.Count > 0 Then DataHasErrors = True
            End If

            txtStatus.Text += String.Format("{0}{1}", vbCrLf, Replace(My.Resources.CheckingDetail, "1", "3"))
            Application.DoEvents()
            If ExcelGridDetail3ColumnIndex > 0 Then
                Dim colDetail3 As String = dgvExcel.Columns(ExcelGridDetail3ColumnIndex).DataPropertyName

                rows = dtExcelUsers.Select(String.Format("[{0}] = '' AND LEN([{1}]) > 50", ImportColumnName, colDetail3))
                For Each r As DataRow In rows
                    r(ImportColumnName) = Replace(My.Resources.ImportDetail1TitleTooLong, "1", "3")
                Next
                If rows.Count > 0 Then DataHasErrors = True
            End If

            txtStatus.Text += String.Format("{0}{1}", vbCrLf, Replace(My.Resources.CheckingDetail, "1", "4"))
            Application.DoEvents()
            If ExcelGridDetail4ColumnIndex > 0 Then
                Dim colDetail4 As String = dgvExcel.Columns(ExcelGridDetail4ColumnIndex).DataPropertyName

                rows = dtExcelUsers.Select(String.Format("[{0}] = '' AND LEN([{1}]) > 50", ImportColumnName, colDetail4))
                For Each r As DataRow In rows
                    r(ImportColumnName) = Replace(My.Resources.ImportDetail1TitleTooLong, "1", "4")
                Next
                If rows.Count > 0 Then DataHasErrors = True
            End If

            txtStatus.Text += String.Format("{0}{1}", vbCrLf, Replace(My.Resources.CheckingDetail, "1", "5"))
            Application.DoEvents()
            If ExcelGridDetail5ColumnIndex > 0 Then
                Dim colDetail5 As String = dgvExcel.Columns(ExcelGridDetail5ColumnIndex).DataPropertyName

                rows = dtExcelUsers.Select(String.Format("[{0}] = '' AND LEN([{1}]) > 50", ImportColumnName, colDetail5))
                For Each r As DataRow In rows
                    r(ImportColumnName) = Replace(My.Resources.ImportDetail1TitleTooLong, "1", "5")
                Next
                If rows.Count > 0 Then DataHasErrors = True
            End If

            txtStatus.Text += String.Format("{0}{1}", vbCrLf, Replace(My.Resources.CheckingDetail, "1", "6"))
            Application.DoEvents()
            If ExcelGridDetail6ColumnIndex > 0 Then
                Dim colDetail6 As String = dgvExcel.Columns(ExcelGridDetail6ColumnIndex).DataPropertyName

                rows = dtExcelUsers.Select(String.Format("[{0}] = '' AND LEN([{1}]) > 50", ImportColumnName, colDetail6))
                For Each r As DataRow In rows
                    r(ImportColumnName) = Replace(My.Resources.ImportDetail1TitleTooLong, "1", "6")
                Next
                If rows.Count > 0 Then DataHasErrors = True
            End If

            ' Rows that no check rejected are now marked for import; ImportData selects exactly
            ' this text.
            rows = dtExcelUsers.Select(String.Format("[{0}] = ''", ImportColumnName))
            For Each r As DataRow In rows
                r(ImportColumnName) = My.Resources.WillBeImported
            Next

            Return If(DataHasErrors, "OKWithErrors", "OK")
        Catch ex As Exception
            ' The exception text is returned instead of thrown; the caller shows it as an error
            ' and keeps import disabled.
            Return (ex.ToString)
        End Try
    End Function

    ''' <summary>
    ''' Import is disabled before running and not re-enabled here, so another import needs a new
    ''' check.
    ''' </summary>
    Private Sub btnImport_Click(sender As Object, e As EventArgs) Handles btnImport.Click
        Me.Cursor = Cursors.WaitCursor
        btnImport.Enabled = False
        Dim ImportResult As String = ImportData()
        Select Case ImportResult
            Case "OK"
                MessageBox.Show(My.Resources.ImportFinishedOK, btnCheckData.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Case Else
                MessageBox.Show(String.Format("{0}{1}{2}{3}", My.Resources.ImportFinishedWithError, vbCrLf, vbCrLf, ImportResult), btnImport.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Select
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Adds missing departments first, then one user per row marked for import, passing the table
    ''' to fnDatabaseUpdateWithAutoincrement after each added row and advancing the progress bar.
    ''' Returns "OK" or the exception message. Rows added before an exception stay in the tables.
    ''' </summary>
    Function ImportData() As String
        Try
            txtStatus.Text = My.Resources.ImportStarted
            Application.DoEvents()
            ' Column positions come from the headers ShowData set during the last check. A mapping
            ' edited since then takes effect only at the next check.
            findColumnsIndex()
            ' Unmapped fields have index 0 and resolve to the status column's name. Each use below
            ' is guarded by an index > 0 test, except the name, which the check requires.
            Dim colUserName As String = dgvExcel.Columns(ExcelGridUserNameColumnIndex).DataPropertyName
            Dim colDepartment As String = dgvExcel.Columns(ExcelGridDepartmentColumnIndex).DataPropertyName
            Dim colPhones As String = dgvExcel.Columns(ExcelGridTelColumnIndex).DataPropertyName
            Dim colEmails As String = dgvExcel.Columns(ExcelGridEmailColumnIndex).DataPropertyName
            Dim colEmployeeID As String = dgvExcel.Columns(ExcelGridEmployeeIDColumnIndex).DataPropertyName

            Dim colDetail1 As String = dgvExcel.Columns(ExcelGridDetail1ColumnIndex).DataPropertyName
            Dim colDetail2 As String = dgvExcel.Columns(ExcelGridDetail2ColumnIndex).DataPropertyName
            Dim colDetail3 As String = dgvExcel.Columns(ExcelGridDetail3ColumnIndex).DataPropertyName
            Dim colDetail4 As String = dgvExcel.Columns(ExcelGridDetail4ColumnIndex).DataPropertyName
            Dim colDetail5 As String = dgvExcel.Columns(ExcelGridDetail5ColumnIndex).DataPropertyName
            Dim colDetail6 As String = dgvExcel.Columns(ExcelGridDetail6ColumnIndex).DataPropertyName

            txtStatus.Text = String.Format("{0}{1}{2}", txtStatus.Text, vbCrLf, My.Resources.UpdatingDepartments)
            Application.DoEvents()
            ' The count before adding is kept so the status line can report how many departments
            ' were added.
            Dim OldDepartmentsSize As Integer = dtDepartments.Rows.Count
            ' The default department is added when its typed text matches no existing name. Quotes
            ' are doubled for the filter.
            Dim row1 As DataRow = dtDepartments.Select(String.Format("[Name] = '{0}'", ComboDepartment.Text.Replace("'", "''"))).FirstOrDefault
            If row1 Is Nothing Then
                Dim row As DataRow
                row = dtDepartments.NewRow
                row("RedBr") = 0
                row("Name") = ComboDepartment.Text
                dtDepartments.Rows.Add(row)
                fnDatabaseUpdateWithAutoincrement(dtDepartments, gACC_DA_Departments, gSQL_DA_Departments)
            End If
            ' Collects distinct new department names from importable rows. The comparison is on
            ' upper case, so "Sales" and "SALES" give one entry, stored with the casing of the
            ' first row seen. Names already in dtDepartments are skipped through the
            ' case-insensitive Select.
            If ExcelGridDepartmentColumnIndex > 0 Then
                Dim AddedDepartments As New List(Of String)
                Dim dr() As DataRow = dtExcelUsers.Select(String.Format("[{0}] = '{1}' AND LEN([{2}]) > 0", ImportColumnName, My.Resources.WillBeImported, colDepartment))
                For Each row As DataRow In dr
                    Dim ss = row(colDepartment).ToString.ToUpper
                    ' ss is upper case while the combo text is not, so this test excludes the
                    ' default only when its text is already all upper case. Otherwise the lookup
                    ' below finds it, because the default was added above.
                    If AddedDepartments.FindIndex(Function(q As String) q.ToUpper = ss) < 0 AndAlso ss <> ComboDepartment.Text Then
                        If dtDepartments.Select(String.Format("Name = '{0}'", ss.Replace("'", "''"))).FirstOrDefault Is Nothing Then
                            AddedDepartments.Add(row(colDepartment).ToString)
                        End If
                    End If
                Next
                ' Each new department is added and passed to fnDatabaseUpdateWithAutoincrement one
                ' at a time.
                For Each D As String In AddedDepartments
                    Dim row As DataRow
                    row = dtDepartments.NewRow
                    row("RedBr") = 0
                    row("Name") = D
                    dtDepartments.Rows.Add(row)
                    fnDatabaseUpdateWithAutoincrement(dtDepartments, gACC_DA_Departments, gSQL_DA_Departments)
                Next
            End If
            txtStatus.Text = String.Format("{0}, {1}: {2}", txtStatus.Text, My.Resources.Added, dtDepartments.Rows.Count - OldDepartmentsSize)

            txtStatus.Text = String.Format("{0}{1}{2}", txtStatus.Text, vbCrLf, My.Resources.AddingUsers)
            Application.DoEvents()
            ' Only rows whose status is exactly the will-be-imported text are imported; ignored,
            ' duplicate, existing and too-long rows are left out.
            Dim dr1() As DataRow = dtExcelUsers.Select(String.Format("[{0}] = '{1}'", ImportColumnName, My.Resources.WillBeImported))

            ' Progress runs from 0 to the number of rows, and the label shows values such as "3 /
            ' 10".
            pbProgress.Maximum = dr1.Count
            pbProgress.Value = 0
            Application.DoEvents()

            For Each r As DataRow In dr1
                Dim rc As DataRow = dtUsers.NewRow
                rc("RedBr") = 0
                rc("Name") = r(colUserName)
                If ExcelGridDepartmentColumnIndex > 0 Then
                    ' The department key is the RedBr of the first department whose name matches
                    ' without regard to case. If none matches, First throws and the Catch returns
                    ' the message, with earlier users already added. Rows with a blank department
                    ' received the default during the check.
                    rc("Department") = CType(dtDepartments.Select(String.Format("[Name] = '{0}'", r(colDepartment).ToString.Replace("'", "''"))).First.Item("RedBr"), Integer)
                Else
                    rc("Department") = CType(dtDepartments.Select(String.Format("[Name] = '{0}'", ComboDepartment.Text.Replace("'", "''"))).First.Item("RedBr"), Integer)
                End If
                ' Unmapped optional fields are stored as empty strings.
                rc("Phones") = If(ExcelGridTelColumnIndex > 0, r(colPhones).ToString, "")
                rc("Emails") = If(ExcelGridEmailColumnIndex > 0, r(colEmails).ToString, "")
                rc("EmployeeID") = If(ExcelGridEmployeeIDColumnIndex > 0, r(colEmployeeID).ToString, "")
                rc("Detail1") = If(ExcelGridDetail1ColumnIndex > 0, r(colDetail1).ToString, "")
                rc("Detail2") = If(ExcelGridDetail2ColumnIndex > 0, r(colDetail2).ToString, "")
                rc("Detail3") = If(ExcelGridDetail3ColumnIndex > 0, r(colDetail3).ToString, "")
                rc("Detail4") = If(ExcelGridDetail4ColumnIndex > 0, r(colDetail4).ToString, "")
                rc("Detail5") = If(ExcelGridDetail5ColumnIndex > 0, r(colDetail5).ToString, "")
                rc("Detail6") = If(ExcelGridDetail6ColumnIndex > 0, r(colDetail6).ToString, "")

                dtUsers.Rows.Add(rc)
                ' The users table is passed to fnDatabaseUpdateWithAutoincrement after every
                ' single row, before the progress moves on.
                fnDatabaseUpdateWithAutoincrement(dtUsers, gACC_DA_Users, gSQL_DA_Users)
                pbProgress.Value += 1
                lblProgress.Text = String.Format("{0} / {1}", pbProgress.Value, pbProgress.Maximum)
                Application.DoEvents()
            Next
            txtStatus.Text = String.Format("{0}, {1}: {2}", txtStatus.Text, My.Resources.Added, pbProgress.Value)

        Catch ex As Exception
            Return ex.Message
        End Try

        Return "OK"
    End Function

    ''' <summary>
    ''' Finds which dgvExcel column carries each user-field caption, using the headers ShowData set.
    ''' All indexes are reset to 0 first, so a field that is no longer mapped reads as unmapped.
    ''' </summary>
    Sub findColumnsIndex()
        ExcelGridUserNameColumnIndex = 0
        ExcelGridDepartmentColumnIndex = 0
        ExcelGridTelColumnIndex = 0
        ExcelGridEmailColumnIndex = 0
        ExcelGridEmployeeIDColumnIndex = 0

        ExcelGridDetail1ColumnIndex = 0
        ExcelGridDetail2ColumnIndex = 0
        ExcelGridDetail3ColumnIndex = 0
        ExcelGridDetail4ColumnIndex = 0
        ExcelGridDetail5ColumnIndex = 0
        ExcelGridDetail6ColumnIndex = 0

        For Each c As DataGridViewColumn In dgvExcel.Columns
            Dim COL_CAPTION As String = c.HeaderText

            Select Case COL_CAPTION
                Case My.Resources.repName
                    ExcelGridUserNameColumnIndex = c.Index
                Case My.Resources.repDepartment
                    ExcelGridDepartmentColumnIndex = c.Index
                Case My.Resources.Phone
                    ExcelGridTelColumnIndex = c.Index
                Case My.Resources.Email
                    ExcelGridEmailColumnIndex = c.Index
                Case My.Resources.repEmployeeID
                    ExcelGridEmployeeIDColumnIndex = c.Index
                ' Detail captions are rebuilt with the same format the constructor used.
                Case String.Format("{0} 1", My.Resources.Detail)
                    ExcelGridDetail1ColumnIndex = c.Index
                Case String.Format("{0} 2", My.Resources.Detail)
                    ExcelGridDetail2ColumnIndex = c.Index
                Case String.Format("{0} 3", My.Resources.Detail)
                    ExcelGridDetail3ColumnIndex = c.Index
                Case String.Format("{0} 4", My.Resources.Detail)
                    ExcelGridDetail4ColumnIndex = c.Index
                Case String.Format("{0} 5", My.Resources.Detail)
                    ExcelGridDetail5ColumnIndex = c.Index
                Case String.Format("{0} 6", My.Resources.Detail)
                    ExcelGridDetail6ColumnIndex = c.Index
            End Select
        Next
    End Sub
End Class
