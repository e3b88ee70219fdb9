' Shows the departments in a grid and lets the user add, rename and delete them, saving each
' change to the database at once. On load the form either reuses the shared department and user
' tables or fills new ones through helper functions. The row-enter handler keeps rowDepartment
' pointing at the selected row, which edit and delete both read. Names are cut to 50 characters
' and checked for duplicates in memory before saving.
Imports System.Data.OleDb
Public Class frmDepartments
    Dim dtDepartments As DataTable
    Dim dtUsers As DataTable
    ''' <summary>
    ''' Selected department row; it is Nothing until a row is entered, so edit and delete do nothing
    ''' without a selection.
    ''' </summary>
    Dim rowDepartment As DataRow

    Public Sub New()

        Me.InitializeComponent()
        Me.Text = My.Resources.Departments
        Me.colName.HeaderText = My.Resources.Departments
        Me.btnAdd.Text = My.Resources.Add
        Me.btnEdit.Text = My.Resources.Edit
        Me.btnDelete.Text = My.Resources.DeleteX
        Me.btnExit.Text = My.Resources.CloseX
    End Sub


    Private Sub frmDepartments_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try

            ' DataTable is a reference type, so in this branch the form edits the same table
            ' objects held in the globals.
            If KeyManagerSettings.DBIsAccess Then
                dtDepartments = gdtDepartments
                dtUsers = gdtUsers
            Else
                dtDepartments = fnSet_DA_Departments()
                dtUsers = fnSet_DA_Users("SELECT * From Users")
            End If
            dgvDepartments.AutoGenerateColumns = False
            dgvDepartments.DataSource = New BindingSource(dtDepartments, Nothing)

        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod().Name & ", Exception: ," & ex.Message)
        End Try
    End Sub

    Private Sub dgvDepartments_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDepartments.RowEnter
        If e.RowIndex < 0 Then
            rowDepartment = Nothing
        Else
            rowDepartment = CType(dgvDepartments.Rows(e.RowIndex).DataBoundItem, DataRowView).Row
        End If
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        Try
            Dim strName As String = InputBox(My.Resources.EnterDepartmentName)
            If (strName.Length = 0) Then
                Exit Sub
            Else
                strName = Microsoft.VisualBasic.Left(strName, 50)
                ' Single quotes are doubled so that a name containing an apostrophe does not break
                ' the Select filter expression.
                If dtDepartments.Select("Name = '" & strName.Replace("'", "''") & "'").Count > 0 Then
                    MsgBox(My.Resources.msgDepartmentExist)
                    Exit Sub
                End If
                ' This local variable hides the field of the same name, so adding a row does not
                ' change the current selection.
                Dim rowDepartment As DataRow = dtDepartments.NewRow()
                rowDepartment("RedBr") = 0
                rowDepartment("Name") = strName
                dtDepartments.Rows.Add(rowDepartment)
                ' Inserts use the autoincrement variant of the update helper, while edit and
                ' delete use fnDatabaseUpdate.
                fnDatabaseUpdateWithAutoincrement(dtDepartments, gACC_DA_Departments, gSQL_DA_Departments)
            End If

        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod().Name & ", Exception: ," & ex.Message)
        End Try
    End Sub

    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        Try

            If IsNothing(rowDepartment) Then Exit Sub
            Dim strName As String = InputBox(My.Resources.EnterDepartmentName, My.Resources.repDepartment, rowDepartment("Name").ToString)
            If (strName.Length = 0) Then Exit Sub
            strName = Microsoft.VisualBasic.Left(strName, 50)
            ' The row's own RedBr is excluded, so keeping the same name passes. For example,
            ' renaming RedBr 3 "Sales" to "Sales" matches only row 3 and is allowed.
            If dtDepartments.Select(String.Format("Name = '{0}' AND RedBr <> {1}", strName.Replace("'", "''"), rowDepartment("RedBr"))).Count > 0 Then
                MsgBox(My.Resources.msgDepartmentExist)
                Exit Sub
            Else
                rowDepartment("Name") = strName
                fnDatabaseUpdate(dtDepartments, gACC_DA_Departments, gSQL_DA_Departments)
            End If

        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod().Name & ", Exception: ," & ex.Message)
        End Try
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click

        Try

            If IsNothing(rowDepartment) Then Exit Sub
            ' The department with RedBr 1 can never be deleted, and the handler exits without a
            ' message.
            If CInt(rowDepartment("RedBr")) = 1 Then Exit Sub
            ' Deletion is refused while any user's Department equals this RedBr.
            Dim dr As DataRow = dtUsers.Select(String.Format("Department = {0}", rowDepartment("RedBr"))).FirstOrDefault
            If dr Is Nothing Then
                If MsgBox(My.Resources.DeleteDepartment & " " & rowDepartment("Name").ToString & "?", MsgBoxStyle.YesNo) = vbYes Then
                    ' Delete only marks the row; the update call that follows sends the deletion
                    ' to the database.
                    rowDepartment.Delete()
                    fnDatabaseUpdate(dtDepartments, gACC_DA_Departments, gSQL_DA_Departments)
                End If
            Else
                MsgBox(My.Resources.DepartmentDenyDelete)
            End If

        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod().Name & ", Exception: ," & ex.Message)
        End Try
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub


    Private Sub ButtonHelp_Click(sender As Object, e As EventArgs) Handles ButtonHelp.Click
        ShowHelp(Me, "departments")
    End Sub

End Class
