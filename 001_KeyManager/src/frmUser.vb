' Collects a new card holder's details in a dialog, adds them as a row to the shared users table
' and saves that table to the database. The constructor keeps the caller's department and user
' tables, so rows added here go into the caller's own tables. Departments can be added on the fly,
' and the new one is selected in the bound combo. Saving checks that the name is present and
' unique, then writes the table; on a failed save the row is removed again. The dialog returns OK
' only after a successful save.
Imports System.IO
Public Class frmUser

    Private dtDepartments As DataTable
    Private dtUsers As DataTable
    ''' <summary>
    ''' Constructor
    ''' </summary>
    Public Sub New(ByRef _dtDepartments As DataTable, ByRef _dtUsers As DataTable)
        InitializeComponent()

        ' Only the table references are stored, so the caller sees every row added by this form.
        dtDepartments = _dtDepartments
        dtUsers = _dtUsers

        Me.Text = My.Resources.CardHolder

        lblName.Text = My.Resources.repName
        lblEmployeeID.Text = My.Resources.repEmployeeID

        lblDepartment.Text = My.Resources.repDepartment
        lblPhoto.Text = My.Resources.repImage

        btnSetFoto.Text = My.Resources.FromFile
        btnWebcam.Text = My.Resources.FromWebcam
        btnUnsetFoto.Text = My.Resources.DeleteX

        ' Each comma is followed by a line break so the label's hint wraps into one line per item.
        lblEmails.Text = Replace(My.Resources.emailsseparated, ",", "," & vbNewLine)
        lblPhones.Text = Replace(My.Resources.Phonesseparated, ",", "," & vbNewLine)


        ' UserDetails needs at least six entries, one for each detail label.
        lblDetail1.Text = LoggedSite.UserDetails(0)
        lblDetail2.Text = LoggedSite.UserDetails(1)
        lblDetail3.Text = LoggedSite.UserDetails(2)
        lblDetail4.Text = LoggedSite.UserDetails(3)
        lblDetail5.Text = LoggedSite.UserDetails(4)
        lblDetail6.Text = LoggedSite.UserDetails(5)

        btnSave.Text = My.Resources.SaveX
        btnExit.Text = My.Resources.CloseX
    End Sub

    Private Sub frmUser_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ComboDepartment.DataSource = New BindingSource(dtDepartments, Nothing)
            ' An empty department table makes this throw, and the catch shows the message.
            ComboDepartment.SelectedIndex = 0
        Catch ex As Exception
            MsgBox(Reflection.MethodInfo.GetCurrentMethod.Name & ", Exception: ," & ex.Message)
        End Try
    End Sub

    Private Sub txtName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtName.KeyPress, txtDetail1.KeyPress, txtDetail2.KeyPress, txtDetail3.KeyPress, txtDetail4.KeyPress, txtDetail5.KeyPress, txtDetail6.KeyPress, txtEmplID.KeyPress
        ' When isNameText returns True the key is marked handled and never reaches the text box.
        e.Handled = isNameText(Asc(e.KeyChar))
    End Sub

    Private Sub btnAddDepartment_Click(sender As Object, e As EventArgs) Handles btnAddDepartment.Click
        Try
            Dim Name As String

            Name = InputBox(My.Resources.EnterDepartmentName)
            ' A cancelled InputBox returns an empty string, which ends here without changes.
            If Name.Length = 0 Then Exit Sub
            Name = Microsoft.VisualBasic.Left(Name, 50)

            ' Quotes are doubled for the Select filter, e.g. O'Neil becomes 'O''Neil', so a name
            ' like that neither breaks the filter nor misses a match.
            If dtDepartments.Select("Name = '" & Name.Replace("'", "''") & "'").Count > 0 Then
                MsgBox(My.Resources.msgDepartmentExist)
                Exit Sub
            End If

            Dim row As DataRow = dtDepartments.NewRow
            row("RedBr") = 0 'Autoincrement column
            row("Name") = Name
            dtDepartments.Rows.Add(row)

            fnDatabaseUpdateWithAutoincrement(dtDepartments, gACC_DA_Departments, gSQL_DA_Departments)

            ' Lets the bound combo pick up the new row before the last item is selected, which
            ' assumes the new department ends up last.
            Application.DoEvents()

            Me.ComboDepartment.SelectedIndex = ComboDepartment.Items.Count - 1

        Catch ex As Exception
            MsgBox(Reflection.MethodInfo.GetCurrentMethod.Name & ", Exception: ," & ex.Message)
        End Try
    End Sub

    Private Sub btnSetFoto_Click(sender As Object, e As EventArgs) Handles btnSetFoto.Click
        Try
            Dim ofd As New OpenFileDialog() With {.Filter = "Image Files (*.JPG, *.PNG, *.WMF, *.GIF, *.ICO, *.BMP)|*.jpg;*.png;*.wmf;*.gif;*.ico;*.bmp"}

            If ofd.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
            picFoto.Image = formatUserImage(Image.FromFile(ofd.FileName))
        Catch ex As Exception
            MsgBox(Reflection.MethodInfo.GetCurrentMethod.Name & ", Exception: ," & ex.Message)
        End Try
    End Sub

    Private Sub btnWebcam_Click(sender As Object, e As EventArgs) Handles btnWebcam.Click
        ' frmCamera gets the picture box itself, so a captured image is placed straight into
        ' picFoto.
        Using frm As New frmCamera(picFoto)
            frm.ShowDialog()
        End Using
    End Sub

    Private Sub btnUnsetFoto_Click(sender As Object, e As EventArgs) Handles btnUnsetFoto.Click
        picFoto.Image = Nothing
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Dim row As DataRow = Nothing
        Try

            If txtName.TextLength = 0 Then txtName.Focus() : Exit Sub
            ' The name must be unique, compared with the same quote-doubled filter as for
            ' departments.
            If dtUsers.Select($"Name = '{txtName.Text.Replace("'", "''")}'").FirstOrDefault IsNot Nothing Then
                MsgBox(My.Resources.NameExists)
                txtName.SelectionLength = txtName.TextLength
                txtName.Focus()
                Exit Sub
            End If

            'Add Data to new row
            row = dtUsers.NewRow
            row("RedBr") = 0
            row("Name") = txtName.Text
            row("EmployeeID") = txtEmplID.Text

            row("Department") = ComboDepartment.SelectedValue

            If picFoto.Image Is Nothing Then
                ' No photo is stored as DBNull, not as an empty byte array.
                row("Foto") = DBNull.Value
            Else
                row("Foto") = FnImageToBytes(picFoto.Image)
            End If


            row("Phones") = txtPhones.Text
            row("Emails") = txtEmails.Text

            row("Detail1") = txtDetail1.Text
            row("Detail2") = txtDetail2.Text
            row("Detail3") = txtDetail3.Text
            row("Detail4") = txtDetail4.Text
            row("Detail5") = txtDetail5.Text
            row("Detail6") = txtDetail6.Text

            'Add rows to DataTable.
            dtUsers.Rows.Add(row)


            ' If the save fails, a row still in the Added state is removed so the table has no row
            ' the database lacks.
            If Not fnDatabaseUpdateWithAutoincrement(dtUsers, gACC_DA_Users, gSQL_DA_Users) Then
                If row.RowState = DataRowState.Added Then dtUsers.Rows.Remove(row)
                Exit Sub
            End If

        Catch ex As Exception
            MsgBox(Reflection.MethodInfo.GetCurrentMethod.Name & ", Exception: ," & ex.Message)
            ' row is still Nothing when the exception comes before NewRow, so that case is checked
            ' first.
            If row IsNot Nothing AndAlso row.RowState = DataRowState.Added Then dtUsers.Rows.Remove(row)
            Exit Sub
        End Try
        ' This is reached only after a successful save, and it closes the modal dialog with OK.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Friend Function fnImageFromBytes(imgData() As Byte) As Image
        Try
            ' Null, empty or undecodable data gives Nothing, not an exception.
            If IsNothing(imgData) OrElse imgData.Length = 0 Then Return Nothing

            ' The stream stays open because the Image keeps reading from it for its whole
            ' lifetime.
            Return Image.FromStream(New MemoryStream(imgData))
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Opens the "adduser" help topic with this form as owner.
        Call ShowHelp(Me, "adduser")
    End Sub
End Class
