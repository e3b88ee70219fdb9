' Shows the cards in a grid, each row extended with its owner's name, and exports or prints what
' the grid currently shows. On load it builds a working cards table, either from shared in-memory
' tables or from fresh database queries. It adds a UserName column filled by looking up each
' card's owner in the users table, then binds the result through a BindingSource. The grid's sort
' and filter strings are pushed into that BindingSource. The PDF, Excel, Word and print actions
' are all handed the grid itself, and the PDF and print paths share createPdfDocument. The site
' name read at load goes into file names and headers.
Imports Key_Manager.My.Resources
Imports Key_Manager.modKeyManagerSettings.KeyManagerSettings

Public Class frmCards
    ''' <summary>
    ''' In Access mode this refers to the shared gdtUsers table itself; it is only read, never
    ''' changed.
    ''' </summary>
    Private dtUsers As DataTable
    ''' <summary>
    ''' Working table that gains an extra UserName column, so in Access mode it must be a copy and
    ''' not the shared gdtCards.
    ''' </summary>
    Private dtCardsCopy As DataTable
    Private bindingSource As BindingSource
    Private SiteName As String


    Public Sub New()

        InitializeComponent()
        Me.Text = Resources.Cards
        colUserName.HeaderText = Resources.Owner
        colRedBr.HeaderText = Resources.repCardID
        colDetail1.HeaderText = Resources.Description
        colValidStart.HeaderText = Resources.repValidFrom
        colValidEnd.HeaderText = Resources.repValidTo

        btnPDF.Text = Resources.ExportPDF
        btnExcel.Text = Resources.ExportExcel
        btnWord.Text = Resources.ExportWord
        btnPrint.Text = Resources.Print
        btnExit.Text = Resources.CloseX

    End Sub

    Private Sub frmCreateEventCard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If KeyManagerSettings.DBIsAccess Then
                ' Copy keeps the column added below off the shared table, while the users table
                ' can be shared because the lookup only reads it.
                dtCardsCopy = gdtCards.Copy
                dtUsers = gdtUsers
            Else
                dtCardsCopy = fnSet_DA_Cards("SELECT * FROM Cards")
                ' Only the key and name are needed for the owner lookup.
                dtUsers = fnSet_DA_Users("SELECT RedBr, Name FROM Users")
            End If

            'Заполнение на полетата Име и Презиме, които липсват в таблицата с карти
            Dim col As New DataColumn
            ' Unbound string column; cards whose owner is not found keep DBNull here and show an
            ' empty cell.
            col.ColumnName = "UserName"
            col.DataType = Type.GetType("System.String")
            dtCardsCopy.Columns.Add(col)
            For Each row As DataRow In dtCardsCopy.Rows
                ' Rows.Find matches against dtUsers' primary key, so that table must have one. A
                ' DBNull Owner makes CInt throw, which jumps to the catch before the grid is
                ' bound.
                Dim user As DataRow = dtUsers.Rows.Find(CInt(row("Owner")))
                If Not user Is Nothing Then
                    row("UserName") = user("Name").ToString
                End If
            Next

            'Сетване на контрола за гледане на данни
            dgvUsersList.AutoGenerateColumns = False
            ' Binding through a BindingSource lets the grid's sort and filter events below reorder
            ' and narrow the view without touching the table.
            bindingSource = New BindingSource(dtCardsCopy, Nothing)
            dgvUsersList.DataSource = bindingSource

            ' Read last, so an earlier exception leaves SiteName as Nothing, and String.Format
            ' then leaves that slot empty in file names and headers.
            SiteName = getSiteParameter("SiteName")

        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod.Name & ", Exception: ," & ex.Message)
        End Try
    End Sub

    Private Sub dgvUsersList_SortStringChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvUsersList.SortStringChanged
        ' Guard covers the event firing before Load has created the BindingSource.
        If bindingSource IsNot Nothing Then bindingSource.Sort = dgvUsersList.SortString
    End Sub

    Private Sub dgvUsersList_FilterStringChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvUsersList.FilterStringChanged
        If bindingSource IsNot Nothing Then bindingSource.Filter = dgvUsersList.FilterString
    End Sub

    Private Sub btnPDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPDF.Click
        Cursor = Cursors.WaitCursor
        Try
            Dim sfd As New SaveFileDialog
            sfd.Filter = "PDF Files(*.pdf)|*.pdf"
            ' Time uses underscores because colons are not allowed in file names; the dialog
            ' appends the extension from the filter.
            sfd.FileName = String.Format("{0}_{1} {2:yyyy.MM.dd HH_mm_ss}", SiteName, Resources.Cards, Now)
            If sfd.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim pdf As DataGridViewToPdf = createPdfDocument()
                If pdf IsNot Nothing Then
                    pdf.Save(sfd.FileName, False)
                    If MessageBox.Show(Resources.OpenPDFQuestion, Resources.PDFCreated, MessageBoxButtons.OKCancel) = System.Windows.Forms.DialogResult.OK Then
                        ' Opens the file with whatever application the system associates with its
                        ' extension.
                        Process.Start(sfd.FileName)
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod.Name & ", Exception: ," & ex.Message)
        End Try
        Cursor = Cursors.Default
    End Sub

    Private Sub btnExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcel.Click
        Cursor = Cursors.WaitCursor
        Try
            Dim sfd As New SaveFileDialog
            ' Filter indexes are one-based, but with a single filter entry that entry is used
            ' anyway.
            sfd.FilterIndex = 0
            sfd.Filter = "Excel Files|*.xlsx"
            sfd.FileName = String.Format("{0}_{1} {2:yyyy.MM.dd HH_mm_ss}", SiteName, Resources.Cards, Now)
            If sfd.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The constructor writes the workbook; the instance is not used afterwards.
                Dim Excel As New DataGridViewToExcel(sfd.FileName, dgvUsersList, Resources.Cards)
                If MessageBox.Show(Resources.OpenWorkbookQuestion, Resources.WorkbookCreated, MessageBoxButtons.OKCancel) = System.Windows.Forms.DialogResult.OK Then
                    Process.Start(sfd.FileName)
                End If
            End If
        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod.Name & ", Exception: ," & ex.Message)
        End Try
        Cursor = Cursors.Default
    End Sub

    Private Sub btnWord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWord.Click
        Cursor = Cursors.WaitCursor
        Try
            Dim sfd As New SaveFileDialog
            sfd.Filter = "Word Files(*.docx)|*.docx"
            sfd.FileName = String.Format("{0}_{1} {2:yyyy.MM.dd HH_mm_ss}", SiteName, Resources.Cards, Now)
            If sfd.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim w As New DataGridViewToWord
                w.FileName = sfd.FileName
                w.Source = dgvUsersList
                ' Header carries the site and report name, and the footer carries the print time.
                w.HeaderText = String.Format("{0}: {1}, {2}", Resources.Site, SiteName, Resources.Cards)
                w.FooterText = String.Format("{0}: {1:HH:mm dd.MM.yyyy}", Resources.Printed, Now)
                w.Create(Nothing, Nothing)
                If MessageBox.Show(Resources.OpenWordQuestion, Resources.WordCreated, MessageBoxButtons.OKCancel) = System.Windows.Forms.DialogResult.OK Then
                    Process.Start(sfd.FileName)
                End If
            End If
        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod.Name & ", Exception: ," & ex.Message)
        End Try
        Cursor = Cursors.Default
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Try
            Dim pdf As DataGridViewToPdf = createPdfDocument()
            ' createPdfDocument has already shown its own message when it returns Nothing, so this
            ' check avoids a second error.
            If pdf IsNot Nothing Then pdf.Print()
        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod.Name & ", Exception: ," & ex.Message)
        End Try
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub releaseObject(ByVal obj As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing

        Finally
            GC.Collect()  ' force final cleanup!

        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Function createPdfDocument() As DataGridViewToPdf
        Try
            ' Keys must match the grid columns' Name values, not their header texts, which change
            ' with the resource language.
            Dim columnWidths As New Dictionary(Of String, Double)
            columnWidths.Add("colUserName", 40)
            columnWidths.Add("colRedBr", 25)
            columnWidths.Add("colDetail1", 40)
            columnWidths.Add("colValidStart", 25)
            columnWidths.Add("colValidEnd", 25)
            Dim dgvPDF As New DataGridViewToPdf
            dgvPDF.Source = dgvUsersList
            dgvPDF.FixedColumnsSizes = columnWidths
            dgvPDF.MinWIdthToLandscape = 25
            ' Unlike the Word export, the PDF puts the site, report name and print time together
            ' in one header line.
            dgvPDF.HeaderText = String.Format("{0}: {1}, {2}, {3}: {4:HH:mm dd.MM.yyyy}", Resources.Site, SiteName, Resources.Cards, Resources.Printed, Now)
            dgvPDF.Title = Resources.Cards
            ' The document is built here, so callers only choose to save or print it.
            dgvPDF.CreateDocument(Nothing)
            Return dgvPDF
        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod.Name & ", Exception: ," & ex.Message)
        End Try
        ' Reached only through the catch, after the error has been shown.
        Return Nothing
    End Function

    Private Sub ButtonHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonHelp.Click
        ' The string is the help topic key for this report.
        modFunkcii.ShowHelp(Me, "cardsreport")
    End Sub

End Class
