''' <summary>
''' Dialog for adding a floor or editing an existing floor's name, with each floor tied to a
''' building. The constructor chooses the data source and binds buildings with keys below 255 to the
''' combo box. Load then selects the first building for a new floor, or fills the fields from the
''' existing row and locks the building choice. Adding a building writes it to the database at once.
''' Save only validates and sets DialogResult to OK, writing nothing itself.
''' </summary>
Public Class frmFloor
    ''' <summary>
    ''' Key of the floor being edited; 0 means a new floor.
    ''' </summary>
    Private RedBr As Integer
    Private dtBuildings As DataTable
    Private dtFloors As DataTable
    '-----------------------------------------------------------------------------------------------
    Public Sub New(_RedBr As Integer)

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        RedBr = _RedBr

        Text = My.Resources.AddEditFloor
        lblBuilding.Text = My.Resources.repBuilding
        btnAddBuilding.Text = My.Resources.Add
        lblName.Text = My.Resources.repFloor
        btnSave.Text = My.Resources.SaveX
        btnExit.Text = My.Resources.CancelX

        ' With Access the form uses the module's shared tables; otherwise it queries fresh copies
        ' of both tables.
        If KeyManagerSettings.DBIsAccess Then
            dtBuildings = modDatabase.gdtBuildings
            dtFloors = modDatabase.gdtFloors
        Else
            dtBuildings = modDatabase.fnSet_DA_Buildings("SELECT * FROM Buildings")
            dtFloors = modDatabase.fnSet_DA_Floors("SELECT * FROM Floors")
        End If

        ' Lists only buildings whose RedBr is under 255, sorted by RedBr.
        Dim dvBuildings As New DataView(dtBuildings, "RedBr <255", "RedBr", DataViewRowState.CurrentRows)
        comboBuildings.DataSource = New BindingSource(dvBuildings, Nothing)
    End Sub
    '-----------------------------------------------------------------------------------------------
    Private Sub frmFloor_Load(sender As Object, e As EventArgs) Handles Me.Load
        If RedBr = 0 Then
            If comboBuildings.Items.Count > 0 Then comboBuildings.SelectedIndex = 0
            Exit Sub
        End If

        Dim dRow As DataRow
        ' Find searches on the floors table's primary key, so RedBr must be an existing floor key
        ' here.
        dRow = dtFloors.Rows.Find(RedBr)

        comboBuildings.SelectedValue = CInt(dRow("Building"))
        comboBuildings.Enabled = False
        txtName.Text = dRow("Name").ToString
    End Sub
    '-----------------------------------------------------------------------------------------------
    Private Sub btnAddBuilding_Click(sender As Object, e As EventArgs) Handles btnAddBuilding.Click
        Try
            Dim sName As String = InputBox(My.Resources.Add)
            ' InputBox returns an empty string on Cancel, so cancelling ends here.
            If sName.Length = 0 Then Exit Sub
            sName = Microsoft.VisualBasic.Left(sName, 50)
            ' Quotes are doubled so names with apostrophes filter correctly, e.g. O'Neil becomes
            ' 'O''Neil'.
            If dtBuildings.Select("Name = '" & sName.Replace("'", "''") & "'").Count > 0 Then
                MsgBox(My.Resources.BuildingExists)
                Exit Sub
            End If

            ' Takes the lowest free key from 1 upward, e.g. keys 1, 2, 4 give 3; when 1 to 250 are
            ' all used, the loop stops at 251.
            Dim iRedBr = 1
            While dtBuildings.Rows.Contains(iRedBr)
                iRedBr = iRedBr + 1
                If iRedBr > 250 Then Exit While
            End While

            If iRedBr > 250 Then
                MessageBox.Show(String.Format("{0} - {1}", My.Resources.msgMaximumbuildings, 250))
                Exit Sub
            End If

            Dim nRow As DataRow = dtBuildings.NewRow
            nRow.Item("RedBr") = iRedBr
            nRow.Item("Name") = sName

            dtBuildings.Rows.Add(nRow)
            ' The new building is saved immediately, even if the dialog is later cancelled.
            fnDatabaseUpdate(dtBuildings, gACC_DA_Buildings, gSQL_DA_Buildings)
            Application.DoEvents()
            comboBuildings.SelectedValue = iRedBr
        Catch ex As Exception
            MsgBox(Reflection.MethodBase.GetCurrentMethod().Name & ", Exception: ," & ex.Message)
        End Try
    End Sub
    '-----------------------------------------------------------------------------------------------
    Private Sub txtName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtName.KeyPress
        ' Setting Handled to True drops the typed character, so any key for which isNameText
        ' returns True is blocked.
        e.Handled = isNameText(Asc(e.KeyChar))
    End Sub
    '-----------------------------------------------------------------------------------------------
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Try
            If txtName.Text.Length = 0 Then
                txtName.Focus()
                MessageBox.Show(My.Resources.EnterFloor, OEM.SoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' The 250-floor limit per building is checked only for new floors, since editing
            ' cannot change the building.
            If Me.RedBr = 0 AndAlso dtFloors.Select("Building = " & CInt(comboBuildings.SelectedValue).ToString).Count >= 250 Then
                MsgBox(My.Resources.msgMaximumFloors)
                comboBuildings.Focus()
                Exit Sub
            End If

            ' Duplicate names are checked across all buildings, and the floor's own key is
            ' excluded so an unchanged name still saves.
            If dtFloors.Select("Name = '" & txtName.Text.Replace("'", "''") & "' AND RedBr <> " & RedBr).Count > 0 Then
                MsgBox(My.Resources.msgFloorExist)
                txtName.SelectionLength = txtName.TextLength
                txtName.Focus()
                Exit Sub
            End If

            ' Setting DialogResult closes a modally shown form and reports OK to the caller.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MsgBox(Reflection.MethodBase.GetCurrentMethod().Name & ", Exception: ," & ex.Message)
        End Try
    End Sub
    '-----------------------------------------------------------------------------------------------
    Private Sub ButtonHelp_Click(sender As Object, e As EventArgs) Handles ButtonHelp.Click
        ShowHelp(Me, If(Alrevo, "floorsSud", "floors"))
    End Sub
    '-----------------------------------------------------------------------------------------------
End Class
