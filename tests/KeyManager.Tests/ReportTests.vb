' Reports: the program log of a new site by date range, narrowed and ordered from the grid's
' header menu, and exported to PDF, Excel and Word through the form's buttons.
Public Class ReportTests

    ''' <summary>
    ''' Every 30 ms it looks for a dialog opened by the code under test and fills it in.
    ''' </summary>
    Private WithEvents DialogFiller As New Timer With {.Interval = 30}
    ''' <summary>
    ''' NewSiteName and SaveAs are each used once: they are cleared after use so that the same
    ''' dialog is not filled a second time while the timer keeps running.
    ''' </summary>
    Private NewSiteName As String
    Private SaveAs As String

    ''' <summary>Fills the new-site dialog (name, Save) and the save dialog (file name, Save) when they open.</summary>
    Private Sub DialogFiller_Tick(sender As Object, e As EventArgs) Handles DialogFiller.Tick
        For Each f As Form In Application.OpenForms
            ' Hidden forms, such as ones that are closing, are skipped.
            If Not f.Visible Then Continue For
            Dim siteDialog As frmSiteOptions = TryCast(f, frmSiteOptions)
            If siteDialog IsNot Nothing AndAlso NewSiteName IsNot Nothing Then
                siteDialog.txtSiteName.Text = NewSiteName
                NewSiteName = Nothing
                siteDialog.btnSave.PerformClick()
                Exit For
            End If
            ' Mono's dialog form class is not public, so it is matched by its type name, and each
            ' of its parts below is reached through private members.
            If f.GetType().Name = "DialogForm" AndAlso SaveAs IsNot Nothing Then
                ' Mono's file dialog: type the name and press its Save button.
                Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
                ' The form's private owner field holds the FileDialog that opened it.
                Dim dialog As FileDialog = CType(f.GetType().GetField("owner", flags).GetValue(f), FileDialog)
                ' The full path goes into the dialog's file-name box, just as if it had been typed
                ' there.
                CType(GetType(FileDialog).GetField("fileNameComboBox", flags).GetValue(dialog), ComboBox).Text = SaveAs
                SaveAs = Nothing
                ' This calls the handler that the Save button runs, passing a null sender.
                GetType(FileDialog).GetMethod("OnClickOpenSaveButton", flags).Invoke(dialog, {Nothing, EventArgs.Empty})
                Exit For
            End If
        Next
    End Sub

    Private Sub OpenNewSite(site As String)
        KeyManagerSettings.DBIsAccess = True
        Dim file As String = Path.Combine(Key_Manager.My.Application.Info.DirectoryPath, "Database", site & ".accdb")
        ' The folder is created first because File.Delete throws when the directory is missing,
        ' though not when only the file is missing.
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        System.IO.File.Delete(file)
        NewSiteName = site
        ' The timer must be running before CreateNewAccessSite opens the site dialog, or nothing
        ' would fill it in.
        DialogFiller.Start()
        CreateNewAccessSite()
        ' The site name is set before LoadSiteTables so that the tables load from the database
        ' just created.
        LoggedSite.SiteName = site
        LoadSiteTables()
    End Sub

    Private Shared Function Details(grid As DataGridView) As String()
        ' Reads the Detail1 text of each row in the grid's current display order, so the result
        ' reflects any sorting and filtering.
        Return (From r As DataGridViewRow In grid.Rows Select CStr(r.Cells("colDetail1").Value)).ToArray()
    End Function

    <Fact>
    Public Sub ProgramLogShowsTheChosenDaysFilteredAndSorted()
        StartMsgBoxCatcher()
        OpenNewSite("ReportRange")
        subWriteProgramLog(1001, "first", "")
        subWriteProgramLog(1002, "second", "")
        Using frm As New frmProgramLog
            frm.Show()
            ' Sorting before the first report has nothing to sort.
            frm.dgvEvents.BuildMenu(frm.colDetail1).Items(0).PerformClick()
            ' A range from yesterday to now includes the two entries just written.
            frm.dtpFrom.Value = Now.AddDays(-1)
            frm.dtpTo.Value = Now
            frm.btnReport.PerformClick()
            ' The report's own row order is not checked here, so the values are sorted before they
            ' are compared.
            Assert.Equal({"first", "second"}, Details(frm.dgvEvents).OrderBy(Function(x) x))

            frm.dgvEvents.BuildMenu(frm.colDetail1).Items(1).PerformClick() ' Sort descending
            Assert.Equal({"second", "first"}, Details(frm.dgvEvents))
            ' Unchecking "second" in the column's value list leaves "first".
            frm.dgvEvents.BuildMenu(frm.colDetail1).Items.OfType(Of ToolStripMenuItem).First(Function(i) i.Text = "second").PerformClick()
            Assert.Equal({"first"}, Details(frm.dgvEvents))

            ' A range without entries gives an empty report.
            frm.dtpFrom.Value = Now.AddYears(-2)
            frm.dtpTo.Value = Now.AddYears(-2)
            frm.btnReport.PerformClick()
            Assert.Equal(0, frm.dgvEvents.Rows.Count)
        End Using
        gACC_Connection.Close()
        Assert.Empty(MsgBoxTexts)
    End Sub

    <Fact>
    Public Sub ProgramLogExportsToPdfExcelAndWord()
        ' Every message box is answered Cancel, so the open-file question after each export leaves
        ' the file unopened.
        StartMsgBoxCatcher(DialogResult.Cancel)
        OpenNewSite("ReportExport")
        subWriteProgramLog(1001, "exported entry", "")
        Dim folder As String = Path.Combine(Path.GetTempPath(), "ReportTests")
        Directory.CreateDirectory(folder)
        Using frm As New frmProgramLog
            frm.Show()
            frm.btnReport.PerformClick()
            ' Each export button is paired with the file name to type into its save dialog.
            For Each export As KeyValuePair(Of Button, String) In {New KeyValuePair(Of Button, String)(frm.btnPDF, "log.pdf"),
                                                                  New KeyValuePair(Of Button, String)(frm.btnExcel, "log.xlsx"),
                                                                  New KeyValuePair(Of Button, String)(frm.btnWord, "log.docx")}
                ' The old file is deleted so that the checks below see only files written by this
                ' run.
                System.IO.File.Delete(Path.Combine(folder, export.Value))
                SaveAs = Path.Combine(folder, export.Value)
                ' The timer starts before the click because the click opens the save dialog.
                DialogFiller.Start()
                export.Key.PerformClick()
            Next
        End Using
        gACC_Connection.Close()
        ' Each export ends with the question whether to open the file (answered Cancel).
        Assert.Equal({Key_Manager.My.Resources.OpenPDFQuestion, Key_Manager.My.Resources.OpenWorkbookQuestion, Key_Manager.My.Resources.OpenWordQuestion}, MsgBoxTexts)
        ' A PDF file begins with the "%PDF" header.
        Assert.StartsWith("%PDF", System.IO.File.ReadAllText(Path.Combine(folder, "log.pdf")))
        ' False opens the package read-only.
        Using xlsx = DocumentFormat.OpenXml.Packaging.SpreadsheetDocument.Open(Path.Combine(folder, "log.xlsx"), False)
            Assert.Contains("exported entry", xlsx.WorkbookPart.WorksheetParts.First().Worksheet.InnerText)
        End Using
        Using docx = DocumentFormat.OpenXml.Packaging.WordprocessingDocument.Open(Path.Combine(folder, "log.docx"), False)
            Assert.Contains("exported entry", docx.MainDocumentPart.Document.Body.InnerText)
            Assert.NotNull(docx.MainDocumentPart.Document.Body.Descendants(Of DocumentFormat.OpenXml.Wordprocessing.TableProperties)().First().TableWidth)
            Assert.Contains("ReportExport", docx.MainDocumentPart.HeaderParts.First().Header.InnerText)
        End Using
    End Sub

    <Fact>
    Public Sub UsersListShowsAUserWithoutDepartment()
        StartMsgBoxCatcher()
        OpenNewSite("ReportNoDepartment")
        ' Six entries, the same count that OpenSite leaves in MainTests.
        LoggedSite.UserDetails = {"1", "2", "3", "4", "5", "6"}
        Dim user As DataRow = gdtUsers.NewRow
        user("RedBr") = 0
        user("Name") = "No Department"
        gdtUsers.Rows.Add(user)
        ' The new user is written to the site database before the report form loads its list.
        fnDatabaseUpdateWithAutoincrement(gdtUsers, gACC_DA_Users, gSQL_DA_Users)
        Using frm As New frmUsersListReport
            frm.Show()
            ' The user has no department set, yet the list must still include it.
            Assert.Contains("No Department", From r As DataGridViewRow In frm.dgvUsersList.Rows Select CStr(r.Cells("dgvcName").Value))
        End Using
        gACC_Connection.Close()
        Assert.Empty(MsgBoxTexts)
    End Sub

End Class
