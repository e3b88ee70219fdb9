' Shows the site's users in a sortable, filterable grid and exports or prints it. On load, the
' users table is copied or queried and given an extra DepartmentName column filled from the
' departments table, then bound to the grid through a BindingSource. The grid's sort and filter
' strings are passed on to that BindingSource. Check boxes show or hide individual columns. The
' PDF, Excel and Word buttons each ask for a file path and hand the grid to an exporter, and
' printing builds the same PDF document as the PDF export.
Imports System.Runtime.InteropServices

Public Class frmUsersListReport
    ''' <summary>
    ''' Captions are set only after InitializeComponent, because the grid columns, check boxes and
    ''' buttons exist only once it has run.
    ''' </summary>
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Text = My.Resources.Resources.UserList
        ' The photo column's header cell is given the Sorting behavior, while every other column
        ' keeps the grid's default header behavior.
        Me.dgvUsersList.SetFilterBehavior(ADGV.ADGVColumnHeaderCellBehavior.Sorting, Me.dgvUsersList.Columns("dgvcFoto"))

        Me.dgvUsersList.Columns("dgvcName").HeaderText = My.Resources.Resources.repName
        Me.dgvUsersList.Columns("dgvcEmployeeID").HeaderText = My.Resources.Resources.repEmployeeID
        Me.dgvUsersList.Columns("dgvcDepartmentName").HeaderText = My.Resources.Resources.repDepartment

        Me.dgvUsersList.Columns("dgvcFoto").HeaderText = My.Resources.Resources.Image
        ' With NullValue cleared, users without an image show an empty cell instead of the image
        ' column's default placeholder image.
        Me.dgvUsersList.Columns("dgvcFoto").DefaultCellStyle.NullValue = Nothing

        ' The six detail headers come from LoggedSite.UserDetails indexes 0 to 5, so that array
        ' must hold at least six entries or the constructor throws.
        Me.dgvUsersList.Columns("dgvcDetail1").HeaderText = LoggedSite.UserDetails(0)
        Me.dgvUsersList.Columns("dgvcDetail2").HeaderText = LoggedSite.UserDetails(1)
        Me.dgvUsersList.Columns("dgvcDetail3").HeaderText = LoggedSite.UserDetails(2)
        Me.dgvUsersList.Columns("dgvcDetail4").HeaderText = LoggedSite.UserDetails(3)
        Me.dgvUsersList.Columns("dgvcDetail5").HeaderText = LoggedSite.UserDetails(4)
        Me.dgvUsersList.Columns("dgvcDetail6").HeaderText = LoggedSite.UserDetails(5)

        Me.dgvUsersList.Columns("dgvcEmails").HeaderText = My.Resources.Resources.Email
        Me.dgvUsersList.Columns("dgvcPhones").HeaderText = My.Resources.Resources.Phone


        Me.CheckBoxEmployeeId.Text = My.Resources.Resources.repEmployeeID
        Me.CheckBoxDepartmentName.Text = My.Resources.Resources.repDepartment
        Me.CheckBoxFoto.Text = My.Resources.Resources.Image

        Me.CheckBoxEmails.Text = My.Resources.Resources.Email
        Me.CheckBoxPhones.Text = My.Resources.Resources.Phone

        ' The check boxes reuse the column captions so that each box is labelled exactly like the
        ' column it toggles.
        Me.CheckBoxDetail1.Text = LoggedSite.UserDetails(0)
        Me.CheckBoxDetail2.Text = LoggedSite.UserDetails(1)
        Me.CheckBoxDetail3.Text = LoggedSite.UserDetails(2)
        Me.CheckBoxDetail4.Text = LoggedSite.UserDetails(3)
        Me.CheckBoxDetail5.Text = LoggedSite.UserDetails(4)
        Me.CheckBoxDetail6.Text = LoggedSite.UserDetails(5)

        Me.btnPdf.Text = My.Resources.Resources.ExportPDF
        Me.btnExcel.Text = My.Resources.Resources.ExportExcel
        Me.btnWord.Text = My.Resources.Resources.ExportWord
        Me.btnPrint.Text = My.Resources.Resources.Print
        Me.btnExit.Text = My.Resources.Resources.CloseX

        Me.dgvUsersList.AlternatingRowsDefaultCellStyle.WrapMode = DataGridViewTriState.True
    End Sub
    ''' <summary>
    ''' Departments lookup table, which must have a primary key for Rows.Find; on Access it refers
    ''' to the shared global table rather than a copy.
    ''' </summary>
    Private dtDepartments As DataTable
    ''' <summary>
    ''' Table bound to the grid, including the added DepartmentName column.
    ''' </summary>
    Private dtUsersCopy As DataTable
    ''' <summary>
    ''' Sits between dtUsersCopy and the grid and receives the grid's Sort and Filter strings; it
    ''' stays Nothing until Load gets that far.
    ''' </summary>
    Private bindingSource As BindingSource
    Private Sub frmUsersListReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' With an Access database the shared in-memory tables are used; otherwise both tables
            ' are read again from the database.
            If KeyManagerSettings.DBIsAccess Then
                ' A copy is taken because the next steps add a column, which would otherwise
                ' change the shared gdtUsers table.
                dtUsersCopy = gdtUsers.Copy()
                dtDepartments = gdtDepartments
            Else
                dtUsersCopy = fnSet_DA_Users("SELECT * FROM Users")
                dtDepartments = fnSet_DA_Departments()
            End If

            ' DepartmentName exists only in this in-memory table and is typed as String, so the
            ' grid filters and sorts it as text.
            Dim column As DataColumn = New DataColumn()
            Dim row As DataRow
            column.ColumnName = "DepartmentName"
            column.DataType = System.Type.GetType("System.String")
            dtUsersCopy.Columns.Add(column)

            For Each user As DataRow In dtUsersCopy.Rows
                ' Rows.Find needs a primary key on the departments table. Users with no Department
                ' or no matching department keep DepartmentName as DBNull.
                row = If(IsDBNull(user.Item("Department")), Nothing, dtDepartments.Rows.Find(CInt(user.Item("Department"))))
                ' For example, a user whose Department is 3 gets the Name of the department row
                ' whose key is 3.
                If row IsNot Nothing Then user.Item("DepartmentName") = row.Item("Name").ToString()
            Next

            ' This must be off before DataSource is set; otherwise the grid would add a column for
            ' every table field next to the designer columns.
            Me.dgvUsersList.AutoGenerateColumns = False

            ' A Nothing data member binds the whole table. Its Sort and Filter properties are what
            ' the two grid event handlers below set.
            bindingSource = New BindingSource(dtUsersCopy, Nothing)
            Me.dgvUsersList.DataSource = bindingSource

            ' If an earlier step throws, SiteName stays Nothing, which String.Format turns into
            ' empty text in file names and headers.
            SiteName = getSiteParameter("SiteName")
        Catch ex As Exception
            ' On failure the form still opens, but the grid is left unbound.
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod().Name & ", Exception: ," & ex.Message)
        End Try
    End Sub
    Private SiteName As String

    Private Sub CheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxEmployeeId.CheckedChanged
        dgvcEmployeeID.Visible = Me.CheckBoxEmployeeId.Checked
    End Sub
    Private Sub CheckBoxDepartmentName_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxDepartmentName.CheckedChanged
        dgvcDepartmentName.Visible = Me.CheckBoxDepartmentName.Checked
    End Sub
    Private Sub CheckBoxFoto_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxFoto.CheckedChanged
        dgvcFoto.Visible = Me.CheckBoxFoto.Checked
    End Sub
    Private Sub CheckBoxEmails_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxEmails.CheckedChanged
        dgvcEmails.Visible = Me.CheckBoxEmails.Checked
    End Sub
    Private Sub CheckBoxPhones_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxPhones.CheckedChanged
        dgvcPhones.Visible = Me.CheckBoxPhones.Checked
    End Sub

    Private Sub CheckBoxDetail1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxDetail1.CheckedChanged
        dgvcDetail1.Visible = Me.CheckBoxDetail1.Checked
    End Sub
    Private Sub CheckBoxDetail2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxDetail2.CheckedChanged
        dgvcDetail2.Visible = Me.CheckBoxDetail2.Checked
    End Sub
    Private Sub CheckBoxDetail3_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxDetail3.CheckedChanged
        dgvcDetail3.Visible = Me.CheckBoxDetail3.Checked
    End Sub
    Private Sub CheckBoxDetail4_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxDetail4.CheckedChanged
        dgvcDetail4.Visible = Me.CheckBoxDetail4.Checked
    End Sub
    Private Sub CheckBoxDetail5_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxDetail5.CheckedChanged
        dgvcDetail5.Visible = Me.CheckBoxDetail5.Checked
    End Sub
    Private Sub CheckBoxDetail6_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxDetail6.CheckedChanged
        dgvcDetail6.Visible = Me.CheckBoxDetail6.Checked
    End Sub

    ''' <summary>
    ''' The guard covers sort and filter events raised before Load has created the binding source,
    ''' or after Load failed before that point.
    ''' </summary>
    Private Sub dgvUsersList_SortStringChanged(sender As Object, e As EventArgs) Handles dgvUsersList.SortStringChanged
        If bindingSource IsNot Nothing Then bindingSource.Sort = dgvUsersList.SortString
    End Sub
    Private Sub dgvUsersList_FilterStringChanged(sender As Object, e As EventArgs) Handles dgvUsersList.FilterStringChanged
        ' The grid's filter string is applied as the BindingSource filter expression over the
        ' bound DataTable.
        If bindingSource IsNot Nothing Then bindingSource.Filter = dgvUsersList.FilterString
    End Sub
    ''' <summary>
    ''' The cursor is reset after the Try block, so it returns to normal even when an error message
    ''' was shown.
    ''' </summary>
    Private Sub BtnPDF_Click(sender As Object, e As EventArgs) Handles btnPdf.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim sfd As New SaveFileDialog With {
                .Filter = "PDF Files(*.pdf)|*.pdf",
                .FileName = String.Format("{0}_{1} {2:yyyy.MM.dd HH_mm_ss}", SiteName, My.Resources.Resources.UserList, Now())
            }
            If sfd.ShowDialog() = DialogResult.OK Then
                ' The document is built only after a path is chosen. If building fails,
                ' createPdfDocument has already shown the error and returns Nothing, so both the
                ' save and the open prompt are skipped.
                Dim pdf As DataGridViewToPdf = createPdfDocument()
                If pdf IsNot Nothing Then pdf.Save(sfd.FileName, False)
                If pdf IsNot Nothing AndAlso MessageBox.Show(My.Resources.Resources.OpenPDFQuestion, My.Resources.Resources.PDFCreated, MessageBoxButtons.OKCancel) = DialogResult.OK Then
                    ' Passing a file path to Process.Start opens it with the application
                    ' associated with its extension.
                    Process.Start(sfd.FileName)
                End If
            End If
        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod().Name & ", Exception: ," & ex.Message)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim sfd As New SaveFileDialog With {
                .FilterIndex = 0,
                .Filter = "Excel Files|*.xlsx",
                .FileName = String.Format("{0}_{1} {2:yyyy.MM.dd HH_mm_ss}", SiteName, My.Resources.Resources.UserList, Now())
            }
            If sfd.ShowDialog() = DialogResult.OK Then
                ' The exporter receives the path, the grid and the sheet title in its constructor.
                ' No other call is made on it before the user is asked to open the file.
                Dim gridtoExcel As DataGridViewToExcel = New DataGridViewToExcel(sfd.FileName, Me.dgvUsersList, My.Resources.Resources.UserList)
                If MessageBox.Show(My.Resources.Resources.OpenWorkbookQuestion, My.Resources.Resources.WorkbookCreated, MessageBoxButtons.OKCancel) = DialogResult.OK Then
                    Process.Start(sfd.FileName)
                End If
            End If
        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod().Name & ", Exception: ," & ex.Message)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub btnWord_Click(sender As Object, e As EventArgs) Handles btnWord.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim sfd As New SaveFileDialog With {
        .Filter = "Word Files(*.docx)|*.docx",
        .FileName = String.Format("{0}_{1} {2:yyyy.MM.dd HH_mm_ss}", SiteName, My.Resources.Resources.UserList, Now())
      }

            If sfd.ShowDialog() = DialogResult.OK Then
                ' The path, source grid, header and footer are all set before Create is called,
                ' and the header and footer use the same formats as the PDF export.
                Dim SToWord = New DataGridViewToWord()
                SToWord.FileName = sfd.FileName
                SToWord.Source = Me.dgvUsersList
                SToWord.HeaderText = String.Format("{0}: {1}, {2}", My.Resources.Resources.Site, SiteName, My.Resources.Resources.UserList)
                SToWord.FooterText = String.Format("{0}: {1:HH:mm dd.MM.yyyy}", My.Resources.Resources.Printed, Now())
                SToWord.Create(Nothing, Nothing)

                If MessageBox.Show(My.Resources.Resources.OpenWordQuestion, My.Resources.Resources.WordCreated, MessageBoxButtons.OKCancel) = DialogResult.OK Then
                    Process.Start(sfd.FileName)
                End If
            End If

        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod().Name & ", Exception: ," & ex.Message)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        Try
            ' Printing needs no file dialog. A new document is built on every click, so the footer
            ' time is the moment of printing.
            Dim pdf As DataGridViewToPdf = createPdfDocument()
            If pdf IsNot Nothing Then pdf.Print()
        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod().Name & ", Exception: ," & ex.Message)
        End Try
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub releaseObject(ByVal obj As Object)
        Try
            Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    Private Function createPdfDocument() As DataGridViewToPdf
        Try
            ' Fixed widths are keyed by the grid column Name, not the header text, so renaming a
            ' designer column means updating these keys. Columns not listed here get no fixed
            ' size.
            Dim fcsProposal As New Dictionary(Of String, Double) From {{"dgvcName", 35}, {"dgvcEmployeeID", 20}, {"dgvcDepartmentName", 25}, {"dgvcFoto", 33}}
            Dim SToPdf = New DataGridViewToPdf()
            SToPdf.Source = Me.dgvUsersList
            SToPdf.FixedColumnsSizes = fcsProposal
            SToPdf.MinWIdthToLandscape = 20
            SToPdf.HeaderText = String.Format("{0}: {1}, {2}", My.Resources.Resources.Site, SiteName, My.Resources.Resources.UserList)
            SToPdf.FooterText = String.Format("{0}: {1:HH:mm dd.MM.yyyy}", My.Resources.Resources.Printed, Now())
            SToPdf.Title = My.Resources.Resources.UserList
            ' The document is built here before it is returned, so callers only save or print it.
            SToPdf.CreateDocument(Nothing)

            Return SToPdf
        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod().Name & ", Exception: ," & ex.Message)
        End Try
        ' Reached only after the message above. Callers check for Nothing and skip Save or Print.
        Return Nothing
    End Function

    Private Sub ButtonHelp_Click(sender As Object, e As EventArgs) Handles ButtonHelp.Click
        ' Opens the help topic for this form under the key passed here.
        ShowHelp(Me, "cardholderslist")
    End Sub
End Class
