''' <summary>
''' Edits holiday periods in a grid bound to a DataTable and saves the changes to the database. The
''' constructor localizes the captions and adds two calendar columns bound to the table's
''' HolidayStart and HolidayEnd fields. Load picks the data source, either a shared in-memory table
''' or a query, depending on the database setting. The template button overwrites the first 16 grid
''' rows from a built-in country list, stamping each day and month into the current year. Save
''' pushes any pending grid edit into the table, then hands the table to fnDatabaseUpdate.
''' </summary>
Public Class frmHolidays

    Dim ColStart As modCustomControls.CalendarColumn
    Dim ColStop As modCustomControls.CalendarColumn
    Dim dtHolidays As DataTable

    ''' <summary>
    ''' One template entry: a named day-and-month range with no year. EnableHoliday is False
    ''' whenever an initializer leaves it out, as in the "H nn" filler entries.
    ''' </summary>
    Structure stHolidays
        Public HolName As String
        Public StartDay As Integer
        Public StopDay As Integer
        Public StartMonth As Integer
        Public StopMonth As Integer
        Public EnableHoliday As Boolean
    End Structure

    ''' <summary>
    ''' Each template list holds exactly 16 entries, because btnTemplate_Click reads indexes 0 to 15
    ''' unchecked. Moving-feast days are fixed numbers here and are not recomputed for other years.
    ''' </summary>
    Dim HolidayGerman As New List(Of stHolidays) From {
            New stHolidays With {.HolName = "Neujahrstag", .StartDay = 1, .StartMonth = 1, .StopDay = 1, .StopMonth = 1, .EnableHoliday = True},
            New stHolidays With {.HolName = "Heilige Drei Könige", .StartDay = 6, .StartMonth = 1, .StopDay = 6, .StopMonth = 1, .EnableHoliday = True},
            New stHolidays With {.HolName = "Karfreitag", .StartDay = 14, .StartMonth = 4, .StopDay = 14, .StopMonth = 4, .EnableHoliday = True},
            New stHolidays With {.HolName = "Ostermontag", .StartDay = 17, .StartMonth = 4, .StopDay = 17, .StopMonth = 4, .EnableHoliday = True},
            New stHolidays With {.HolName = "Tag der Arbeit", .StartDay = 1, .StartMonth = 5, .StopDay = 1, .StopMonth = 5, .EnableHoliday = True},
            New stHolidays With {.HolName = "Christi Himmelfahrt", .StartDay = 25, .StartMonth = 5, .StopDay = 25, .StopMonth = 5, .EnableHoliday = True},
            New stHolidays With {.HolName = "Pfingstmontag", .StartDay = 5, .StartMonth = 6, .StopDay = 5, .StopMonth = 6, .EnableHoliday = True},
            New stHolidays With {.HolName = "Fronleichnam", .StartDay = 15, .StartMonth = 6, .StopDay = 15, .StopMonth = 6, .EnableHoliday = True},
            New stHolidays With {.HolName = "Augsburger Friedensfest", .StartDay = 8, .StartMonth = 8, .StopDay = 8, .StopMonth = 8, .EnableHoliday = True},
            New stHolidays With {.HolName = "Mariä Himmelfahrt", .StartDay = 15, .StartMonth = 8, .StopDay = 15, .StopMonth = 8, .EnableHoliday = True},
            New stHolidays With {.HolName = "Tag der Deutschen Einheit", .StartDay = 3, .StartMonth = 10, .StopDay = 3, .StopMonth = 10, .EnableHoliday = True},
            New stHolidays With {.HolName = "Reformationstag", .StartDay = 31, .StartMonth = 10, .StopDay = 31, .StopMonth = 10, .EnableHoliday = True},
            New stHolidays With {.HolName = "Allerheiligen", .StartDay = 1, .StartMonth = 11, .StopDay = 1, .StopMonth = 11, .EnableHoliday = True},
            New stHolidays With {.HolName = "Buß- und Bettag", .StartDay = 22, .StartMonth = 11, .StopDay = 22, .StopMonth = 11, .EnableHoliday = True},
            New stHolidays With {.HolName = "Erster Weihnachtsfeiertag", .StartDay = 25, .StartMonth = 12, .StopDay = 25, .StopMonth = 12, .EnableHoliday = True},
            New stHolidays With {.HolName = "Zweiter Weihnachtsfeiertag", .StartDay = 26, .StartMonth = 12, .StopDay = 26, .StopMonth = 12, .EnableHoliday = True}
        }
    ''' <summary>
    ''' The last four entries fill the list out to 16. They are disabled because they omit
    ''' EnableHoliday, and they carry 1 January only so that DateSerial gets a valid date.
    ''' </summary>
    Dim HolidayFrance As New List(Of stHolidays) From {
            New stHolidays With {.HolName = "Jour de l'an", .StartDay = 1, .StartMonth = 1, .StopDay = 1, .StopMonth = 1, .EnableHoliday = True},
            New stHolidays With {.HolName = "Lundi de Pâques", .StartDay = 1, .StartMonth = 4, .StopDay = 1, .StopMonth = 4, .EnableHoliday = True},
            New stHolidays With {.HolName = "Fête du premier mai", .StartDay = 1, .StartMonth = 5, .StopDay = 1, .StopMonth = 5, .EnableHoliday = True},
            New stHolidays With {.HolName = "Fête du huitième mai Or Jour de la Victoire 45", .StartDay = 8, .StartMonth = 5, .StopDay = 8, .StopMonth = 5, .EnableHoliday = True},
            New stHolidays With {.HolName = "Jour de l'Ascension, 40 days after Easter", .StartDay = 25, .StartMonth = 5, .StopDay = 25, .StopMonth = 5, .EnableHoliday = True},
            New stHolidays With {.HolName = "Lundi de Pentecôte", .StartDay = 5, .StartMonth = 6, .StopDay = 5, .StopMonth = 6, .EnableHoliday = True},
            New stHolidays With {.HolName = "Fête nationale", .StartDay = 14, .StartMonth = 7, .StopDay = 14, .StopMonth = 7, .EnableHoliday = True},
            New stHolidays With {.HolName = "Assomption", .StartDay = 15, .StartMonth = 8, .StopDay = 15, .StopMonth = 8, .EnableHoliday = True},
            New stHolidays With {.HolName = "La Toussaint", .StartDay = 1, .StartMonth = 11, .StopDay = 1, .StopMonth = 11, .EnableHoliday = True},
            New stHolidays With {.HolName = "Jour d'armistice", .StartDay = 11, .StartMonth = 11, .StopDay = 11, .StopMonth = 11, .EnableHoliday = True},
            New stHolidays With {.HolName = "Noël", .StartDay = 25, .StartMonth = 12, .StopDay = 25, .StopMonth = 12, .EnableHoliday = True},
            New stHolidays With {.HolName = "Deuxième jour de Noël", .StartDay = 26, .StartMonth = 12, .StopDay = 26, .StopMonth = 12, .EnableHoliday = True},
            New stHolidays With {.HolName = "H 13", .StartDay = 1, .StartMonth = 1, .StopDay = 1, .StopMonth = 1},
            New stHolidays With {.HolName = "H 14", .StartDay = 1, .StartMonth = 1, .StopDay = 1, .StopMonth = 1},
            New stHolidays With {.HolName = "H 15", .StartDay = 1, .StartMonth = 1, .StopDay = 1, .StopMonth = 1},
            New stHolidays With {.HolName = "H 16", .StartDay = 1, .StartMonth = 1, .StopDay = 1, .StopMonth = 1}
        }

    ''' <summary>
    ''' Holland has eleven real holidays and five disabled fillers, which brings it to the same 16
    ''' entries.
    ''' </summary>
    Dim HolidayHolland As New List(Of stHolidays) From {
            New stHolidays With {.HolName = "Nieuwjaarsdag", .StartDay = 1, .StartMonth = 1, .StopDay = 1, .StopMonth = 1, .EnableHoliday = True},
            New stHolidays With {.HolName = "Goede vrijdag", .StartDay = 19, .StartMonth = 4, .StopDay = 19, .StopMonth = 4, .EnableHoliday = True},
            New stHolidays With {.HolName = "1e Paasdag", .StartDay = 21, .StartMonth = 4, .StopDay = 21, .StopMonth = 4, .EnableHoliday = True},
            New stHolidays With {.HolName = "2e Paasdag", .StartDay = 22, .StartMonth = 4, .StopDay = 22, .StopMonth = 4, .EnableHoliday = True},
            New stHolidays With {.HolName = "Koningsdag", .StartDay = 27, .StartMonth = 4, .StopDay = 27, .StopMonth = 4, .EnableHoliday = True},
            New stHolidays With {.HolName = "Bevrijdingsdag", .StartDay = 5, .StartMonth = 5, .StopDay = 5, .StopMonth = 5, .EnableHoliday = True},
            New stHolidays With {.HolName = "Hemelvaartsdag", .StartDay = 30, .StartMonth = 5, .StopDay = 30, .StopMonth = 5, .EnableHoliday = True},
            New stHolidays With {.HolName = "1e Pinksterdag", .StartDay = 9, .StartMonth = 6, .StopDay = 9, .StopMonth = 6, .EnableHoliday = True},
            New stHolidays With {.HolName = "2e Pinksterdag", .StartDay = 10, .StartMonth = 6, .StopDay = 10, .StopMonth = 6, .EnableHoliday = True},
            New stHolidays With {.HolName = "1e Kerstdag", .StartDay = 25, .StartMonth = 12, .StopDay = 25, .StopMonth = 12, .EnableHoliday = True},
            New stHolidays With {.HolName = "2e Kerstdag", .StartDay = 26, .StartMonth = 12, .StopDay = 26, .StopMonth = 12, .EnableHoliday = True},
            New stHolidays With {.HolName = "H 12", .StartDay = 1, .StartMonth = 1, .StopDay = 1, .StopMonth = 1},
            New stHolidays With {.HolName = "H 13", .StartDay = 1, .StartMonth = 1, .StopDay = 1, .StopMonth = 1},
            New stHolidays With {.HolName = "H 14", .StartDay = 1, .StartMonth = 1, .StopDay = 1, .StopMonth = 1},
            New stHolidays With {.HolName = "H 15", .StartDay = 1, .StartMonth = 1, .StopDay = 1, .StopMonth = 1},
            New stHolidays With {.HolName = "H 16", .StartDay = 1, .StartMonth = 1, .StopDay = 1, .StopMonth = 1}
        }

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Text = My.Resources.Holidays
        ' The name column shares its header text with the window title.
        colName.HeaderText = My.Resources.Holidays
        ColEnabled.HeaderText = My.Resources.EnabledX

        With dgvHolidays
            ' Turned off so that binding adds no column per table field. Only the designer columns
            ' and the two calendar columns below are shown, and they link to fields through
            ' DataPropertyName.
            .AutoGenerateColumns = False
            ' MinimumWidth keeps the date picker readable even when AllCells sizing would make the
            ' column narrower.
            ColStart = New modCustomControls.CalendarColumn With {
                .DataPropertyName = "HolidayStart",
                .HeaderText = My.Resources.From,
                .MinimumWidth = 120,
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            }

            ColStop = New modCustomControls.CalendarColumn With {
                .DataPropertyName = "HolidayEnd",
                .HeaderText = My.Resources.ToX,
                .MinimumWidth = 120,
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            }

            .Columns.AddRange(ColStart, ColStop)
        End With

        lblHolidayTemplate.Text = My.Resources.HolidayTemplates
        btnTemplate.Text = My.Resources.LoadX
        ' The resource text contains the placeholder "PXP", which is swapped for the second entry
        ' of OEM.ReaderGroups before display.
        lblInfo.Text = Replace(My.Resources.HolidaysInfo, "PXP", OEM.ReaderGroups(1))

        btnSave.Text = My.Resources.SaveX
        btnExit.Text = My.Resources.CloseX
    End Sub

    Private Sub frmHolidays_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' With Access the form edits the shared gdtHolidays in place, so unsaved changes show up
        ' wherever that table is used. Otherwise a fresh table is filled from the query.
        If KeyManagerSettings.DBIsAccess Then
            dtHolidays = gdtHolidays
        Else
            dtHolidays = fnSet_DA_Holidays("SELECT * From Holidays")
        End If
        ' Binding happens here rather than in the constructor because the source table is only
        ' chosen at load time.
        dgvHolidays.DataSource = dtHolidays

    End Sub

    Private Sub btnTemplate_Click(sender As Object, e As EventArgs) Handles btnTemplate.Click
        Dim lsHolidayTemplate As List(Of stHolidays)

        ' The match is on the exact combo text. Any other text, including an empty box, leaves the
        ' grid untouched.
        Select Case cbHolidayTemplate.Text
            Case "France"
                lsHolidayTemplate = HolidayFrance
            Case "Holland"
                lsHolidayTemplate = HolidayHolland
            Case "Deutschland"
                lsHolidayTemplate = HolidayGerman
            Case Else
                Exit Sub
        End Select


        With dgvHolidays
            ' This overwrites grid rows 0 to 15 one cell at a time, so the grid must already have
            ' at least 16 rows or an index exception is raised. Through the binding, the values
            ' reach dtHolidays but are not saved until btnSave_Click.
            For row = 0 To 15
                .Item(colName.Index, row).Value = lsHolidayTemplate(row).HolName
                .Item(ColEnabled.Index, row).Value = lsHolidayTemplate(row).EnableHoliday
                ' For example, the German Karfreitag entry becomes DateSerial(current year, 4,
                ' 14), which is 14 April of the year the button is pressed.
                .Item(ColStart.Index, row).Value = DateSerial(Now.Year, lsHolidayTemplate(row).StartMonth, lsHolidayTemplate(row).StartDay)
                .Item(ColStop.Index, row).Value = DateSerial(Now.Year, lsHolidayTemplate(row).StopMonth, lsHolidayTemplate(row).StopDay)
            Next
        End With
    End Sub
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Try
            With dgvHolidays
                ' Moving the current cell to another row ends the edit of the row being edited, so
                ' its typed values are written into dtHolidays before the update reads them. The
                ' jump back to row 0 commits an edit that was in row 15. This needs at least 16
                ' rows; with fewer, the error is caught below.
                .CurrentCell = .Rows(15).Cells(0)
                .CurrentCell = .Rows(0).Cells(0)
            End With
            ' The table is passed together with both the Access and the SQL adapters, and
            ' fnDatabaseUpdate decides which one to use.
            Call fnDatabaseUpdate(dtHolidays, gACC_DA_Holidays, gSQL_DA_Holidays)
            MsgBox(My.Resources.ChangesSaved)
        Catch ex As Exception
            ' The message starts with the reflected handler name, btnSave_Click, which shows where
            ' the failure happened.
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod().Name & ", Exception: ," & ex.Message)
        End Try
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        ' Closing does not save. Edits that were not saved stay only in the bound table.
        Me.Close()
    End Sub

    Private Sub dgvHolidays_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgvHolidays.RowsAdded
        ' This runs on every add, but only once the grid holds more than 16 rows. It then tints
        ' the first 16 rows with the tooltip background colour, which sets them apart from the
        ' extra rows.
        If dgvHolidays.Rows.Count > 16 Then
            For row = 0 To 15
                dgvHolidays.Rows(row).DefaultCellStyle.BackColor = SystemColors.Info
            Next
        End If
    End Sub

    Private Sub ButtonHelp_Click(sender As Object, e As EventArgs) Handles ButtonHelp.Click
        ' The "holidays" key selects this form's help topic.
        ShowHelp(Me, "holidays")
    End Sub
End Class
