' A form that loads access-control events for a chosen date range and turns their event, user,
' door and card codes into readable names. It shows the result in a grid that can be filtered and
' sorted, and exports it to PDF, Excel or Word or prints it. The Load handler fetches the lookup
' tables and site name once. Each report click then re-queries the events, fills the name columns
' and binds the table to the grid through a new BindingSource. The grid's filter and sort events
' push their strings into that source. Both PDF export and printing build their document through
' createPdfDocument.
Imports System.Globalization

Public Class frmEventsReport
    ''' <summary>
    ''' The user, door and card tables are filled on Load and searched with Rows.Find during a
    ''' report, so each needs a primary key matching the codes stored in the events.
    ''' </summary>
    Private dtUsers As DataTable
    Private dtDoors As DataTable
    Private dtEvents As DataTable
    Private dtCards As DataTable
    Private SiteName As String
    ''' <summary>
    ''' Stays Nothing until the first report is loaded, which is why the filter and sort handlers
    ''' check it first.
    ''' </summary>
    Private bindingSource As BindingSource
    Public Sub New()
        InitializeComponent()
        Text = My.Resources.EventsReport
        lblDate.Text = My.Resources.EventPeriod
        btnReport.Text = My.Resources.LoadX
        btnPDF.Text = My.Resources.ExportPDF
        btnExcel.Text = My.Resources.ExportExcel
        btnWord.Text = My.Resources.ExportWord
        btnPrint.Text = My.Resources.Print
        btnExit.Text = My.Resources.CloseX

        colEventTime.HeaderText = My.Resources.repTime
        colDoor.HeaderText = My.Resources.repDoor
        colEvent.HeaderText = My.Resources.Description
        colUser.HeaderText = My.Resources.CardHolder
        colDetail1.HeaderText = My.Resources.Detail
        colCardID.HeaderText = My.Resources.repCardID
        colCardDescription.HeaderText = My.Resources.CardDetail

        ' The default period is the last seven days up to the moment the form opens.
        dtpFrom.Value = Now.AddDays(-7)
        dtpTo.Value = Now
    End Sub

    Private Sub frmCreateEventCard_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' With Access the tables already held in the shared globals are reused. Otherwise fresh
        ' copies are queried, and for cards only the key and the description column the report
        ' shows are read.
        If KeyManagerSettings.DBIsAccess Then
            dtDoors = gdtDoors
            dtUsers = gdtUsers
            dtCards = gdtCards
        Else
            dtDoors = fnSet_DA_Doors("SELECT * FROM Doors")
            dtUsers = fnSet_DA_Users("SELECT * FROM Users")
            dtCards = fnSet_DA_Cards("SELECT RedBr, Detail1 FROM Cards")
        End If
        SiteName = getSiteParameter("SiteName")
    End Sub

    Private Sub dgvEvents_FilterStringChanged(sender As Object, e As EventArgs) Handles dgvEvents.FilterStringChanged
        ' The grid's filter expression is applied to the BindingSource, so it filters the bound
        ' event table's view rather than the rows themselves.
        If bindingSource IsNot Nothing Then bindingSource.Filter = dgvEvents.FilterString
    End Sub

    Private Sub dgvEvents_SortStringChanged(sender As Object, e As EventArgs) Handles dgvEvents.SortStringChanged
        If bindingSource IsNot Nothing Then bindingSource.Sort = dgvEvents.SortString
    End Sub

    Private Sub dgvEvents_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles dgvEvents.DataError
        ' Cancelling suppresses the grid's default error dialog for cells whose value can't be
        ' displayed or committed.
        e.Cancel = True
    End Sub
    Private Sub btnReport_Click(sender As Object, e As EventArgs) Handles btnReport.Click
        Dim row As DataRow
        If KeyManagerSettings.DBIsAccess Then
            ' The end date is moved one day forward so events during the whole last chosen day
            ' are included; a To of the 7th queries up to, but not including, midnight starting
            ' the 8th. Access takes date literals between # signs in M/d/yyyy order, so the
            ' invariant culture keeps the local date format out of the SQL.
            dtEvents = fnSet_DA_Events(String.Format("SELECT * FROM Events WHERE EventTime >= #{0}# AND EventTime < #{1}#", dtpFrom.Value.ToString("M/d/yyyy", CultureInfo.InvariantCulture), dtpTo.Value.AddDays(1).ToString("M/d/yyyy", CultureInfo.InvariantCulture)))
        Else
            ' SQL Server reads the unseparated yyyyMMdd form the same way whatever its language
            ' setting, and the end date gets the same one-day shift as on Access.
            dtEvents = fnSet_DA_Events(String.Format("SELECT * FROM Events WHERE EventTime >= CONVERT(DATETIME,'{0}') AND EventTime < CONVERT(DATETIME,'{1}')", dtpFrom.Value.ToString("yyyyMMdd", CultureInfo.InvariantCulture), dtpTo.Value.AddDays(1).ToString("yyyyMMdd", CultureInfo.InvariantCulture)))
        End If
        ' dtEvents is re-created by every query, so these four text columns can be added on each
        ' click without clashing with earlier loads.
        dtEvents.Columns.Add(New DataColumn() With {.ColumnName = "EventDesc", .DataType = Type.GetType("System.String")})
        dtEvents.Columns.Add(New DataColumn() With {.ColumnName = "UserName", .DataType = Type.GetType("System.String")})
        dtEvents.Columns.Add(New DataColumn() With {.ColumnName = "DoorName", .DataType = Type.GetType("System.String")})
        dtEvents.Columns.Add(New DataColumn() With {.ColumnName = "CardDescription", .DataType = Type.GetType("System.String")})

        ' Each code is looked up by primary key, and a missing match yields an empty string. For
        ' example, an event on door 3 with no door 3 row gets DoorName "", not an error.
        For Each rowEvents As DataRow In dtEvents.Rows
            row = gdtEventsTable.Rows.Find(CInt(rowEvents("Event")))
            rowEvents("EventDesc") = If(row Is Nothing, "", row("Event"))
            row = dtUsers.Rows.Find(CInt(rowEvents("UserX")))
            rowEvents("UserName") = If(row Is Nothing, "", row("Name"))
            row = dtDoors.Rows.Find(CInt(rowEvents("Door")))
            rowEvents("DoorName") = If(row Is Nothing, "", row("Name"))
            ' A blank CardID skips the card lookup, so CardDescription stays DBNull for that row.
            If rowEvents("CardID").ToString.Length > 0 Then
                row = dtCards.Rows.Find(rowEvents("CardID").ToString)
                rowEvents("CardDescription") = If(row Is Nothing, "", row("Detail1"))
            End If
        Next
        ' The raw code columns are dropped only after the loop, because the loop reads them to
        ' resolve names.
        dtEvents.Columns.Remove("Event")
        dtEvents.Columns.Remove("UserX")
        dtEvents.Columns.Remove("Door")

        ' Without auto-generation, the grid shows only its designer columns, each bound by its
        ' DataPropertyName to the table.
        dgvEvents.AutoGenerateColumns = False
        bindingSource = New BindingSource(dtEvents, Nothing)
        dgvEvents.DataSource = bindingSource
        ' Once a report is loaded, the export and print buttons are enabled.
        flpButtons.Enabled = True
    End Sub

    Private Sub btnPDF_Click(sender As Object, e As EventArgs) Handles btnPDF.Click
        ' The cursor is reset after the Try block, so a caught exception still restores it.
        Cursor = Cursors.WaitCursor
        Try
            Dim oSaveFileDialog As New SaveFileDialog With {
                .Filter = "PDF Files(*.pdf)|*.pdf",
                .FileName = String.Format("{0}_{1} {2:yyyy.MM.dd HH_mm_ss}", SiteName, My.Resources.EventsReport, Now)}
            If oSaveFileDialog.ShowDialog = DialogResult.OK Then
                Dim pdf As DataGridViewToPdf = createPdfDocument()
                ' createPdfDocument returns Nothing after showing its own error, and then both the
                ' save and the open prompt are skipped.
                If pdf IsNot Nothing Then pdf.Save(oSaveFileDialog.FileName, False)
                If pdf IsNot Nothing AndAlso MessageBox.Show(My.Resources.OpenPDFQuestion, My.Resources.PDFCreated, MessageBoxButtons.OKCancel) = DialogResult.OK Then
                    Process.Start(oSaveFileDialog.FileName)
                End If
            End If
        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod().Name & ", Exception: ," & ex.Message)
        End Try
        Cursor = Cursors.Default
    End Sub

    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        Cursor = Cursors.WaitCursor
        Try
            Dim oSaveFileDialog As New SaveFileDialog With {
                    .FilterIndex = 0,
                    .Filter = "Excel Files|*.xlsx",
                .FileName = String.Format("{0}_{1} {2:yyyy.MM.dd HH_mm_ss}", SiteName, My.Resources.EventsReport, Now)}
            If oSaveFileDialog.ShowDialog = DialogResult.OK Then
                ' No further call is made on this object, and the file is offered for opening
                ' right after it is constructed.
                Dim report = New DataGridViewToExcel(oSaveFileDialog.FileName, dgvEvents, My.Resources.EventsReport)
                If MessageBox.Show(My.Resources.OpenWorkbookQuestion, My.Resources.WorkbookCreated, MessageBoxButtons.OKCancel) = DialogResult.OK Then
                    Process.Start(oSaveFileDialog.FileName)
                End If
            End If
        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod().Name & ", Exception: ," & ex.Message)
        End Try
        Cursor = Cursors.Default
    End Sub

    Private Sub btnWord_Click(sender As Object, e As EventArgs) Handles btnWord.Click
        Cursor = Cursors.WaitCursor
        Try
            Dim oSaveFileDialog As New SaveFileDialog With {
                    .Filter = "Word Files(*.docx)|*.docx",
                    .FileName = String.Format("{0}_{1} {2:yyyy.MM.dd HH_mm_ss}", SiteName, My.Resources.EventsReport, Now)}
            If oSaveFileDialog.ShowDialog = DialogResult.OK Then
                ' The Word header names the site and report, and the footer records when it was
                ' produced.
                Dim report = New DataGridViewToWord With {
                    .FileName = oSaveFileDialog.FileName,
                    .Source = dgvEvents,
                    .HeaderText = String.Format("{0}: {1}, {2}", My.Resources.Site, SiteName, My.Resources.EventsReport),
                    .FooterText = String.Format("{0}: {1:HH:mm dd.MM.yyyy}", My.Resources.Printed, Now)
                }
                report.Create(Nothing, Nothing)
                If MessageBox.Show(My.Resources.OpenWordQuestion, My.Resources.WordCreated, MessageBoxButtons.OKCancel) = DialogResult.OK Then
                    Process.Start(oSaveFileDialog.FileName)
                End If
            End If
        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod().Name & ", Exception: ," & ex.Message)
        End Try
        Cursor = Cursors.Default
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        Try
            ' Printing builds the same document as PDF export but shows no wait cursor.
            Dim pdf As DataGridViewToPdf = createPdfDocument()
            If pdf IsNot Nothing Then pdf.Print()
        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod().Name & ", Exception: ," & ex.Message)
        End Try
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Close()
    End Sub

    Private Sub releaseObject(obj As Object)
        Try
            Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
        Cursor = Cursors.Default
    End Sub

    Private Function createPdfDocument() As DataGridViewToPdf
        Try
            ' Widths are keyed by the grid column's Name. colCardDescription has no entry, so its
            ' width is left to DataGridViewToPdf.
            Dim colFixedColumnsSizes As Dictionary(Of String, Double) = New Dictionary(Of String, Double) From {
                {"colEventTime", 20},
                {"colDoor", 30},
                {"colEvent", 30},
                {"colUser", 30},
                {"colDetail1", 30},
                {"colCardID", 25}
            }
            Dim report As New DataGridViewToPdf With {
                .Source = dgvEvents,
                .FixedColumnsSizes = colFixedColumnsSizes,
                .MinWIdthToLandscape = 0,
                .HeaderText = String.Format("{0}: {1}, {2} {3:dd.MM.yyy} - {4:dd.MM.yyy}", My.Resources.Site, SiteName, My.Resources.EventsReport, dtpFrom.Value, dtpTo.Value),
                .FooterText = String.Format("{0}: {1:HH:mm dd.MM.yyyy}", My.Resources.Printed, Now),
                .Title = My.Resources.EventsReport
            }
            ' The report is returned only if building it succeeded. On an exception the message is
            ' shown and Nothing is returned, which both callers check.
            report.CreateDocument(Nothing)
            Return report
        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod().Name & ", Exception: ," & ex.Message)
        End Try
        Return Nothing
    End Function

    Private Sub ButtonHelp_Click(sender As Object, e As EventArgs) Handles ButtonHelp.Click
        ' Opens the help topic for this form, keyed "eventsreport".
        ShowHelp(Me, "eventsreport")
    End Sub
End Class
