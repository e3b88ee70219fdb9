' Main front-desk window for issuing guest cards. The constructor reads OEM data from Info.txt,
' fills the language menu and sets the texts; Load picks a help file, may open database setup,
' hooks the desktop reader and runs the site login. A successful login loads the site tables,
' copies guest-card defaults from gdtSistem into form fields and binds the room, time-zone and
' door-group controls. Issuing a card checks the dates, finds the presented card in gdtCards,
' fills that row, calls WriteUserCard and then updates the database. Reader events go through
' USBEventHandler into EnableControl.
Imports System.IO
Public Class frmMain
    ''' <summary>
    ''' Set to True only by frmMain_Closing. Load and BtnOpenSite_Click check it, because the
    ''' database setup dialog they may open can close the form, and the remaining setup must then be
    ''' skipped.
    ''' </summary>
    Private appisclosing As Boolean
    ''' <summary>
    ''' Fills every caption from the resources for the current UI culture. It is called once from
    ''' the constructor, so a later language change shows only after a restart.
    ''' </summary>
    Public Sub subSetupText()
        Me.Text = String.Format("{0} {1}, {2} database", modOEM.OEM.SoftwareName, My.Application.Info.Version, If(modKeyManagerSettings.KMFrontDeskSettings.DBIsAccess, "Microsoft Access", "SQL"))

        ' The label is widened to the image's own pixel width, so the logo is shown at its natural
        ' width.
        Dim imgLogo As Image = Image.FromFile($"{My.Application.Info.DirectoryPath}/OEM/BackgroundLogo.png")
        lblTopLogo.Width = imgLogo.Width
        lblTopLogo.BackgroundImage = imgLogo

        btnReadCard.Text = My.Resources.ReadCard
        BtnReplaceGuestCard.Text = My.Resources.ReplaceCard
        BtnDatabaseSetup.Text = My.Resources.DatabaseOptions
        ' Languages holds pairs of display name (Key) and culture code (Value). The saved code is
        ' looked up to get the name. If no pair matches, Find returns an empty pair and the text
        ' is left blank.
        btnLanguage.Text = modConstants.Languages.Find(Function(x) x.Value = modKeyManagerSettings.KMFrontDeskSettings.Language).Key

        ' Flag images are resources named "img" followed by the culture code, so every language in
        ' the list needs a matching image resource.
        btnLanguage.Image = DirectCast(My.Resources.ResourceManager.GetObject("img" & modConstants.Languages.Find(Function(x) x.Value = modKeyManagerSettings.KMFrontDeskSettings.Language).Value), Image)

        btnHelp.Text = My.Resources.Help
        BtnAbout.Text = My.Resources.About
        BtnManual.Text = My.Resources.Manual
        lblSiteOpened.Text = $"{My.Resources.Site}{vbCrLf}{My.Resources.strNone}"
        btnAboutDesktopReader.Text = My.Resources.About
        lblRoom.Text = If(Alrevo, My.Resources.AlrevoRoom, My.Resources.Room)
        lblDescription.Text = My.Resources.Description

        lblValidityStart.Text = My.Resources.repValidFrom
        lblValidityEnd.Text = My.Resources.repValidTo
        lblDaysFromNow.Text = $"{My.Resources.repDays} ({My.Resources.From} - {My.Resources.ToX})"

        lblTimeZone.Text = My.Resources.TimeZoneForOptionalAccess
        ' The combo is placed 10 pixels right of the label and stretches to 20 pixels short of the
        ' form's width. For example, a label at Left 12 with Width 200 and a form 800 wide gives
        ' Left 222 and Width 558.
        comboTimeZone.Left = lblTimeZone.Left + lblTimeZone.Width + 10
        comboTimeZone.Width = Me.Width - comboTimeZone.Left - 20
        lblGuestsOptionalDoorGroups.Text = $"{My.Resources.GuestOptionalAccess} {If(Alrevo, My.Resources.AlrevoDoors, My.Resources.Doors)}"
        colNameGroup.HeaderText = My.Resources.OptionalX
        colGroupNameOFF.HeaderText = My.Resources.Denied

        btnIssueCard.Text = My.Resources.IssueGuestCard

    End Sub
    ''' <summary>
    ''' Guest-card defaults copied from the system table at login. They set up the pickers and drive
    ''' the checks in btnIssueCard_Click.
    ''' </summary>
    Private DefaultStartHour As DateTime
    Private EnableStartHour As Boolean
    Private EnableFromDate As Boolean
    Private DefaultEndHour As DateTime
    Private EnableEndHour As Boolean
    Private GuestDefaultDays As Integer
    Private GuestMaxDays As Integer
    Private DescriptionIsMandatory As Boolean
    Private GuestDefaultTimeZone As Integer
    Private EnableGuestTimeZoneDoors As Boolean
    ''' <summary>
    ''' Comma-separated RedBr values of the optional door groups, used directly inside DataView "IN
    ''' (...)" filters. An empty value leaves the group grids unbound.
    ''' </summary>
    Private groupFilter As String
    Public Sub New()
        MyBase.New()
        ' This call is required by the designer.
        InitializeComponent()
        ' The reader list must exist before parsing, because the loop below calls Add on it.
        modOEM.OEM = New modOEM.myOEM() With {.USBReaders = New List(Of KeyValuePair(Of Byte, String))}

        Try
            'OEM info
            Dim arr() As String = IO.File.ReadAllLines($"{My.Application.Info.DirectoryPath}\OEM\Info.txt")
            Dim startindex, i, endindex As Integer
            Dim StringBroken() As String
            ' The Software block has a fixed layout: company two lines after the marker, web
            ' address three lines after, and the software name six lines after. If the marker is
            ' absent, FindIndex gives -1 and the lines are read from the top of the file.
            i = Array.FindIndex(arr, Function(x) x = "<Software>")

            modOEM.OEM.SoftwareName = arr(i + 6)
            modOEM.OEM.Company = arr(i + 2)
            ' Alrevo is set from the company line. It switches resource texts and the reader
            ' group list.
            Alrevo = OEM.Company = "Evdevex"
            modOEM.OEM.CompanyWeb = arr(i + 3)
            'reader USB
            startindex = Array.FindIndex(arr, Function(x) x = "<Desktop Readers>") + 1
            endindex = Array.FindIndex(arr, Function(x) x = "<End Desktop Readers>") - 1
            For i = startindex To endindex
                StringBroken = Split(arr(i), "|")
                ' CByte throws on a code that is not numeric or is above 255. The Catch below then
                ' skips every later step, including subSetupText.
                modOEM.OEM.USBReaders.Add(New KeyValuePair(Of Byte, String)(CByte(StringBroken(0)), StringBroken(1)))
            Next


            Dim lstDDgroups As New List(Of String)
            If Alrevo Then
                lstDDgroups.AddRange({My.Resources.AlrevoOffline, My.Resources.AlrevoPXP})
            Else
                'reader group list
                startindex = Array.FindIndex(arr, Function(x) x = "<Product groups>") + 1
                endindex = Array.FindIndex(arr, Function(x) x = "<End Product groups>") - 1
                For i = startindex To endindex
                    lstDDgroups.Add(arr(i))
                Next
            End If
            ' Under Alrevo, the two fixed resource names replace any group lines in the file.
            modOEM.OEM.ReaderGroups = lstDDgroups

            'languages
            For Each language In modConstants.Languages
                ' Every menu item shares one click handler. The handler finds the language again
                ' by comparing the item's text with the Key.
                btnLanguage.DropDownItems.Add(language.Key, DirectCast(My.Resources.ResourceManager.GetObject("img" & language.Value), Image), AddressOf LanguagesToolStripMenuItem_Click)
            Next

            subSetupText()

        Catch E As Exception
            MsgBox(Reflection.MethodBase.GetCurrentMethod.Name & ", Exception: ," & E.Message)
        End Try


    End Sub

    Private Sub frmMain_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' The help file name ends in the culture code, for example KMFDxx.chm for language xx. The
        ' English file is used when that file is absent.
        modOEM.HelpFile = $"{My.Application.Info.DirectoryPath}\OEM\Help\KMFD{modKeyManagerSettings.KMFrontDeskSettings.Language}.chm"
        If Not IO.File.Exists(modOEM.HelpFile) Then
            modOEM.HelpFile = $"{My.Application.Info.DirectoryPath}\OEM\Help\KMFDen.chm"
        End If

        ' With no settings file, the database setup opens first. That dialog can close the form
        ' and set appisclosing.
        If Not File.Exists(modConstants.SettingsFile) Then BtnDatabaseSetup_Click(Me, Nothing)

        If Not appisclosing Then

            ' The reader is created and hooked here and released in frmMain_Closing. EnableControl
            ' is called right away so the button shows the state at start-up, not only after the
            ' first USB event.
            modVarijabli.USBReader = New DesktopReader.Reader
            AddHandler modVarijabli.USBReader.USBEvent, New DesktopReader.Reader.USBEventEventHandler(AddressOf Me.USBEventHandler)
            EnableControl(modVarijabli.USBReader.AttachedDevice)

            BtnOpenSite_Click(Me, Nothing)

        End If

    End Sub

    Private Sub frmMain_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        ' The flag is raised first so the handlers that check it stop. Settings are then saved and
        ' the site is closed before the SQL connection.
        appisclosing = True
        modKeyManagerSettings.SaveSettings()
        modFunkcii.CloseSite(KMFrontDeskSettings.DBIsAccess)
        If Not KMFrontDeskSettings.DBIsAccess Then
            CloseSQLConnection()
        End If

        If Not modVarijabli.USBReader Is Nothing Then
            ' Unhooking before Dispose stops USB events from reaching the form while it closes.
            RemoveHandler modVarijabli.USBReader.USBEvent, New DesktopReader.Reader.USBEventEventHandler(AddressOf Me.USBEventHandler)
            modVarijabli.USBReader.Dispose()
            modVarijabli.USBReader = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Called only from Load. A failed SQL connection opens the database setup, which closes the
    ''' form when SQL is in use; the appisclosing check then stops the login.
    ''' </summary>
    Private Sub BtnOpenSite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try

            If Not KMFrontDeskSettings.DBIsAccess Then
                If Not OpenSQLConnection() Then BtnDatabaseSetup_Click(Me, Nothing)
                If appisclosing Then Exit Sub
            End If
            Dim frmlogin As New frmLogin
            If frmlogin.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Each setting is a row of gdtSistem found by its key, with the value in column
                ' Value1. A missing key row makes Find return Nothing and the access throws, which
                ' the Catch reports.
                modDatabase.LoadSiteTables()

                modVarijabli.LoggedSite.HotelMode = CBool(modDatabase.gdtSistem.Rows.Find("HotelMode").Item("Value1"))

                ' The comma list is turned into a byte array. For example, "1,2,3" gives {1, 2,
                ' 3}. Any part above 255 or not numeric throws.
                HEP = Array.ConvertAll(Split(modDatabase.gdtSistem.Rows.Find("HEP").Item("Value1").ToString, ","), Function(x) CByte(x))

                ' The code is stored both as UInt16 and as its BitConverter bytes, which are
                ' little-endian on Windows. For example, 513 (&H0201) gives {&H01, &H02}.
                modVarijabli.LoggedSite.ProjectCode = BitConverter.GetBytes(CType(modDatabase.gdtSistem.Rows.Find("ProjectCode").Item("Value1").ToString, UInt16))
                modVarijabli.LoggedSite.ProjectCodeUint = CUShort(modDatabase.gdtSistem.Rows.Find("ProjectCode").Item("Value1").ToString.ToString)

                btnIssueCard.Enabled = True
                btnReadCard.Enabled = True
                BtnReplaceGuestCard.Enabled = True
                BtnDatabaseSetup.Visible = False

                CardSector = CType(modDatabase.gdtSistem.Rows.Find("Card Sector").Item("Value1"), Byte)

                DefaultStartHour = Convert.ToDateTime(modDatabase.gdtSistem.Rows.Find("GuestStartHour").Item("Value1").ToString)
                EnableStartHour = CBool(modDatabase.gdtSistem.Rows.Find("EnableGuestStartHourChange").Item("Value1"))
                EnableFromDate = CBool(modDatabase.gdtSistem.Rows.Find("EnableGuestFromDate").Item("Value1"))
                DefaultEndHour = Convert.ToDateTime(modDatabase.gdtSistem.Rows.Find("GuestEndHour").Item("Value1").ToString)
                EnableEndHour = CBool(modDatabase.gdtSistem.Rows.Find("EnableGuestEndHourChange").Item("Value1"))
                GuestDefaultDays = CInt(modDatabase.gdtSistem.Rows.Find("GuestDefaultDays").Item("Value1"))
                GuestMaxDays = CInt(modDatabase.gdtSistem.Rows.Find("GuestMaxDays").Item("Value1"))
                DescriptionIsMandatory = CBool(modDatabase.gdtSistem.Rows.Find("GuestDescription").Item("Value1"))
                GuestDefaultTimeZone = CInt(modDatabase.gdtSistem.Rows.Find("GuestDefaultTimeZone").Item("Value1"))
                EnableGuestTimeZoneDoors = CBool(modDatabase.gdtSistem.Rows.Find("EnableGuestTimeZoneDoors").Item("Value1"))

                groupFilter = modDatabase.gdtSistem.Rows.Find("GuestOptionalDoorGroups").Item("Value1").ToString
                ' The system table is released here, so every value needed from it must be read
                ' above.
                modDatabase.gdtSistem = Nothing

                If DescriptionIsMandatory Then
                    Me.lblDescription.Text &= " *"
                End If

                dtpDateFrom.Value = Now.Date
                ' When the start hour may be changed, the current time is offered. Otherwise the
                ' fixed default start hour is shown, and the picker is disabled below.
                dtpTimeFrom.Value = If(EnableStartHour, Now, DefaultStartHour)
                dtpTimeTo.Value = DefaultEndHour
                ' Only the date part of this value is used, both for the day count and when the
                ' card is issued.
                dtpDateTo.Value = Now.AddDays(GuestDefaultDays)

                dtpTimeFrom.Enabled = EnableStartHour
                dtpDateFrom.Enabled = EnableFromDate
                dtpTimeTo.Enabled = EnableEndHour

                ' Quick-day buttons with numeric text above GuestMaxDays are hidden. For example,
                ' with 14, buttons 15 to 30 disappear. At 31 or more the loop is skipped and every
                ' button stays as designed.
                If GuestMaxDays < 31 Then
                    For Each btn As Button In flpValues.Controls.OfType(Of Button)
                        If IsNumeric(btn.Text) Then btn.Visible = CInt(btn.Text) <= GuestMaxDays
                    Next
                End If

                ' Only doors with DoorType 1 are offered as rooms. RedBr becomes the value stored
                ' on the card and Name the shown text.
                ComboDoors.DataSource = New BindingSource(New DataView(gdtDoors, "DoorType = 1", "", DataViewRowState.CurrentRows), Nothing)
                ComboDoors.ValueMember = "RedBr"
                ComboDoors.DisplayMember = "Name"

                comboTimeZone.DataSource = New BindingSource(gdtTimeZones, Nothing)
                comboTimeZone.SelectedValue = GuestDefaultTimeZone
                comboTimeZone.Enabled = EnableGuestTimeZoneDoors

                If groupFilter.Length > 0 Then
                    dgvGroups.AutoGenerateColumns = False
                    ' Both grids view the same table and are split by SelectedX. When SelectedX
                    ' changes on a row, the DataView filters re-evaluate and the row moves to the
                    ' other grid. With groupFilter "2,4" this filter reads "(RedBr IN (2,4)) AND
                    ' (SelectedX = TRUE)".
                    dgvGroups.DataSource = New BindingSource(New DataView(gdtDoorGroups, $"(RedBr IN ({groupFilter})) AND (SelectedX = TRUE)", "Name ASC", DataViewRowState.CurrentRows), Nothing)
                    dgvGroupsOFF.AutoGenerateColumns = False
                    dgvGroupsOFF.DataSource = New BindingSource(New DataView(gdtDoorGroups, $"(RedBr IN ({groupFilter})) AND (SelectedX = FALSE)", "Name ASC", DataViewRowState.CurrentRows), Nothing)
                End If
            End If

        Catch ex As Exception
            MsgBox(Reflection.MethodBase.GetCurrentMethod.Name & ", Exception: ," & ex.Message)
        End Try

    End Sub

    Private Sub btnReadSystemCard_Click(sender As System.Object, e As System.EventArgs) Handles btnReadCard.Click
        Me.ToolStripMain.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        ' The toolbar is disabled and the wait cursor shown while the synchronous read runs, so no
        ' other action can start in the meantime.
        modReadCardData.ReadCardData()
        Me.Cursor = Cursors.Default
        Me.ToolStripMain.Enabled = True

    End Sub

    Private Sub BtnReplaceGuestCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReplaceGuestCard.Click
        Dim frmReplace As New frmReplaceGuestCard
        frmReplace.ShowDialog(Me)
    End Sub


    Private Sub BtnDatabaseSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDatabaseSetup.Click

        ' The database type is captured before the dialog so the setup can tell whether it
        ' changed. With SQL, the form always restarts after the dialog. With Access, it restarts
        ' only when the type was switched. The old type decides how the site and connection are
        ' closed.
        Dim DBisAccess As Boolean = modKeyManagerSettings.KMFrontDeskSettings.DBIsAccess
        Dim frmDBsetup As New frmDatabaseSetup
        frmDBsetup.ShowDialog(Me)

        If Not DBisAccess OrElse DBisAccess <> modKeyManagerSettings.KMFrontDeskSettings.DBIsAccess Then
            MsgBox(My.Resources.RestartApp)
            SaveSettings()
            CloseSite(DBisAccess)
            If Not DBisAccess Then
                CloseSQLConnection()
            End If
            Me.Close()

        End If

    End Sub

    Private Sub LanguagesToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ' The clicked item's text is matched to a Key. The pair's Value becomes the saved language
        ' and the UI culture. Texts already on the form are not reset here, hence the restart
        ' message.
        Dim newlang As KeyValuePair(Of String, String) = Languages.Find(Function(x) x.Key = DirectCast(sender, System.Windows.Forms.ToolStripMenuItem).Text)
        btnLanguage.Text = newlang.Key
        btnLanguage.Image = DirectCast(My.Resources.ResourceManager.GetObject($"img{newlang.Value}"), Image)
        KMFrontDeskSettings.Language = newlang.Value
        My.Application.ChangeUICulture(KMFrontDeskSettings.Language)

        MsgBox(My.Resources.RestartApp)
    End Sub

    Private Sub BtnAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAbout.Click
        Dim frmAbout As New frmAbout
        frmAbout.ShowDialog(Me)
    End Sub

    Private Sub BtnManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnManual.Click
        modFunkcii.ShowHelp(Me, "cards")
    End Sub

    Private Sub dtpDateFrom_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDateFrom.ValueChanged, dtpDateTo.ValueChanged
        ' Handles both date pickers, so the day count beside them follows either change.
        Me.lblDays.Text = DateDiff(DateInterval.Day, dtpDateFrom.Value.Date, dtpDateTo.Value.Date).ToString
    End Sub

    Private Sub ButtonDays_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button0.Click, Button1.Click, Button2.Click, Button3.Click, Button4.Click, Button5.Click, Button6.Click, Button7.Click, Button8.Click, Button9.Click _
                                                                                                        , Button10.Click, Button11.Click, Button12.Click, Button13.Click, Button14.Click, Button15.Click, Button16.Click, Button17.Click, Button18.Click, Button19.Click _
                                                                                                        , Button20.Click, Button21.Click, Button22.Click, Button23.Click, Button24.Click, Button25.Click, Button26.Click, Button27.Click, Button28.Click, Button29.Click _
                                                                                                        , Button30.Click

        ' Every quick-day button's text is its number of days. For example, Button7 sets the end
        ' to the start date plus 7 days.
        dtpDateTo.Value = dtpDateFrom.Value.AddDays(CInt(DirectCast(sender, Button).Text))

    End Sub

    Private Sub dgvGroups_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvGroups.CellMouseClick
        If 0 <= e.RowIndex AndAlso e.RowIndex <= 4294967294L Then
            If e.ColumnIndex = colGroupSelectOFF.Index Then
                ' A click in the OFF-select column of the allowed grid sets SelectedX False on the
                ' table row found by its RedBr key. The grid filter then moves the row to the
                ' denied grid.
                gdtDoorGroups.Rows.Find(CInt(dgvGroups(ColRedBrGroup.Index, e.RowIndex).Value)).Item("SelectedX") = False
            End If
        End If
    End Sub

    Private Sub dgvGroupsOFF_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvGroupsOFF.CellMouseClick
        If 0 <= e.RowIndex AndAlso e.RowIndex <= 4294967294L Then
            If e.ColumnIndex = colGroupSelectON.Index Then
                ' The reverse of dgvGroups_CellMouseClick: the row is marked selected and moves
                ' back to the allowed grid.
                gdtDoorGroups.Rows.Find(CInt(dgvGroupsOFF(ColRedBrGroupOFF.Index, e.RowIndex).Value)).Item("SelectedX") = True
            End If
        End If
    End Sub

    Private Sub dgvGroups_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvGroups.CellDoubleClick
        If 0 <= e.RowIndex AndAlso e.RowIndex <= 4294967294L Then
            Dim x As String = $"{vbCrLf}{If(Alrevo, My.Resources.AlrevoDoors, My.Resources.Doors)}"
            ' Lists the names of all doors whose DoorGroup equals the clicked group's RedBr, under
            ' a heading that starts on a new line.
            For Each row As DataRow In gdtDoors.Select($"DoorGroup = {dgvGroups(ColRedBrGroup.Index, e.RowIndex).Value}")
                x &= $"{vbCrLf}{row("Name")}"
            Next
            MsgBox(x)
        End If
    End Sub


    Private Sub dgvGroupsOFF_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvGroupsOFF.CellDoubleClick
        If 0 <= e.RowIndex AndAlso e.RowIndex <= 4294967294L Then
            Dim x As String = $"{vbCrLf}{If(Alrevo, My.Resources.AlrevoDoors, My.Resources.Doors)}"
            For Each row As DataRow In gdtDoors.Select($"DoorGroup = {dgvGroupsOFF(ColRedBrGroupOFF.Index, e.RowIndex).Value}")
                x &= $"{vbCrLf}{row("Name")}"
            Next
            MsgBox(x)
        End If
    End Sub

    Private Sub btnAllGroups_Click(sender As Object, e As EventArgs) Handles btnAllGroups.Click
        ' Only groups inside groupFilter are selected. Clearing, by contrast, resets SelectedX on
        ' every row of the table.
        If String.IsNullOrEmpty(groupFilter) Then Exit Sub
        For Each row As DataRow In gdtDoorGroups.Select($"RedBr IN ({groupFilter})")
            row.Item("SelectedX") = True
        Next
    End Sub

    Private Sub btnClearGroups_Click(sender As Object, e As EventArgs) Handles btnClearGroups.Click
        If gdtDoorGroups Is Nothing Then Exit Sub
        For Each row As DataRow In gdtDoorGroups.Rows
            row.Item("SelectedX") = False
        Next
    End Sub

    Private Sub btnIssueCard_Click(sender As Object, e As EventArgs) Handles btnIssueCard.Click
        Try

            If DescriptionIsMandatory Then
                If txtDescription.Text.Length = 0 Then
                    MsgBox(My.Resources.FillGuestDescription)
                    txtDescription.Focus()
                    Exit Sub
                End If
            End If

            ' When the start date cannot be edited, it is reset to today, so a form left open past
            ' midnight does not use the login day.
            If Not EnableFromDate Then
                dtpDateFrom.Value = Now.Date
            End If
            ' DateDiff with DateInterval.Day counts whole 24-hour spans, so the dates alone are
            ' compared, as in the day count beside them. An end on the same day gives 0 and is
            ' allowed. A negative count means the end is before the start. Anything above
            ' GuestMaxDays is refused.
            Dim rzlikaDeni As Long = DateAndTime.DateDiff(DateInterval.Day, dtpDateFrom.Value.Date, dtpDateTo.Value.Date)
            If rzlikaDeni < 0 Then
                MessageBox.Show(My.Resources.StartIsAfterEnd, btnIssueCard.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            ElseIf rzlikaDeni > GuestMaxDays Then
                MessageBox.Show($"{My.Resources.ValidityOverMaxDays} ({GuestMaxDays}).", btnIssueCard.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' When no card is read, IsCard is False and the method returns without a message of
            ' its own.
            Dim IDinfo As CardIDDetails = modDesktopReaderFunctions.GetCardID(False, True)

            If Not IDinfo.IsCard Then
                Exit Sub
            Else

                ' Only cards already in gdtCards, found by their ID string as key, can be issued
                ' as guest cards.
                Dim CardRow As DataRow = modDatabase.gdtCards.Rows.Find(IDinfo.IDString)
                If CardRow Is Nothing Then
                    MsgBox(My.Resources.CardIsNotGuestCard)
                    Exit Sub
                Else
                    CardRow.Item("Options1") = 9
                    CardRow.Item("Detail1") = txtDescription.Text
                    ' The date is combined with the picker's time of day in whole minutes. CInt
                    ' rounds the total, so 14:30:40 (870.67 minutes) becomes 871 minutes, which is
                    ' 14:31.
                    CardRow.Item("ValidStart") = DateAndTime.DateSerial(dtpDateFrom.Value.Year, dtpDateFrom.Value.Month, dtpDateFrom.Value.Day).AddMinutes(CInt(dtpTimeFrom.Value.TimeOfDay.TotalMinutes))
                    CardRow.Item("ValidEnd") = DateAndTime.DateSerial(dtpDateTo.Value.Year, dtpDateTo.Value.Month, dtpDateTo.Value.Day).AddMinutes(CInt(dtpTimeTo.Value.TimeOfDay.TotalMinutes))
                    CardRow.Item("GuestRooms") = ComboDoors.SelectedValue.ToString
                    CardRow.Item("TZ") = CInt(comboTimeZone.SelectedValue)

                    Dim selectedGroups As New List(Of Integer)
                    For Each row As DataRow In gdtDoorGroups.Rows
                        If CBool(row.Item("SelectedX")) Then
                            selectedGroups.Add(CInt(row.Item("RedBr")))
                        End If
                    Next
                    ' Remove drops the first value equal to 0, not the item at index 0. The rest
                    ' is joined, for example to "3,5,8".
                    selectedGroups.Remove(0)
                    CardRow.Item("DoorGroups") = Join(Array.ConvertAll(selectedGroups.ToArray, Function(x) x.ToString), ",")
                    If Not WriteUserCard(CardRow, "00000000000000") Then
                        ' A failed write undoes every field set above, so the row matches its
                        ' state before this attempt.
                        CardRow.RejectChanges()
                        Exit Sub
                    End If

                    If Not modDatabase.fnDatabaseUpdate(modDatabase.gdtCards, modDatabase.gACC_DA_Cards, modDatabase.gSQL_DA_Cards) Then
                        MsgBox(My.Resources.FailToUpdateDatabase)
                    Else
                        ' The log is written only after the database update succeeds. It records
                        ' room, description and end date and time against the card ID.
                        modDatabase.subWriteProgramLog(1006, $"{ComboDoors.Text} >> {txtDescription.Text} >> {dtpDateTo.Value:yyyy.MM.dd} {dtpTimeTo.Value:HH:mm}", IDinfo.IDString)
                        MsgBox(My.Resources.CardCreated)
                    End If
                End If

            End If

        Catch ex As Exception
            MsgBox(Reflection.MethodBase.GetCurrentMethod.Name & ", Exception: ," & ex.Message)
        End Try

    End Sub


    Private Sub btnAboutDesktopReader_Click(sender As System.Object, e As System.EventArgs) Handles btnAboutDesktopReader.Click

        Try
            Dim readertype As Integer = modVarijabli.USBReader.AttachedDevice
            If readertype = 255 Then Exit Sub

            ' The device name is looked up by reader code in the OEM list. An unknown code gives
            ' an empty pair, so the name is blank.
            Dim msg As String = $"{My.Resources.Device}: {modOEM.OEM.USBReaders.Find(Function(x) x.Key = readertype).Value}{vbCrLf}{My.Resources.Firmware}: {modVarijabli.USBReader.AttachedDeviceVersion}{vbCrLf}{My.Resources.SupportedCards}: Mifare Classic 1K, 4K"
            If readertype <> 30 Then
                ' Desfire support is shown only for firmware 2.0 or later, and never for reader
                ' type 30.
                If Version.Parse(modVarijabli.USBReader.AttachedDeviceVersion) >= System.Version.Parse("2.0") Then
                    msg &= ", Desfire EV1, EV2"
                End If
            End If

            MessageBox.Show(msg, modOEM.OEM.SoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            MessageBox.Show($"{Reflection.MethodBase.GetCurrentMethod.Name}, Exception: {ex.Message}", modOEM.OEM.SoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub TimerColck_Tick(sender As System.Object, e As System.EventArgs) Handles TimerColck.Tick
        labelClock.Text = Format(Now, "HH:mm:ss dddd, dd MMMM")
    End Sub

#Region "Reader"

    Public Sub USBEventHandler(sender As Object, e As DesktopReader.USBEventArgs)
        ' Every attach or detach reported by the reader passes its device code to EnableControl,
        ' the same method Load calls at start-up.
        EnableControl(e.device)
    End Sub
    Public Sub EnableControl(readertype As Integer)
        Try
            If readertype = 255 Then
                'no devices
                btnUSBReader.Text = My.Resources.DesktopReaderNotFound
                btnUSBReader.Image = Nothing
                btnAboutDesktopReader.Visible = False
            Else
                btnUSBReader.Text = ""
                btnUSBReader.Image = DirectCast(My.Resources.ResourceManager.GetObject("imgDesktopReader_" & readertype.ToString), Image)

                ' Firmware files are named p{type}_v{version}.xhc in a folder named after the
                ' reader type. The About button is shown only when at least one such file exists.
                Dim firmwaredirectory As String = $"{My.Application.Info.DirectoryPath}\Firmware\{readertype}"
                If System.IO.Directory.Exists(firmwaredirectory) Then
                    Dim FileList() As String = System.IO.Directory.GetFiles($"{firmwaredirectory}\", $"p{readertype}_v*.xhc", IO.SearchOption.TopDirectoryOnly)
                    FileList = Array.ConvertAll(FileList, Function(x) Path.GetFileNameWithoutExtension(x))
                    If FileList.Count > 0 Then
                        btnAboutDesktopReader.Visible = True
                        btnUSBReader.BackColor = Color.White
                        For Each file As String In FileList
                            ' A file version newer than the attached firmware colours the button
                            ' light green. For example, with firmware 1.4, a file p12_v1.5 gives
                            ' 1.5 > 1.4. The button stays white when no file is newer.
                            If Version.Parse(modVarijabli.USBReader.AttachedDeviceVersion) < Version.Parse(Replace(file, $"p{readertype}_v", "")) Then
                                btnUSBReader.BackColor = Color.LightGreen
                                Exit For
                            End If
                        Next
                    Else
                        btnAboutDesktopReader.Visible = False
                    End If
                Else
                    btnAboutDesktopReader.Visible = False
                End If

            End If

        Catch e As Exception
            System.Windows.Forms.MessageBox.Show($"{Reflection.MethodBase.GetCurrentMethod.Name}, Exception: {e.Message}", modOEM.OEM.SoftwareName, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

End Class
