' Loads program log entries for a chosen date range, turns their event and operator codes into
' text, and shows them in a grid that can be filtered, sorted, exported or printed. The
' constructor sets localized captions and a default range of the past week. Load caches the
' operator table and the site name, which btnReport_Click and the export handlers then use.
' btnReport_Click must run first because it creates the binding source and enables flpButtons. PDF
' export and printing share createPdfDocument, while the Excel and Word writers take the grid
' directly.
Option Strict On
Imports System.Data.OleDb
Public Class frmProgramLog
    ''' <summary>
    ''' Operator lookup table searched with Rows.Find in btnReport_Click, so it needs a primary key
    ''' on the operator code.
    ''' </summary>
    Dim dtOperators As DataTable
    Dim dtProgramLog As DataTable
    ''' <summary>
    ''' Used in export file names and headers; it is only set once Load has run.
    ''' </summary>
    Dim SiteName As String

    Sub New()
        ' Этот вызов является обязательным для конструктора.
        InitializeComponent() ' Добавьте все инициализации после вызова InitializeComponent().
        Me.Text = My.Resources.ProgramLog

        lblDate.Text = My.Resources.EventPeriod
        btnReport.Text = My.Resources.LoadX
        btnPDF.Text = My.Resources.ExportPDF
        btnExcel.Text = My.Resources.ExportExcel
        btnWord.Text = My.Resources.ExportWord
        btnPrint.Text = My.Resources.Print
        btnExit.Text = My.Resources.CloseX

        colEventTime.HeaderText = My.Resources.repTime

        colOperatorName.HeaderText = My.Resources.OperatorX
        colEvennt.HeaderText = My.Resources.Description
        colDetail1.HeaderText = My.Resources.Detail
        colCardID.HeaderText = My.Resources.repCardID

        ' With btnReport_Click's day-after upper bound, this default covers the seven days before
        ' today plus all of today.
        dtpFrom.Value = Now.AddDays(-7)
        dtpTo.Value = Now

    End Sub


    Private Sub frmCreateEventCard_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' With Access the global gdtOperators is reused; otherwise the Operators table is read
            ' again for this form.
            If modKeyManagerSettings.KeyManagerSettings.DBIsAccess Then
                dtOperators = gdtOperators
            Else
                dtOperators = fnSet_DA_Operators("SELECT * FROM Operators")
            End If
            SiteName = getSiteParameter("SiteName")
        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod.Name & ", Exception: ," & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Stays Nothing until the first report, so the grid's filter and sort events before that
    ''' change nothing.
    ''' </summary>
    Dim bindingSource As BindingSource

    ''' <summary>
    ''' The grid's filter string is passed to the BindingSource, which filters the view over
    ''' dtProgramLog without querying again.
    ''' </summary>
    Private Sub dgvEvents_FilterStringChanged(sender As Object, e As EventArgs) Handles dgvEvents.FilterStringChanged
        If bindingSource IsNot Nothing Then bindingSource.Filter = dgvEvents.FilterString
    End Sub

    Private Sub dgvEvents_SortStringChanged(sender As Object, e As EventArgs) Handles dgvEvents.SortStringChanged
        If bindingSource IsNot Nothing Then bindingSource.Sort = dgvEvents.SortString
    End Sub

    Private Sub btnReport_Click(sender As Object, e As EventArgs) Handles btnReport.Click


        If modKeyManagerSettings.KeyManagerSettings.DBIsAccess Then
            ' The upper bound is the day after dtpTo, so the whole last day is included. Only the
            ' date part is sent, so the time of day on both pickers is dropped. A range of the 1st
            ' to the 7th queries the 1st up to, but not including, midnight on the 8th.
            ' Access date literals are read as month/day/year, hence the
            ' invariant "M/d/yyyy".
            dtProgramLog = fnSet_DA_ProgramLogReport(String.Format("SELECT * FROM ProgramLog WHERE EventTime >= #{0}# AND EventTime < #{1}#",
                                                                   dtpFrom.Value.ToString("M/d/yyyy", System.Globalization.CultureInfo.InvariantCulture),
                                                                   dtpTo.Value.AddDays(1).ToString("M/d/yyyy", System.Globalization.CultureInfo.InvariantCulture)))
        Else
            ' The unseparated yyyyMMdd form is read the same way by SQL Server whatever its
            ' language or date-format setting; the bounds follow the same whole-day rule as the
            ' Access branch.
            dtProgramLog = fnSet_DA_ProgramLogReport(String.Format("SELECT * FROM ProgramLog WHERE EventTime >= CONVERT(DATETIME,'{0}') AND EventTime < CONVERT(DATETIME,'{1}')",
                                                                   dtpFrom.Value.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture),
                                                                   dtpTo.Value.AddDays(1).ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture)))
        End If

        ' These columns hold the text looked up below, replacing the numeric Event and Operator
        ' codes.
        dtProgramLog.Columns.Add(New DataColumn() With {.ColumnName = "EventDesc", .DataType = System.Type.GetType("System.String")})
        dtProgramLog.Columns.Add(New DataColumn() With {.ColumnName = "OperatorName", .DataType = System.Type.GetType("System.String")})

        Dim drow As DataRow
        For Each rw As DataRow In dtProgramLog.Rows
            ' For example, a row with Event = 3 takes the Event text of gdtProgramLog's row keyed
            ' 3, and an unmatched code leaves an empty string; operator codes resolve to Name the
            ' same way.
            drow = gdtProgramLog.Rows.Find(CInt(rw.Item("Event")))
            rw.Item("EventDesc") = If(drow Is Nothing, "", drow.Item("Event"))
            drow = dtOperators.Rows.Find(CInt(rw.Item("Operator")))
            rw.Item("OperatorName") = If(drow Is Nothing, "", drow.Item("Name"))
        Next
        ' Dropping the code columns after the loop leaves only the readable text, which is what
        ' the grid and the exports show.
        dtProgramLog.Columns.Remove("Event")
        dtProgramLog.Columns.Remove("Operator")

        ' Keeps the designer's columns and stops the DataTable's own columns from being added to
        ' the grid.
        dgvEvents.AutoGenerateColumns = False
        ' A new BindingSource is built for every report and replaces the previous one as the
        ' grid's source.
        bindingSource = New BindingSource(dtProgramLog, Nothing)
        dgvEvents.DataSource = bindingSource
        flpButtons.Enabled = True

    End Sub

    Private Sub btnPDF_Click(sender As Object, e As EventArgs) Handles btnPDF.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            ' Colons in the time are written as underscores because they are not allowed in file
            ' names.
            Dim save As New SaveFileDialog With {.Filter = "PDF Files(*.pdf)|*.pdf",
                                                 .FileName = $"{SiteName}_{My.Resources.ProgramLog} {Now:yyyy.MM.dd HH_mm_ss}"}
            If save.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Dim pdf As DataGridViewToPdf = createPdfDocument()
                ' createPdfDocument returns Nothing after showing its own message, so in that case
                ' nothing is saved and no open prompt appears.
                If pdf IsNot Nothing Then pdf.Save(save.FileName, False)
                If pdf IsNot Nothing AndAlso MessageBox.Show(My.Resources.OpenPDFQuestion, My.Resources.PDFCreated, MessageBoxButtons.OKCancel) = System.Windows.Forms.DialogResult.OK Then
                    Process.Start(save.FileName)
                End If
            End If
        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod.Name & ", Exception: ," & ex.Message)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        Me.Cursor = Cursors.WaitCursor

        Try
            Dim save As New SaveFileDialog With {.FilterIndex = 0, .Filter = "Excel Files|*.xlsx",
                                                 .FileName = $"{SiteName}_{My.Resources.ProgramLog} {Now:yyyy.MM.dd HH_mm_ss}"}

            Dim ssExcel As DataGridViewToExcel
            If save.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ' The constructor writes the workbook from the grid's current rows straight to the
                ' chosen path.
                ssExcel = New DataGridViewToExcel(save.FileName, dgvEvents, My.Resources.UserList)
                If MessageBox.Show(My.Resources.OpenWorkbookQuestion, My.Resources.WorkbookCreated, MessageBoxButtons.OKCancel) = System.Windows.Forms.DialogResult.OK Then
                    Process.Start(save.FileName)
                End If
            End If
        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod.Name & ", Exception: ," & ex.Message)
        End Try
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub btnWord_Click(sender As Object, e As EventArgs) Handles btnWord.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim save As New SaveFileDialog With {.Filter = "Word Files(*.docx)|*.docx",
                                                 .FileName = $"{SiteName}_{My.Resources.ProgramLog} {Now:yyyy.MM.dd HH_mm_ss}"}
            If save.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Dim ssWord As New DataGridViewToWord
                ssWord.FileName = save.FileName
                ssWord.Source = dgvEvents
                ' The period comes from the pickers at export time, not from the range used by the
                ' last load.
                ssWord.HeaderText = $"{My.Resources.Site}: {SiteName}, {My.Resources.ProgramLog} {dtpFrom.Value:dd.MM.yyy} - {dtpTo.Value:dd.MM.yyy}"
                ssWord.FooterText = $"{My.Resources.Printed}: {Now:HH:mm dd.MM.yyyy}"
                ' Writes the document to FileName; the open prompt appears only after this returns
                ' without throwing.
                ssWord.Create(Nothing, Nothing)

                If MessageBox.Show(My.Resources.OpenWordQuestion, My.Resources.WordCreated, MessageBoxButtons.OKCancel) = System.Windows.Forms.DialogResult.OK Then
                    Process.Start(save.FileName)
                End If
            End If
        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod.Name & ", Exception: ," & ex.Message)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        Try
            ' A fresh document is built from the grid's current filtered and sorted view on each
            ' print.
            Dim pdf As DataGridViewToPdf = createPdfDocument()
            If pdf IsNot Nothing Then pdf.Print()
        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod.Name & ", Exception: ," & ex.Message)
        End Try
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Releases a COM object's runtime wrapper; any exception from the release is swallowed, and
    ''' the forced collection in Finally runs either way.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
        ' Resets the cursor in case a wait cursor is still showing.
        Me.Cursor = Cursors.Default
    End Sub

    Private Function createPdfDocument() As DataGridViewToPdf
        Try
            ' Fixed widths are keyed by the grid columns' Name values, so renaming a column in the
            ' designer needs the same change here.
            Dim fs As New Dictionary(Of String, Double)
            fs.Add("colEventTime", 25)
            fs.Add("colOperatorName", 30)
            fs.Add("colEvennt", 35)
            fs.Add("colDetail1", 35)
            fs.Add("colCardID", 25)

            Dim pdfWriter As New DataGridViewToPdf
            pdfWriter.Source = dgvEvents
            pdfWriter.FixedColumnsSizes = fs
            pdfWriter.MinWIdthToLandscape = 25
            pdfWriter.HeaderText = $"{My.Resources.Site}: {SiteName}, {My.Resources.ProgramLog} {dtpFrom.Value:dd.MM.yyy} - {dtpTo.Value:dd.MM.yyy}"
            pdfWriter.FooterText = $"{My.Resources.Printed}: {Now:HH:mm dd.MM.yyyy}"
            pdfWriter.Title = My.Resources.ProgramLog
            ' The document is built here, so the caller only has to Save or Print it.
            pdfWriter.CreateDocument(Nothing)

            Return pdfWriter
        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod.Name & ", Exception: ," & ex.Message)
        End Try
        ' Reached only after an exception, so callers must check for Nothing.
        Return Nothing
    End Function


    Private Sub ButtonHelp_Click(sender As Object, e As EventArgs) Handles ButtonHelp.Click
        ' Opens the help topic "programlog" with this form as the owner.
        ShowHelp(Me, "programlog")
    End Sub

End Class
