''' <summary>
''' Form that lists buildings and, for the selected building, its floors, and lets the user add,
''' rename or delete buildings. On load it reuses the shared tables or queries new ones, then binds
''' filtered views of them to two grids. Entering a building row stores its data row in rowBuilding
''' and narrows the floor view to that building's key range. The add, edit and delete handlers
''' change dtBuildings and then write the changes through fnDatabaseUpdate. Add is disabled once the
''' building grid holds 250 rows.
''' </summary>
Public Class frmBuildings
    Dim dtBuildings As DataTable
    Dim dtFloors As DataTable
    ''' <summary>
    ''' Kept as a field so that RowEnter can change its filter after load.
    ''' </summary>
    Dim dvFloors As DataView
    ''' <summary>
    ''' Data row behind the building grid's current row, or Nothing when there is none; edit and
    ''' delete act on it.
    ''' </summary>
    Dim rowBuilding As DataRow

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Text = My.Resources.Buildings

        Me.colName.HeaderText = My.Resources.Buildings
        Me.colFloor.HeaderText = My.Resources.Floors
        Me.btnAdd.Text = My.Resources.Add
        Me.btnEdit.Text = My.Resources.Edit
        Me.btnDelete.Text = My.Resources.DeleteX
        Me.btnExit.Text = My.Resources.CloseX
    End Sub

    Private Sub frmBuildings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' With Access the shared global tables are reused; otherwise both tables are loaded
            ' again by query.
            If KeyManagerSettings.DBIsAccess Then
                dtBuildings = gdtBuildings
                dtFloors = gdtFloors
            Else
                dtBuildings = fnSet_DA_Buildings("SELECT * FROM Buildings")
                dtFloors = fnSet_DA_Floors("SELECT * FROM Floors")
            End If
            Me.dgvFloors.AutoGenerateColumns = False
            ' Until a building row is entered, only floors whose key is 0 are shown.
            dvFloors = New DataView(dtFloors, "RedBr = 0", "Name", DataViewRowState.CurrentRows)
            Me.dgvFloors.DataSource = New BindingSource(dvFloors, Nothing)

            Me.dgvBuildings.AutoGenerateColumns = False
            ' Buildings with a key of 255 or more are hidden, and the rest are sorted by key.
            Dim dvBuldings As DataView = New DataView(dtBuildings, "RedBr < 255", "RedBr", DataViewRowState.CurrentRows)
            Me.dgvBuildings.DataSource = New BindingSource(dvBuldings, Nothing)

        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod().Name & ", Exception: ," & ex.Message)
        End Try
    End Sub


    Private Sub dgvBuildings_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgvBuildings.RowsAdded
        ' Keeps the grid below 250 rows, the same bound that btnAdd_Click searches for a free key.
        btnAdd.Enabled = Me.dgvBuildings.Rows.Count < 250
    End Sub

    Private Sub dgvBuildings_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles dgvBuildings.RowsRemoved
        btnAdd.Enabled = Me.dgvBuildings.Rows.Count < 250
    End Sub

    Private Sub dgvBuildings_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvBuildings.RowEnter
        If e.RowIndex < 0 Then
            rowBuilding = Nothing
            dvFloors.RowFilter = "RedBr = 0"
            Exit Sub
        End If
        rowBuilding = CType(Me.dgvBuildings.Rows(e.RowIndex).DataBoundItem, DataRowView).Row
        Dim buildingNum As Integer = CInt(rowBuilding("RedBr"))
        ' A floor's key holds its building number in the bits above the lowest eight. For building
        ' 2 the filter is RedBr > 512 AND RedBr < 768, so both bounds are excluded.
        dvFloors.RowFilter = String.Format("RedBr > {0} AND RedBr < {1}", buildingNum << 8, (buildingNum + 1) << 8)
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Try
            Dim s As String = InputBox(My.Resources.Add)
            ' An empty string, as when the dialog is cancelled, ends without changes.
            If s.Length = 0 Then Exit Sub
            s = Microsoft.VisualBasic.Strings.Left(s, 50)

            ' Single quotes are doubled so the name is valid in the filter expression. The whole
            ' table is searched, including rows the grid hides.
            Dim row() As DataRow = dtBuildings.Select("Name = '" & s.Replace("'", "''") & "'")
            If row.Count > 0 Then
                MsgBox(My.Resources.BuildingExists)
                Exit Sub
            End If

            Dim rowIndex As Integer
            ' Takes the lowest key from 1 to 250 not already present; Rows.Contains looks it up by
            ' the table's primary key.
            For rowIndex = 1 To 250
                If Not dtBuildings.Rows.Contains(rowIndex) Then Exit For
            Next

            Dim newrow As DataRow = dtBuildings.NewRow()
            newrow("RedBr") = rowIndex
            newrow("Name") = s
            dtBuildings.Rows.Add(newrow)
            fnDatabaseUpdate(dtBuildings, gACC_DA_Buildings, gSQL_DA_Buildings)
        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod().Name & ", Exception: ," & ex.Message)
        End Try
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Try
            If IsNothing(rowBuilding) Then Exit Sub
            Dim s As String = InputBox(My.Resources.BuildingName, My.Resources.BuildingName, rowBuilding("Name").ToString)
            If s.Length = 0 Then Exit Sub
            s = Microsoft.VisualBasic.Strings.Left(s, 50)

            ' The row being edited is excluded, so keeping the same name is not treated as a
            ' duplicate.
            Dim row() As DataRow = dtBuildings.Select("Name = '" & s.Replace("'", "''") & "' AND RedBr <> " & rowBuilding("RedBr").ToString)
            If row.Count > 0 Then
                MsgBox(My.Resources.BuildingExists)
                Exit Sub
            End If

            rowBuilding("Name") = s
            fnDatabaseUpdate(dtBuildings, gACC_DA_Buildings, gSQL_DA_Buildings)
        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod().Name & ", Exception: ," & ex.Message)
        End Try
    End Sub


    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try
            ' Building 1 can never be deleted.
            If IsNothing(rowBuilding) OrElse CInt(rowBuilding("RedBr")) = 1 Then Exit Sub
            ' Deletion is refused while any floor's Building column refers to this building's key.
            Dim floorCount As Integer = dtFloors.Select("Building = " & rowBuilding("RedBr").ToString).Count
            If floorCount > 0 Then
                MsgBox(My.Resources.DeleteFloorFirst & vbCrLf & vbCrLf & floorCount.ToString & " " & My.Resources.Floors)
                Exit Sub
            End If
            If MsgBox(My.Resources.DeleteBuilding, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' The row is only marked deleted here; the following update removes it from the
                ' database.
                rowBuilding.Delete()
                fnDatabaseUpdate(dtBuildings, gACC_DA_Buildings, gSQL_DA_Buildings)
            End If
        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod().Name & ", Exception: ," & ex.Message)
        End Try
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub ButtonHelp_Click(sender As Object, e As EventArgs) Handles ButtonHelp.Click
        ' The help topic depends on Alrevo.
        ShowHelp(Me, If(Alrevo, "buildingsSud", "buildings"))
    End Sub

End Class
