' Doors and rooms, their programming cards, door groups, buildings, floors and departments: each
' form opened from the main window's menu on a hotel site made with Add site and logged into, its
' dialogs (the new door, the floor, the name boxes) filled as they open, and the cards read back
' with Tools > Read card on the stand-in reader.
Public Class HardwareTests
    Implements IDisposable

    ''' <summary>
    ''' Polls the open forms every 30 ms and fills whichever dialog has come up. OpenNewSite starts
    ''' it and it runs for the rest of the test, so the door, floor, name and card-details dialogs
    ''' that later clicks open are filled too. Dispose stops it.
    ''' </summary>
    Private WithEvents DialogFiller As New Timer With {.Interval = 30}
    ''' <summary>
    ''' The name typed into both the new-site and login dialogs. OpenNewSite sets it before starting
    ''' the timer.
    ''' </summary>
    Private SiteName As String
    ''' <summary>
    ''' The shared main-window instance. Its buttons and menu items are clicked directly, and a site
    ''' it still has open from an earlier test is closed before a new one is made.
    ''' </summary>
    Private ReadOnly Main As MDI_Main = Key_Manager.My.Forms.MDI_Main
    ''' <summary>
    ''' A folder of its own for each test instance: a Guid in "N" form is 32 hex digits with no
    ''' dashes. It is handed to the reader in the constructor and deleted in Dispose.
    ''' </summary>
    Private ReadOnly CardFolder As String = Path.Combine(Path.GetTempPath(), "HardwareTests-" & Guid.NewGuid.ToString("N"))
    ''' <summary>The answers typed into the name boxes (InputBox), in order; none left = Cancel.</summary>
    Private ReadOnly Answers As New Queue(Of String)
    ''' <summary>
    ''' Applied by the tick to each door dialog before its Save. A test must set it before any door
    ''' dialog can open.
    ''' </summary>
    Private DoorFill As Action(Of frmDoor)
    ''' <summary>
    ''' Typed into each floor dialog. An empty value makes the dialog refuse to save, which
    ''' EachFormRefusesADuplicateOrEmptyName relies on.
    ''' </summary>
    Private FloorName As String
    ''' <summary>
    ''' Set by the tick from the card details form. ReadCard clears it first, so Nothing afterwards
    ''' means no details were shown.
    ''' </summary>
    Private CardDetails As String
    ''' <summary>
    ''' Dialogs already filled. A door dialog stays visible until its queued fill runs, and a
    ''' refused one may stay up briefly, so later ticks must skip them rather than fill them twice.
    ''' </summary>
    Private ReadOnly Handled As New HashSet(Of Form)
    ''' <summary>
    ''' Every form opened through Open, so that Dispose can close them.
    ''' </summary>
    Private ReadOnly Opened As New List(Of Form)

    Public Sub New()
        Environment.SetEnvironmentVariable("DESKTOPREADER_MODEL", "40")
        Environment.SetEnvironmentVariable("DESKTOPREADER_CARDS", CardFolder)
        USBReader = New DesktopReader.Reader
    End Sub

    ''' <summary>
    ''' Acts on at most one dialog per tick. Clicking Save or Login can close a form and change
    ''' Application.OpenForms, so the loop stops as soon as it has acted rather than go on over a
    ''' changed collection.
    ''' </summary>
    Private Sub DialogFiller_Tick(sender As Object, e As EventArgs) Handles DialogFiller.Tick
        For Each f As Form In Application.OpenForms
            ' Hidden forms and dialogs this tick has already handled are passed over.
            If Not f.Visible OrElse Handled.Contains(f) Then Continue For
            If TypeOf f Is frmSiteOptions Then
                With CType(f, frmSiteOptions)
                    .txtSiteName.Text = SiteName
                    ' Hotel mode is chosen so that the room forms and room numbering used by the
                    ' tests are available on the new site.
                    .rbHotelMode.Checked = True
                    .btnSave.PerformClick()
                End With
            ElseIf TypeOf f Is frmLogin Then
                ' Logs into the site just made, with the operator name and password the tests use.
                With CType(f, frmLogin)
                    .comboSite.Text = SiteName
                    .txtUsername.Text = "admin"
                    .txtPassword.Text = "admin"
                    .btnLogin.PerformClick()
                End With
            ElseIf TypeOf f Is frmDoor Then
                ' Marked before the fill is queued, because the next tick can arrive before the
                ' queued action has run.
                Handled.Add(f)
                ' Filled outside this tick, so that a dialog the door dialog opens is filled too.
                Dim door = CType(f, frmDoor)
                ' The posted action runs after this tick returns. Any dialog that DoorFill's own
                ' clicks open (Add floor, Add group) is then handled by later ticks.
                door.BeginInvoke(New Action(Sub()
                                                DoorFill(door)
                                                ' Save comes after DoorFill, so the door is stored
                                                ' with the filled fields.
                                                door.btnSave.PerformClick()
                                                ' A refused save leaves the dialog open; it is closed as its Cancel button would.
                                                If door.DialogResult = DialogResult.None Then door.Close()
                                            End Sub))
            ElseIf TypeOf f Is frmFloor Then
                Handled.Add(f)
                CType(f, frmFloor).txtName.Text = FloorName
                CType(f, frmFloor).btnSave.PerformClick()
                ' A refused floor, for example an empty or duplicate name, leaves DialogResult at
                ' None. Closing the dialog lets the floors form go on.
                If f.DialogResult = DialogResult.None Then f.Close()
            ElseIf TypeOf f Is frmCardDetails Then
                ' The details text is kept and the form closed, so the Read card click that opened
                ' it can return.
                CardDetails = CType(f, frmCardDetails).txtCardData.Text
                f.Close()
            ElseIf f.GetType() Is GetType(Form) AndAlso f.Controls.OfType(Of TextBox).Any Then
                ' Mono's InputBox: a plain form with the text box, OK and Cancel.
                Handled.Add(f)
                If Answers.Count > 0 Then
                    ' Answers are used first in, first out: a test that adds and then renames
                    ' queues the new name first and the rename second. Setting DialogResult closes
                    ' the modal box.
                    f.Controls.OfType(Of TextBox).First.Text = Answers.Dequeue
                    f.DialogResult = DialogResult.OK
                Else
                    f.DialogResult = DialogResult.Cancel
                End If
            Else
                ' Any other form, such as the forms under test, is left alone and the search goes
                ' on.
                Continue For
            End If
            ' Reached only after acting on a dialog.
            Exit For
        Next
    End Sub

    ''' <summary>A new hotel site made with Add site and opened with Open site, as the operator does.</summary>
    Private Sub OpenNewSite(site As String)
        KeyManagerSettings.DBIsAccess = True
        ' The main window is shared across tests, so a site left open by one test is closed before
        ' the next is made.
        If Main.BtnCloseSite.Enabled Then Main.BtnCloseSite.PerformClick()
        Directory.CreateDirectory(Path.Combine(Key_Manager.My.Application.Info.DirectoryPath, "Database"))
        ' Removing the old file makes Add site create the database afresh each run. File.Delete
        ' does nothing when the file is absent.
        File.Delete(Path.Combine(Key_Manager.My.Application.Info.DirectoryPath, "Database", site & ".accdb"))
        SiteName = site
        ' SiteName is set before the timer starts, so the first tick already types the right name.
        DialogFiller.Start()
        ' Add site's dialog is filled by the timer. Open site then shows the login dialog, which
        ' the timer fills the same way.
        Main.btnNewSite.PerformClick()
        Main.BtnOpenSite.PerformClick()
    End Sub

    ''' <summary>A form as the main window's menu opens it (the window itself is not shown).</summary>
    Private Function Open(Of T As Form)(frm As T) As T
        Opened.Add(frm)
        frm.Show()
        Return frm
    End Function

    ''' <summary>The door dialog's fields: name, device model, free-access period 1 on weekdays.</summary>
    Private Function DoorDialog(name As String, model As Integer) As Action(Of frmDoor)
        ' A door dialog filler shared by many tests. Tests that need more call it and then set the
        ' extra fields.
        Return Sub(d)
                   d.txtName.Text = name
                   d.ComboDeviceModel.SelectedValue = model
                   For Each day In {d.CheckMon1, d.CheckTue1, d.CheckWed1, d.CheckThu1, d.CheckFri1}
                       day.Checked = True
                   Next
                   ' These start and end values give the free-access period read back as 8:00 -
                   ' 16:00 on the first family's init and config cards.
                   d.ComboStartHour1.SelectedValue = 48
                   d.ComboEndHour1.SelectedValue = 96
               End Sub
    End Function

    ''' <summary>Add in the doors form; the form enables its details once the grid has refilled.</summary>
    Private Sub AddDoor(frm As frmDoors)
        frm.btnAdd.PerformClick()
        ' Without this pass of the message loop, the details fields may still show the previous
        ' door when the test asserts on them.
        Application.DoEvents()
    End Sub

    Private Function SavedDoors() As DataTable
        ' Asserts go by what the query returns from the site's database, not by the forms' grids.
        Return fnSet_DA_Doors("SELECT * FROM Doors")
    End Function

    Private Sub PutCard(kindAndUID As String)
        Environment.SetEnvironmentVariable("DESKTOPREADER_CARD", kindAndUID)
    End Sub

    ''' <summary>Tools > Read card; returns what it showed (a message or the card details).</summary>
    Private Function ReadCard() As String
        CardDetails = Nothing
        ' Only the messages raised by this Read card are returned. If no details form appears, its
        ' messages are joined with line feeds instead.
        Dim before = MsgBoxTexts.Count
        Main.mnuReadCard.PerformClick()
        Return If(CardDetails, String.Join(vbLf, MsgBoxTexts.Skip(before)))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The timer is stopped first, so no dialog is filled while the forms and the site close.
        DialogFiller.Stop()
        For Each f In Opened
            f.Close()
        Next
        If Main.BtnCloseSite.Enabled Then Main.BtnCloseSite.PerformClick()
        ' The card is taken off the reader so that the next test's reader starts without it.
        Environment.SetEnvironmentVariable("DESKTOPREADER_CARD", Nothing)
        If Directory.Exists(CardFolder) Then Directory.Delete(CardFolder, True)
    End Sub

    <Fact>
    Public Sub DoorIsAddedEditedAndDeleted()
        StartMsgBoxCatcher()
        OpenNewSite("HwDoor")
        Dim frm = Open(New frmDoors(0))
        DoorFill = DoorDialog("Entrance", 1)

        AddDoor(frm)
        ' &HFF0101 is the first door number of the first lock family, as
        ' DoorsAndRoomsAreNumberedInTheirRanges shows.
        Dim door = SavedDoors().Rows.Find(&HFF0101)
        Assert.Equal("Entrance", door("Name"))
        Assert.Equal("62,48,96,0,0,0", door("AutoAction"))
        Assert.Equal("Entrance", frm.txtName.Text)

        ' Another model of the same family, with its picture; Saturday added to the period.
        frm.ComboDeviceModel.SelectedValue = 2
        ' A model of the same family has been chosen, and the form shows its picture.
        Assert.NotNull(frm.PictureDevice.BackgroundImage)
        frm.txtName.Text = "Main entrance"
        frm.CheckSat1.Checked = True
        frm.btnSave.PerformClick()
        door = SavedDoors().Rows.Find(&HFF0101)
        Assert.Equal("Main entrance", door("Name"))
        Assert.Equal(2, CInt(door("DeviceModel")))
        ' Adding Saturday raises the first AutoAction field from 62 to 126, a difference of 64.
        ' The hours stay 48 and 96.
        Assert.Equal("126,48,96,0,0,0", door("AutoAction"))

        ' The delete's confirmation text is checked at the end. The answer the message catcher
        ' gives lets the delete go ahead, as the empty table shows.
        frm.btnDeleteDoor.PerformClick()
        Assert.Equal(0, SavedDoors().Rows.Count)
        Assert.Equal({$"{Key_Manager.My.Resources.DeleteX} Main entrance"}, MsgBoxTexts)
    End Sub

    <Fact>
    Public Sub DoorClickedIsLoadedAndADeletedOneIsShownNoMore()
        StartMsgBoxCatcher()
        OpenNewSite("HwDoorClick")
        Dim frm = Open(New frmDoors(0))
        DoorFill = DoorDialog("Entrance", 1)
        AddDoor(frm)
        DoorFill = DoorDialog("Garage", 1)
        AddDoor(frm)
        ' Single fails the test if the name is missing or appears twice in the grid.
        Dim rowOf = Function(name As String) frm.dgvDoors.Rows.Cast(Of DataGridViewRow).Single(Function(r) r.Cells(frm.colName.Index).Value.Equals(name)).Cells(frm.colName.Index)

        frm.dgvDoors.CurrentCell = rowOf("Garage")
        ' Moving from Garage to Entrance must load Entrance's details, not keep Garage's.
        frm.dgvDoors.CurrentCell = rowOf("Entrance")
        Assert.Equal("Entrance", frm.txtName.Text)
        frm.btnDeleteDoor.PerformClick()
        ' After the delete, the details show the remaining door, and the rename below is saved to
        ' that door's row.
        Assert.Equal("Garage", frm.txtName.Text)
        frm.txtName.Text = "Garage door"
        frm.btnSave.PerformClick()

        Assert.Equal({"Garage door"}, SavedDoors().Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Name"))))
        Assert.Equal({$"{Key_Manager.My.Resources.DeleteX} Entrance"}, MsgBoxTexts)
    End Sub

    <Fact>
    Public Sub RoomIsAddedOnAFloorMadeFromTheRoomDialog()
        StartMsgBoxCatcher()
        OpenNewSite("HwRoom")
        ' The argument 1 opens the form for rooms. The room saved below has DoorType 1.
        Dim frm = Open(New frmDoors(1))
        FloorName = "Floor 2"
        DoorFill = Sub(d)
                       d.txtName.Text = "201"
                       d.ComboDeviceModel.SelectedValue = 1
                       d.btnAddFloor.PerformClick()
                       ' The room opens the doors of group 1 (automatic door assignment).
                       d.dgvExitDoors.Rows(0).Cells(d.ColCheck.Index).Value = True
                   End Sub

        AddDoor(frm)

        ' Floor keys are (building << 8) + n, so building 1's second floor is 256 + 2 = 258.
        Dim floor = fnSet_DA_Floors("SELECT * FROM Floors").Rows.Find((1 << 8) + 2)
        Assert.Equal("Floor 2", floor("Name"))
        ' Room keys are (floor << 8) + n: (258 << 8) + 1 = 66049 for the first room on that floor.
        Dim room = SavedDoors().Rows.Find((((1 << 8) + 2) << 8) + 1)
        Assert.Equal("201", room("Name"))
        Assert.Equal({1, (1 << 8) + 2, 1, 0, "1"}, {room("DoorType"), room("Floor"), room("Building"), room("DoorGroup"), room("ExitPath")})

        ' A new floor whose name sorts first is still the one the room gets.
        FloorName = "Attic"
        DoorFill = Sub(d)
                       d.txtName.Text = "301"
                       d.ComboDeviceModel.SelectedValue = 1
                       d.btnAddFloor.PerformClick()
                   End Sub
        AddDoor(frm)
        ' "Attic" sorts before "Floor 2", yet the room is given the floor just made, (1 << 8) + 3
        ' = 259.
        Assert.Equal((1 << 8) + 3, SavedDoors().Select("Name = '301'").Single()("Floor"))
        Assert.Empty(MsgBoxTexts)
    End Sub

    <Fact>
    Public Sub ProgrammingCardsOfTheFirstLockFamilyReadBack()
        StartMsgBoxCatcher()
        OpenNewSite("HwCardsXPR")
        Dim frm = Open(New frmDoors(0))
        DoorFill = DoorDialog("Entrance", 1)
        AddDoor(frm)
        frm.TabControlDoor.SelectedTab = frm.TabPageCards
        Dim R = Key_Manager.My.Resources.Resources.ResourceManager

        ' Each entry names the button, the resource keys of its created message and of its card
        ' kind as the read-back shows it, and whether the free-access period is on the card.
        ' "CLearCard" is the resource name as it stands.
        For Each card In {New With {.Button = frm.btnInitCard, .Created = "InitCardCreated", .Kind = "InitCard", .Period = True, .UID = "04000000000001"},
                          New With {.Button = frm.btnConfigCard, .Created = "ConfigCardCreated", .Kind = "ConfigCard", .Period = True, .UID = "04000000000002"},
                          New With {.Button = frm.btnClockCard, .Created = "ClockCardCreated", .Kind = "ClockCard", .Period = False, .UID = "04000000000003"},
                          New With {.Button = frm.btnClearCard, .Created = "ClearCardCreated", .Kind = "CLearCard", .Period = False, .UID = "04000000000004"}}
            ' Each programming card on a blank card of its own.
            PutCard("desfire:" & card.UID)
            ' The catcher is restarted for each card, so the assert sees only the message from
            ' this button.
            StartMsgBoxCatcher()
            card.Button.PerformClick()
            Assert.Equal({R.GetString(card.Created)}, MsgBoxTexts)
            Dim shown = ReadCard()
            Assert.Contains(R.GetString(card.Kind), shown)
            Assert.Contains("Entrance", shown)
            ' The door's free-access period travels on its init and config cards.
            If card.Period Then Assert.Contains($"{R.GetString("FreeAccessPeriod")} 1: 8:00 - 16:00, {R.GetString("Monday")}", shown)
        Next
    End Sub

    <Fact>
    Public Sub ProgrammingCardsOfTheSecondLockFamilyReadBack()
        StartMsgBoxCatcher()
        OpenNewSite("HwCardsUZ")
        Dim frm = Open(New frmDoors(0))
        ' A holiday over the new year, on the door's config card.
        gdtHolidays.Rows(0)("HolidayEnabled") = True
        ' The holiday spans the turn of the year, so the config card must carry a range that runs
        ' from month 12 into month 1.
        gdtHolidays.Rows(0)("HolidayStart") = #12/24/2026#
        gdtHolidays.Rows(0)("HolidayEnd") = #1/2/2027#
        ' A room in a door group numbered above 127, which the config card keeps in its other block.
        gdtDoorGroups.Rows.Add(130, "West wing")
        ' The new group is written to the database before the door dialog offers it in
        ' ComboDoorGroups.
        fnDatabaseUpdate(gdtDoorGroups, gACC_DA_DoorGroups, gSQL_DA_DoorGroups)
        DoorFill = Sub(d)
                       ' Model 6 is of the second lock family, like room 102 in the guest card
                       ' tests.
                       DoorDialog("Back door", 6)(d)
                       d.CheckHolidays.Checked = True
                       d.ComboDoorGroups.SelectedValue = 130
                   End Sub
        AddDoor(frm)
        frm.TabControlDoor.SelectedTab = frm.TabPageCards
        Dim R = Key_Manager.My.Resources.Resources.ResourceManager

        For Each card In {New With {.Button = frm.btnInitCard, .Created = "InitCardCreated", .Kind = "InitCard", .Door = "Back door", .UID = "04100000000001"},
                          New With {.Button = frm.btnConfigCard, .Created = "ConfigCardCreated", .Kind = "ConfigCard", .Door = "Back door", .UID = "04100000000002"},
                          New With {.Button = frm.btnClearCard, .Created = "ClearCardCreated", .Kind = "ConfigCard", .Door = R.GetString("Unknown"), .UID = "04100000000003"}}
            PutCard("desfire:" & card.UID)
            StartMsgBoxCatcher()
            card.Button.PerformClick()
            Assert.Equal({R.GetString(card.Created)}, MsgBoxTexts)
            Dim shown = ReadCard()
            Assert.StartsWith(R.GetString(card.Kind), shown)
            Assert.Contains($"{R.GetString("repDoor")} - {card.Door}", shown)
            ' Only the config card is checked for the holiday range and the group above 127.
            If card.Button Is frm.btnConfigCard Then
                Assert.Contains($"24 {R.GetString("Month12")} - 2 {R.GetString("Month1")}", shown)
                Assert.Contains($"{vbTab}130 - West wing", shown)
            End If
        Next

        ' The config card on a sector card: four sectors after the site's card sector, under the site key.
        PutCard("classic1k:04C1A551")
        StartMsgBoxCatcher()
        frm.CreateConfigCardUZSoClassic()
        ' The message expected here is the clear card's, as the code shows it.
        Assert.Equal({R.GetString("ClearCardCreated")}, MsgBoxTexts)
        ' The block is read with key A made from the first six bytes of HEP. A read with any other
        ' key would not return the header checked below.
        Dim block = USBReader.ReadMifareClassicBlock(DesktopReader.ConstantsUSB.KeyTypes.KEYA, HEP.Take(6).ToArray, 1 + 3, 0)
        Assert.Equal(UZDefaults.ProjectHeader, block.BlockData.Take(2))
    End Sub

    <Fact>
    Public Sub ResetFilesAreWrittenOnce()
        StartMsgBoxCatcher()
        OpenNewSite("HwResetFiles")
        Dim folder = Key_Manager.My.Application.Info.DirectoryPath
        ' With both files gone, the first click writes them and the second finds them already
        ' there.
        File.Delete(Path.Combine(folder, "DefaultProjectFile.bin"))
        File.Delete(Path.Combine(folder, "DefaultRFFile.bin"))
        Dim frm = Open(New frmDoors(0))
        DoorFill = DoorDialog("Entrance", 1)
        AddDoor(frm)
        ' A maker's button, hidden from the operator.
        frm.btnMakeResetRFFile.Visible = True

        ' The button is clicked twice. The first click reports the files made, and the second
        ' reports an error instead of writing again.
        frm.btnMakeResetRFFile.PerformClick()
        frm.btnMakeResetRFFile.PerformClick()

        ' The fixed sizes of the two files: 96 and 64 bytes.
        Assert.Equal(96, New FileInfo(Path.Combine(folder, "DefaultProjectFile.bin")).Length)
        Assert.Equal(64, New FileInfo(Path.Combine(folder, "DefaultRFFile.bin")).Length)
        Assert.Equal("Reset files created!", MsgBoxTexts(0))
        Assert.StartsWith("Error in btnMakeResetRFFile_Click", MsgBoxTexts(1))
    End Sub

    <Fact>
    Public Sub DoorGroupIsAddedRenamedAndDeleted()
        StartMsgBoxCatcher()
        OpenNewSite("HwGroups")
        DoorFill = DoorDialog("Entrance", 1)
        AddDoor(Open(New frmDoors(0)))
        ' The door added above is in the Default group, which is why the form's door list has one
        ' row.
        Dim frm = Open(New frmDoorGroups)
        ' The first group, Default, is entered as the form opens.
        Assert.Equal(1, frm.dgvDoors.RowCount)
        ' Queued in the order the InputBox dialogs open: Add takes "Staff", then Edit takes "Staff
        ' rooms".
        Answers.Enqueue("Staff")
        Answers.Enqueue("Staff rooms")

        frm.btnAdd.PerformClick()
        ' Group 1 is Default, so the first group added takes number 2.
        Assert.Equal("Staff", fnSet_DA_DoorGroups().Rows.Find(2)("Name"))
        frm.dgvDoorGroups.CurrentCell = frm.dgvDoorGroups.Rows.Cast(Of DataGridViewRow).Single(Function(r) r.Cells(frm.colName.Index).Value.Equals("Staff")).Cells(frm.colName.Index)
        frm.btnEdit.PerformClick()
        Assert.Equal("Staff rooms", fnSet_DA_DoorGroups().Rows.Find(2)("Name"))
        frm.btnDelete.PerformClick()

        Assert.Null(fnSet_DA_DoorGroups().Rows.Find(2))
        Assert.Equal({$"{Key_Manager.My.Resources.DeleteAG} Staff rooms?"}, MsgBoxTexts)
    End Sub

    <Fact>
    Public Sub BuildingIsAddedRenamedAndDeleted()
        StartMsgBoxCatcher()
        OpenNewSite("HwBuildings")
        Dim frm = Open(New frmBuildings)
        Answers.Enqueue("Annex")
        Answers.Enqueue("East annex")

        frm.btnAdd.PerformClick()
        Assert.Equal("Annex", fnSet_DA_Buildings("SELECT * FROM Buildings").Rows.Find(2)("Name"))
        ' Row 1 is the building just added. Row 0 is building 1, which the site starts with.
        frm.dgvBuildings.CurrentCell = frm.dgvBuildings.Rows(1).Cells(frm.colName.Index)
        frm.btnEdit.PerformClick()
        Assert.Equal("East annex", fnSet_DA_Buildings("SELECT * FROM Buildings").Rows.Find(2)("Name"))
        frm.btnDelete.PerformClick()

        Assert.Null(fnSet_DA_Buildings("SELECT * FROM Buildings").Rows.Find(2))
        Assert.Equal({Key_Manager.My.Resources.DeleteBuilding}, MsgBoxTexts)
    End Sub

    <Fact>
    Public Sub FloorIsAddedRenamedAndDeleted()
        StartMsgBoxCatcher()
        OpenNewSite("HwFloors")
        Dim frm = Open(New frmFloors)
        ' As wide as in the main window, the two lists stand side by side.
        frm.Width = 1200
        ' The form's layout is checked at the width it has in the main window.
        Assert.True(frm.dgvRooms.Left >= frm.dgvFloors.Right)
        FloorName = "Ground floor"

        frm.btnAdd.PerformClick()
        Assert.Equal("Ground floor", fnSet_DA_Floors("SELECT * FROM Floors").Rows.Find((1 << 8) + 2)("Name"))
        frm.dgvFloors.CurrentCell = frm.dgvFloors.Rows.Cast(Of DataGridViewRow).Single(Function(r) r.Cells(frm.colName.Index).Value.Equals("Ground floor")).Cells(frm.colName.Index)
        ' Edit opens the floor dialog again, so the new name must be set before the click.
        FloorName = "Lobby"
        frm.btnEdit.PerformClick()
        Assert.Equal("Lobby", fnSet_DA_Floors("SELECT * FROM Floors").Rows.Find((1 << 8) + 2)("Name"))
        frm.btnDelete.PerformClick()

        Assert.Null(fnSet_DA_Floors("SELECT * FROM Floors").Rows.Find((1 << 8) + 2))
        Assert.Equal({Key_Manager.My.Resources.msgDeleteFloor}, MsgBoxTexts)
    End Sub

    <Fact>
    Public Sub DepartmentIsAddedRenamedAndDeleted()
        StartMsgBoxCatcher()
        OpenNewSite("HwDepartments")
        Dim frm = Open(New frmDepartments)
        Answers.Enqueue("Kitchen")
        Answers.Enqueue("Kitchen staff")

        frm.btnAdd.PerformClick()
        Assert.Equal("Kitchen", fnSet_DA_Departments().Rows.Find(2)("Name"))
        ' Row 1 is the department just added, beside the Default department in row 0.
        frm.dgvDepartments.CurrentCell = frm.dgvDepartments.Rows(1).Cells(frm.colName.Index)
        frm.btnEdit.PerformClick()
        Assert.Equal("Kitchen staff", fnSet_DA_Departments().Rows.Find(2)("Name"))
        frm.btnDelete.PerformClick()

        Assert.Null(fnSet_DA_Departments().Rows.Find(2))
        Assert.Equal({$"{Key_Manager.My.Resources.DeleteDepartment} Kitchen staff?"}, MsgBoxTexts)
    End Sub

    <Fact>
    Public Sub EachFormRefusesADuplicateOrEmptyName()
        StartMsgBoxCatcher()
        OpenNewSite("HwNames")
        Dim doors = Open(New frmDoors(0))
        DoorFill = DoorDialog("Entrance", 1)
        AddDoor(doors)
        ' A second door with the same name is refused. The tick then closes its dialog, which
        ' leaves one door saved.
        AddDoor(doors)
        Answers.Enqueue("Default")
        Open(New frmDoorGroups).btnAdd.PerformClick()
        Answers.Enqueue("Building 1")
        Open(New frmBuildings).btnAdd.PerformClick()
        Dim floors = Open(New frmFloors)
        FloorName = "Floor 1"
        floors.btnAdd.PerformClick()
        ' An empty floor name is refused with EnterFloor rather than a duplicate message.
        FloorName = ""
        floors.btnAdd.PerformClick()
        Answers.Enqueue("Default")
        Open(New frmDepartments).btnAdd.PerformClick()

        Dim R = Key_Manager.My.Resources.Resources.ResourceManager
        ' The messages come in the order of the attempts above, one refusal for each form.
        Assert.Equal({"NameExists", "AGExists", "BuildingExists", "msgFloorExist", "EnterFloor", "msgDepartmentExist"}.Select(Function(n) R.GetString(n)), MsgBoxTexts)
        Assert.Equal(1, SavedDoors().Rows.Count)
        Assert.Null(fnSet_DA_Floors("SELECT * FROM Floors").Rows.Find((1 << 8) + 2))
    End Sub

    <Fact>
    Public Sub BuildingsFloorsAndGroupsTakeTheLowestFreeNumber()
        StartMsgBoxCatcher()
        OpenNewSite("HwNumbers")
        Dim buildings = Open(New frmBuildings)
        For Each name In {"B2", "B3", "B4"}
            Answers.Enqueue(name)
            buildings.btnAdd.PerformClick()
        Next
        ' Rows(2) is B3, number 3. Deleting it frees 3 while 4 stays taken, so B5 must take 3
        ' rather than 5.
        buildings.dgvBuildings.CurrentCell = buildings.dgvBuildings.Rows(2).Cells(buildings.colName.Index)
        buildings.btnDelete.PerformClick()
        Answers.Enqueue("B5")
        buildings.btnAdd.PerformClick()
        Assert.Equal("B5", fnSet_DA_Buildings("SELECT * FROM Buildings").Rows.Find(3)("Name"))

        ' A floor takes (building << 8) + the lowest free n of its building.
        Dim floors = Open(New frmFloors)
        ' Building 1 already has floor 1, so the new floor is n = 2, key 258.
        FloorName = "Floor 2"
        floors.btnAdd.PerformClick()
        Assert.Equal("Floor 2", fnSet_DA_Floors("SELECT * FROM Floors").Rows.Find((1 << 8) + 2)("Name"))

        ' Groups: frmDoorGroups from 2 up, the door dialog's own button from 1 up; both the lowest
        ' free. The new door joins the group made for it.
        Dim groups = Open(New frmDoorGroups)
        ' Group numbers 1 and 2 end up taken (Default and G2), so the door dialog's Add group
        ' gives G3 the number 3.
        Answers.Enqueue("G2")
        groups.btnAdd.PerformClick()
        Answers.Enqueue("G3")
        DoorFill = Sub(d)
                       DoorDialog("Entrance", 1)(d)
                       d.btnAddAG.PerformClick()
                   End Sub
        AddDoor(Open(New frmDoors(0)))
        Dim saved = fnSet_DA_DoorGroups()
        Assert.Equal({"Default", "G2", "G3"}, {1, 2, 3}.Select(Function(n) saved.Rows.Find(n)("Name")))
        Assert.Equal(3, CInt(SavedDoors().Rows.Find(&HFF0101)("DoorGroup")))
        ' The only message raised is the building delete's confirmation.
        Assert.Equal({Key_Manager.My.Resources.DeleteBuilding}, MsgBoxTexts)
    End Sub

    <Fact>
    Public Sub DoorsAndRoomsAreNumberedInTheirRanges()
        ' Any question raised while doors are added is answered No.
        StartMsgBoxCatcher(DialogResult.No)
        OpenNewSite("HwDoorNumbers")
        Dim doors = Open(New frmDoors(0))
        For Each door In {New With {.Name = "X1", .Model = 1}, New With {.Name = "X2", .Model = 9},
                          New With {.Name = "U1", .Model = 6}, New With {.Name = "U2", .Model = 8}}
            DoorFill = DoorDialog(door.Name, door.Model)
            AddDoor(doors)
        Next
        DoorFill = DoorDialog("101", 1)
        AddDoor(Open(New frmDoors(1)))

        ' Doors of the first family from FF0101, of the second from FF0200 with a UZ id from 1; each
        ' block of 256 door numbers gets its floor of building 255; rooms (floor << 8) + n.
        Dim saved = SavedDoors()
        ' X1 and X2 (models 1 and 9) take FF0101 and FF0102 with UZ id 0. U1 and U2 (models 6 and
        ' 8) take FF0200 and FF0201 with UZ ids 1 and 2. Room 101 takes (257 << 8) + 1, floor 257
        ' being building 1's first floor.
        Assert.Equal({"X1:0", "X2:0", "U1:1", "U2:2", "101:0"},
                     {&HFF0101, &HFF0102, &HFF0200, &HFF0201, (257 << 8) + 1}.Select(Function(n) $"{saved.Rows.Find(n)("Name")}:{saved.Rows.Find(n)("UZID")}"))
        Dim floors = fnSet_DA_Floors("SELECT * FROM Floors")
        ' Doors FF01xx and FF02xx fall into blocks FF01 and FF02, which is &HFF0101 >> 8 and so
        ' on, and each block has its floor in building 255.
        Assert.Equal({"B255 F1:255", "B255 F2:255"}, {&HFF01, &HFF02}.Select(Function(n) $"{floors.Rows.Find(n)("Name")}:{floors.Rows.Find(n)("Building")}"))
    End Sub

    <Fact>
    Public Sub NextUZIDFollowsTheHighestThenTakesTheLowestFree()
        StartMsgBoxCatcher()
        Dim cards As New DataTable
        cards.PrimaryKey = {cards.Columns.Add("UZID", GetType(Integer))}
        ' An empty table gives 1.
        Assert.Equal(1, getNextUZID(cards))
        ' Guest cards carry ReaderCapacity itself and are left out.
        For Each id In {1, 2, 5, ReaderCapacity}
            ' The highest id below ReaderCapacity is 5, so the next is 6. The gaps at 3 and 4 are
            ' not used yet.
            cards.Rows.Add(id)
        Next
        Assert.Equal(6, getNextUZID(cards))
        ' Once the top number is taken the search starts again from 1.
        cards.Rows.Add(ReaderCapacity - 1)
        ' With ReaderCapacity - 1 taken there is nothing above to follow, so the lowest free id,
        ' 3, is returned.
        Assert.Equal(3, getNextUZID(cards))
        For id = 3 To ReaderCapacity - 2
            ' 5 is already a row, and adding it again would break the table's primary key on UZID.
            If id <> 5 Then cards.Rows.Add(id)
        Next
        ' Every id from 1 to ReaderCapacity - 1 is now taken, and the function returns
        ' Integer.MaxValue.
        Assert.Equal(Integer.MaxValue, getNextUZID(cards))
        Assert.Empty(MsgBoxTexts)
    End Sub

    <Fact>
    Public Sub DatabaseIsBackedUpWhenTheDoorsFormClosesAfterASecondFamilyDoor()
        StartMsgBoxCatcher(DialogResult.No)
        OpenNewSite("HwBackup")
        Dim backups = Path.Combine(Key_Manager.My.Application.Info.DirectoryPath, "Database", "RepositoryBackup")
        ' Backups left by earlier runs are counted, so the assert below needs only one more.
        Dim before = If(Directory.Exists(backups), Directory.GetFiles(backups, "HwBackup Automatic backup *").Length, 0)
        Dim frm = Open(New frmDoors(0))
        DoorFill = DoorDialog("Entrance", 1)
        AddDoor(frm)
        ' Closing the form after a first-family door alone makes no backup and shows no message.
        frm.Close()
        Assert.Empty(MsgBoxTexts)

        frm = Open(New frmDoors(0))
        ' Model 7 is expected to trigger a backup when the form closes, as the assert below shows.
        DoorFill = DoorDialog("Store", 7)
        AddDoor(frm)
        frm.Close()

        ' The message names the file as the program builds its path.
        Dim backup = $"{Key_Manager.My.Application.Info.DirectoryPath}\Database\RepositoryBackup\{Path.GetFileName(Directory.GetFiles(backups, "HwBackup Automatic backup *.accdb").Max)}"
        ' The file taken for the message is the greatest name among the matching backups. Exactly
        ' one new backup is expected.
        Assert.Equal(before + 1, Directory.GetFiles(backups, "HwBackup Automatic backup *").Length)
        ' In the resource text, "lf" becomes a line break and "dbfile" becomes the backup's path.
        Assert.Equal(Replace(Replace(Key_Manager.My.Resources.AutoBackupAccessDB, "lf", vbCrLf), "dbfile", backup), MsgBoxTexts.Single)
        Assert.Equal(2, fnSet_DA_Doors("SELECT * FROM Doors").Rows.Count)
    End Sub

End Class
