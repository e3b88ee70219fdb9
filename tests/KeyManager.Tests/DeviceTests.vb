' Device tools, webcam, holidays and user import: the forms against the simulated lock and camera
' (stubs/DeviceTools, stubs/Camera) and, for the site forms, a site made with Add site and opened
' from the main window.
Imports DocumentFormat.OpenXml.Packaging
Imports S = DocumentFormat.OpenXml.Spreadsheet

Public Class DeviceTests

    Private WithEvents DialogFiller As New Timer With {.Interval = 30}
    Private SiteName As String
    Private ExcelFile As String

    ''' <summary>
    ''' Fills the dialogs as they open: the new site, the login, the file dialog (Mono's file name
    ''' box and Open button) and the sheet choice.
    ''' </summary>
    Private Sub DialogFiller_Tick(sender As Object, e As EventArgs) Handles DialogFiller.Tick
        For Each f As Form In Application.OpenForms
            If Not f.Visible Then Continue For
            If TypeOf f Is frmSiteOptions Then
                With CType(f, frmSiteOptions)
                    .txtSiteName.Text = SiteName
                    .btnSave.PerformClick()
                End With
                Exit For
            ElseIf TypeOf f Is frmLogin Then
                With CType(f, frmLogin)
                    .comboSite.Text = SiteName
                    .txtUsername.Text = "admin"
                    .txtPassword.Text = "admin"
                    .btnLogin.PerformClick()
                End With
                Exit For
            ElseIf f.GetType().Name = "DialogForm" Then
                Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
                Dim dialog = f.GetType().GetField("owner", flags).GetValue(f)
                CType(GetType(FileDialog).GetField("fileNameComboBox", flags).GetValue(dialog), ComboBox).Text = ExcelFile
                CType(GetType(FileDialog).GetField("openSaveButton", flags).GetValue(dialog), Button).PerformClick()
                Exit For
            ElseIf TypeOf f Is frmSheetSelect Then
                With CType(f, frmSheetSelect)
                    .ComboSheets.SelectedItem = "Staff"
                    .btnSave.PerformClick()
                End With
                Exit For
            End If
        Next
    End Sub

    ''' <summary>A new Access site, logged into through the main window (not shown, so the
    ''' forms are opened here as its menu opens them).</summary>
    Private Sub OpenNewSite(site As String)
        KeyManagerSettings.DBIsAccess = True
        Dim main As MDI_Main = Key_Manager.My.Forms.MDI_Main
        If main.BtnCloseSite.Enabled Then main.BtnCloseSite.PerformClick()
        Directory.CreateDirectory(Path.Combine(Key_Manager.My.Application.Info.DirectoryPath, "Database"))
        File.Delete(Path.Combine(Key_Manager.My.Application.Info.DirectoryPath, "Database", site & ".accdb"))
        SiteName = site
        DialogFiller.Start()
        main.btnNewSite.PerformClick()
        main.BtnOpenSite.PerformClick()
    End Sub

    ''' <summary>A control the form's designer keeps private.</summary>
    Private Function Find(Of T As Control)(frm As Form, name As String) As T
        Return CType(frm.Controls.Find(name, True)(0), T)
    End Function

    Private Sub WaitFor(condition As Func(Of Boolean))
        Dim until = Now.AddSeconds(5)
        Do Until condition() OrElse Now > until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    <Fact>
    Public Sub FrameCrcIsCrc16Ccitt()
        ' The standard check string of CRC-16/CCITT-FALSE gives 29B1, low byte first.
        Dim check = System.Text.Encoding.ASCII.GetBytes("123456789")
        Assert.Equal(&H29B1US, BitConverter.ToUInt16(modCRC.fnCRC(check, 0, 9), 0))
        ' A frame is summed from its length byte on: 55 | 01 03 | CRC.
        Assert.Equal(modCRC.fnCRC({1, 3}, 0, 2), modCRC.fnCRC({&H55, 1, 3, 0, 0}, 1, 2))
    End Sub

    <Fact>
    Public Sub LockClockIsSetAndReadBackInItsEvents()
        StartMsgBoxCatcher()
        Environment.SetEnvironmentVariable("KM_SIM_LOCK", "BLE")
        ' The main window reads the OEM file, which names the lock group in the title.
        Dim main As MDI_Main = Key_Manager.My.Forms.MDI_Main
        Using frm As New frmUZRadio
            frm.Show()
            Dim connection = Find(Of CheckBox)(frm, "chkConnection")
            Dim setClock = Find(Of Button)(frm, "btnSetClock")
            Dim events = Find(Of ListBox)(frm, "lstEvents")
            Find(Of ComboBox)(frm, "cboComPorts").Text = Key_Manager.My.Resources.BLEDevice
            connection.Checked = True
            WaitFor(Function() connection.BackColor = Color.Lime)

            setClock.PerformClick()
            Find(Of Button)(frm, "btnReadEvents").PerformClick()

            ' The link opened before the clock was set (the lock's unset clock), the clock set after.
            Assert.StartsWith("2000-01-01", CStr(events.Items(0)))
            Assert.StartsWith($"{Now:yyyy-MM-dd}", CStr(events.Items(events.Items.Count - 1)))
            Assert.Contains($"{setClock.Text} OK", Find(Of TextBox)(frm, "txtInfo").Text)
        End Using
        Assert.Empty(MsgBoxTexts)
    End Sub

    <Fact>
    Public Sub SnapshotBecomesTheCallersPicture()
        Environment.SetEnvironmentVariable("KM_SIM_CAMERA", "Desk camera:640x480,320x240")
        Dim picture As New PictureBox
        Dim frm As New frmCamera(picture)
        frm.Show()

        Find(Of Button)(frm, "buttonSnapshotOutputFrame").PerformClick()
        Find(Of Button)(frm, "buttonClearSnapshotFrame").PerformClick()

        ' 640x480 scaled to the 124 px wide photo frame.
        Assert.Equal(New Size(124, 93), picture.Image.Size)
    End Sub

    <Fact>
    Public Sub HolidayTemplateIsSaved()
        StartMsgBoxCatcher()
        OpenNewSite("DeviceHolidays")
        Dim frm As New frmHolidays
        frm.Show()

        frm.cbHolidayTemplate.SelectedItem = "Deutschland"
        frm.btnTemplate.PerformClick()
        frm.btnSave.PerformClick()
        frm.Close()
        DialogFiller.Stop()

        Assert.Equal({Key_Manager.My.Resources.ChangesSaved}, MsgBoxTexts)
        Dim saved = fnSet_DA_Holidays("SELECT * FROM Holidays ORDER BY RedBr").Rows
        Assert.Equal("Neujahrstag", saved(0)("Name"))
        Assert.Equal(DateSerial(Now.Year, 12, 25), saved(14)("HolidayStart"))
        Assert.Equal(DateSerial(Now.Year, 12, 25), saved(14)("HolidayEnd"))
    End Sub

    <Fact>
    Public Sub ImportReportsTheFaultyRowAndImportsTheOthers()
        StartMsgBoxCatcher()
        ExcelFile = Path.Combine(Path.GetTempPath(), "DeviceImport.xlsx")
        WriteSheet(ExcelFile, "Staff", {{"Name", "Department"}, {"Ana Test", "Sales"}, {New String("x"c, 81), "Sales"}, {"Ivo Test", ""}, {New String("y"c, 81), "Ghost"}})
        OpenNewSite("DeviceImport")
        Dim frm As New frmImportUsers
        frm.Show()

        frm.btnOpenExcel.PerformClick()
        frm.dgvColumns.Rows(0).Cells(frm.colExcelCol.Index).Value = "Name Excel"
        frm.dgvColumns.Rows(1).Cells(frm.colExcelCol.Index).Value = "Department Excel"
        frm.btnCheckData.PerformClick()
        frm.btnImport.PerformClick()
        Dim defaultDepartment = frm.ComboDepartment.Text
        Dim longNameStatus = frm.dgvExcel.Rows(1).Cells(0).Value
        frm.Close()
        DialogFiller.Stop()

        Assert.Equal({Key_Manager.My.Resources.DataOKWithErrors, Key_Manager.My.Resources.ImportFinishedOK}, MsgBoxTexts)
        Assert.Equal(Key_Manager.My.Resources.ImportNameTooLong, longNameStatus)
        Dim users = fnSet_DA_Users("SELECT * FROM Users").Select("Name LIKE '*Test'")
        Dim departments = fnSet_DA_Departments()
        Assert.Equal({"Ana Test:Sales", $"Ivo Test:{defaultDepartment}"},
                     users.Select(Function(u) $"{u("Name")}:{departments.Select($"RedBr = {u("Department")}")(0)("Name")}"))
        ' A rejected row adds no department.
        Assert.Empty(departments.Select("Name = 'Ghost'"))
    End Sub

    ''' <summary>An .xlsx with one sheet, rows of inline text.</summary>
    Private Sub WriteSheet(file As String, sheetName As String, cells As String(,))
        Using doc = SpreadsheetDocument.Create(file, DocumentFormat.OpenXml.SpreadsheetDocumentType.Workbook)
            Dim book = doc.AddWorkbookPart()
            book.Workbook = New S.Workbook(New S.Sheets())
            Dim sheetPart = book.AddNewPart(Of WorksheetPart)()
            Dim data As New S.SheetData
            For r = 0 To cells.GetLength(0) - 1
                Dim row As New S.Row With {.RowIndex = CUInt(r + 1)}
                For c = 0 To cells.GetLength(1) - 1
                    row.Append(New S.Cell(New S.InlineString(New S.Text(cells(r, c)))) With {.CellReference = $"{ChrW(65 + c)}{r + 1}", .DataType = S.CellValues.InlineString})
                Next
                data.Append(row)
            Next
            sheetPart.Worksheet = New S.Worksheet(data)
            book.Workbook.Sheets.Append(New S.Sheet With {.Id = book.GetIdOfPart(sheetPart), .SheetId = 1, .Name = sheetName})
        End Using
    End Sub

End Class
