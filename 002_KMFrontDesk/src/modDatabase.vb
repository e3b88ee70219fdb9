' Loads one site's tables into DataTables shared across the program, from either an OLE DB
' database file or a SqlClient connection. KMFrontDeskSettings.DBIsAccess picks which one on every
' call. On the SqlClient side OpenSQLConnection must succeed before LoadSiteTables; on the OLE DB
' side LoadSiteTables opens the site's file itself. LoadSiteTables then runs each fnSet_DA_
' routine, which fills its table and sets a primary key so callers can use Rows.Find. Only the
' Cards adapter (for fnDatabaseUpdate) and the ProgramLog adapter (holding the insert command that
' subWriteProgramLog rebuilds each call) stay set after loading. Most routines catch their own
' errors and show them in a message box naming the method, so callers may be left with an empty or
' partial table.
Imports System.Data.SqlClient
Module modDatabase
    'Database Connections
    Friend gACC_Connection As New OleDb.OleDbConnection
    ''' <summary>
    ''' gACC_Connection starts as an unconfigured object and is replaced by an opened one in
    ''' LoadSiteTables; gSQL_Connection is created by OpenSQLConnection, and each call to it
    ''' replaces the previous object.
    ''' </summary>
    Friend gSQL_Connection As SqlConnection

    'Data Adapters
    Friend gSQL_DA_Sistem As SqlDataAdapter
    ''' <summary>
    ''' For each table only the adapter for the active database kind is built; the other stays
    ''' Nothing. All but the Cards and ProgramLog adapters are set back to Nothing right after their
    ''' fill.
    ''' </summary>
    Friend gSQL_DA_Doors As SqlDataAdapter
    Friend gSQL_DA_DoorGroups As SqlDataAdapter
    Friend gSQL_DA_Cards As SqlDataAdapter
    Friend gSQL_DA_TimeZones As SqlDataAdapter
    Friend gsql_DA_ProgramLog As SqlDataAdapter

    Friend gACC_DA_Sistem As OleDb.OleDbDataAdapter
    Friend gACC_DA_Doors As OleDb.OleDbDataAdapter
    Friend gACC_DA_DoorGroups As OleDb.OleDbDataAdapter
    Friend gACC_DA_Cards As OleDb.OleDbDataAdapter
    Friend gACC_DA_TimeZones As OleDb.OleDbDataAdapter
    Friend gACC_DA_ProgramLog As OleDb.OleDbDataAdapter

    'Data Tables
    Friend gdtSistem As DataTable
    ''' <summary>
    ''' Each fnSet_DA_ routine assigns a new DataTable, so a reference taken before a reload keeps
    ''' pointing at the old table. The events, door types and program log tables are declared here
    ''' but not filled in this module.
    ''' </summary>
    Friend gdtDoors As DataTable
    Friend gdtDoorGroups As DataTable
    Friend gdtTimeZones As DataTable
    Friend gdtCards As DataTable
    Friend gdtEventsTable As DataTable
    Friend gdtDoorTypes As DataTable
    Friend gdtProgramLog As DataTable

    Friend Sub fnSet_DA_Sistem()
        Try
            ' Reloading discards every in-memory row and any pending change.
            gdtSistem = New DataTable
            If KMFrontDeskSettings.DBIsAccess Then
                gACC_DA_Sistem = New OleDb.OleDbDataAdapter("SELECT * FROM Sistem", gACC_Connection)
                gACC_DA_Sistem.Fill(gdtSistem)
                ' The adapter is dropped once filled, so this table cannot be written back through
                ' this module.
                gACC_DA_Sistem = Nothing
            Else
                gSQL_DA_Sistem = New SqlDataAdapter("SELECT * FROM Sistem", gSQL_Connection)
                gSQL_DA_Sistem.Fill(gdtSistem)
                gSQL_DA_Sistem = Nothing
            End If
            ' Keyed on Parameter so a setting row can be fetched with Rows.Find by its name.
            gdtSistem.PrimaryKey = New DataColumn() {gdtSistem.Columns("Parameter")}

        Catch e As Exception
            MsgBox(Reflection.MethodBase.GetCurrentMethod.Name & ", Exception: ," & e.Message)
        End Try
    End Sub
    Friend Sub fnSet_DA_Doors()
        ' Only these columns are loaded; the primary key needs RedBr and the two door-kind flags
        ' need DeviceModel.
        Dim SQLCommand As String = "SELECT RedBr, Name, DoorType, DeviceModel, DoorGroup, ExitPath, UZID FROM Doors"
        Try
            gdtDoors = New DataTable
            If KMFrontDeskSettings.DBIsAccess Then
                gACC_DA_Doors = New OleDb.OleDbDataAdapter(SQLCommand, gACC_Connection)
                gACC_DA_Doors.Fill(gdtDoors)
                gACC_DA_Doors = Nothing
            Else
                gSQL_DA_Doors = New SqlDataAdapter(SQLCommand, gSQL_Connection)
                gSQL_DA_Doors.Fill(gdtDoors)
                gSQL_DA_Doors = Nothing
            End If

            gdtDoors.PrimaryKey = New DataColumn() {gdtDoors.Columns("RedBr")}
            ' Marks the loaded rows Unchanged.
            gdtDoors.AcceptChanges()
            ' True when at least one door row has DeviceModel 1, 2 or 4; the next line does the
            ' same for 6, 7 or 8. Both flags are recomputed on every reload.
            haveXPRDoors = gdtDoors.Select("DeviceModel IN (1,2,4)").FirstOrDefault IsNot Nothing
            haveUZDoors = gdtDoors.Select("DeviceModel IN (6,7,8)").FirstOrDefault IsNot Nothing
        Catch e As Exception
            MsgBox(Reflection.MethodBase.GetCurrentMethod.Name & ", Exception: ," & e.Message)
        End Try
    End Sub
    Friend Sub fnSet_DA_DoorGroups()
        Try
            gdtDoorGroups = New DataTable
            If KMFrontDeskSettings.DBIsAccess Then
                gACC_DA_DoorGroups = New OleDb.OleDbDataAdapter("SELECT * FROM DoorGroups", gACC_Connection)
                gACC_DA_DoorGroups.Fill(gdtDoorGroups)
                gACC_DA_DoorGroups = Nothing
            Else
                gSQL_DA_DoorGroups = New SqlDataAdapter("SELECT * FROM DoorGroups", gSQL_Connection)
                gSQL_DA_DoorGroups.Fill(gdtDoorGroups)
                gSQL_DA_DoorGroups = Nothing
            End If
            ' SelectedX exists only in memory and is added before the key is set.
            AddSelectColumn(gdtDoorGroups)
            gdtDoorGroups.PrimaryKey = New DataColumn() {gdtDoorGroups.Columns("RedBr")}
            ' The row keyed 1 gets its display name from the resources instead of the stored name.
            ' If no such row exists, Find returns Nothing, the exception is caught and reported,
            ' and AcceptChanges below is skipped, so the SelectedX assignments stay marked as
            ' modified.
            gdtDoorGroups.Rows.Find(1)("Name") = My.Resources.DefaultX
            ' Accepting here stops the SelectedX values and the renamed row from counting as edits
            ' to save.
            gdtDoorGroups.AcceptChanges()
        Catch e As Exception
            MsgBox(Reflection.MethodBase.GetCurrentMethod.Name & ", Exception: ," & e.Message)
        End Try
    End Sub
    Friend Sub fnSet_DA_Cards()
        ' Only cards with Owner 1 are loaded, so gdtCards and every lookup against it cover just
        ' those cards.
        Dim gSQL As String = "SELECT RedBr, Detail1, ValidStart, ValidEnd, GuestRooms, Blacklisted, ReplacedBy, Replacing, Options1, TZ, DoorGroups FROM Cards WHERE Owner = 1"
        Try
            ' The table name is required because fnDatabaseFill_With_UTC_DateTime builds its
            ' schema query from it.
            gdtCards = New DataTable With {.TableName = "Cards"}
            If KMFrontDeskSettings.DBIsAccess Then
                ' OLE DB parameters bind by position, so the Parameters.Add calls below must
                ' follow the placeholders: the ten SET values in order, then RedBr for the WHERE
                ' clause.
                gACC_DA_Cards = New OleDb.OleDbDataAdapter(gSQL, gACC_Connection) With {.UpdateCommand = New OleDb.OleDbCommand("UPDATE Cards SET Detail1=?, ValidStart=?, ValidEnd=?, GuestRooms=?, Blacklisted=?, ReplacedBy=?, Replacing=?, Options1=?, TZ=?, DoorGroups=?  WHERE RedBr = @RedBr", gACC_Connection)}

                gACC_DA_Cards.UpdateCommand.Parameters.Add("@Detail1", OleDb.OleDbType.VarWChar, 80, "Detail1")
                gACC_DA_Cards.UpdateCommand.Parameters.Add("@ValidStart", OleDb.OleDbType.Date, 8, "ValidStart")
                gACC_DA_Cards.UpdateCommand.Parameters.Add("@ValidEnd", OleDb.OleDbType.Date, 8, "ValidEnd")
                ' Size -1 is given for both list columns, matching the SqlClient branch.
                gACC_DA_Cards.UpdateCommand.Parameters.Add("@GuestRooms", OleDb.OleDbType.VarChar, -1, "GuestRooms")
                gACC_DA_Cards.UpdateCommand.Parameters.Add("@Blacklisted", OleDb.OleDbType.Boolean, 0, "Blacklisted")
                gACC_DA_Cards.UpdateCommand.Parameters.Add("@ReplacedBy", OleDb.OleDbType.Char, 14, "ReplacedBy")
                gACC_DA_Cards.UpdateCommand.Parameters.Add("@Replacing", OleDb.OleDbType.Char, 14, "Replacing")
                gACC_DA_Cards.UpdateCommand.Parameters.Add("@Options1", OleDb.OleDbType.UnsignedTinyInt, 0, "Options1")
                gACC_DA_Cards.UpdateCommand.Parameters.Add("@TZ", OleDb.OleDbType.Integer, 0, "TZ")
                gACC_DA_Cards.UpdateCommand.Parameters.Add("@DoorGroups", OleDb.OleDbType.VarChar, -1, "DoorGroups")
                ' RedBr is bound to the row's Original version, so the WHERE clause still finds
                ' the stored row if RedBr was changed in memory.
                Dim p1 As OleDb.OleDbParameter = gACC_DA_Cards.UpdateCommand.Parameters.Add("@RedBr", OleDb.OleDbType.Char)
                p1.SourceColumn = "RedBr"
                p1.SourceVersion = DataRowVersion.Original
            Else
                ' SqlClient matches parameters by name, so the names below must match the command
                ' text, while their order is free.
                gSQL_DA_Cards = New SqlDataAdapter(gSQL, gSQL_Connection) With {.UpdateCommand = New SqlCommand("UPDATE Cards SET Detail1 = @Detail1, ValidStart = @ValidStart, ValidEnd = @ValidEnd, GuestRooms = @GuestRooms, Blacklisted=@Blacklisted, ReplacedBy=@ReplacedBy, Replacing=@Replacing, Options1=@Options1, TZ=@TZ, DoorGroups=@DoorGroups WHERE RedBr = @RedBr", gSQL_Connection)}
                gSQL_DA_Cards.UpdateCommand.Parameters.Add("@Detail1", SqlDbType.NVarChar, 80, "Detail1")
                gSQL_DA_Cards.UpdateCommand.Parameters.Add("@ValidStart", SqlDbType.DateTime, 8, "ValidStart")
                gSQL_DA_Cards.UpdateCommand.Parameters.Add("@ValidEnd", SqlDbType.DateTime, 8, "ValidEnd")
                gSQL_DA_Cards.UpdateCommand.Parameters.Add("@GuestRooms", SqlDbType.VarChar, -1, "GuestRooms")
                gSQL_DA_Cards.UpdateCommand.Parameters.Add("@Blacklisted", SqlDbType.Bit, 0, "Blacklisted")
                gSQL_DA_Cards.UpdateCommand.Parameters.Add("@ReplacedBy", SqlDbType.Char, 14, "ReplacedBy")
                gSQL_DA_Cards.UpdateCommand.Parameters.Add("@Replacing", SqlDbType.Char, 14, "Replacing")
                gSQL_DA_Cards.UpdateCommand.Parameters.Add("@Options1", SqlDbType.TinyInt, 0, "Options1")
                gSQL_DA_Cards.UpdateCommand.Parameters.Add("@TZ", SqlDbType.Int, 0, "TZ")
                gSQL_DA_Cards.UpdateCommand.Parameters.Add("@DoorGroups", SqlDbType.VarChar, -1, "DoorGroups")
                Dim p1 As SqlParameter = gSQL_DA_Cards.UpdateCommand.Parameters.Add("@RedBr", SqlDbType.Char)
                p1.SourceColumn = "RedBr"
                p1.SourceVersion = DataRowVersion.Original
            End If
            ' The helper lets DateTime columns be switched to UTC before any rows arrive; its
            ' Boolean result is not checked here.
            fnDatabaseFill_With_UTC_DateTime(gdtCards, gACC_DA_Cards, gSQL_DA_Cards)
            gdtCards.PrimaryKey = New DataColumn() {gdtCards.Columns("RedBr")}
        Catch e As Exception
            MsgBox(Reflection.MethodBase.GetCurrentMethod.Name & ", Exception: ," & e.Message)
        End Try
    End Sub
    Friend Sub fnSet_DA_TimeZones()
        Try
            gdtTimeZones = New DataTable
            If KMFrontDeskSettings.DBIsAccess Then
                gACC_DA_TimeZones = New OleDb.OleDbDataAdapter("SELECT * FROM TimeZones", gACC_Connection)
                gACC_DA_TimeZones.Fill(gdtTimeZones)
                gACC_DA_TimeZones = Nothing
            Else
                gSQL_DA_TimeZones = New SqlDataAdapter("SELECT * FROM TimeZones", gSQL_Connection)
                gSQL_DA_TimeZones.Fill(gdtTimeZones)
                gSQL_DA_TimeZones = Nothing
            End If

            gdtTimeZones.PrimaryKey = New DataColumn() {gdtTimeZones.Columns("RedBr")}
            ' Unlike DoorGroups, a missing row keyed 1 is tolerated: the table stays as loaded,
            ' with nothing to accept.
            Dim LocalRow As DataRow = gdtTimeZones.Rows.Find(1)
            If LocalRow IsNot Nothing Then
                LocalRow("Name") = My.Resources.Always
                gdtTimeZones.AcceptChanges()
            End If

        Catch e As Exception
            MsgBox(Reflection.MethodBase.GetCurrentMethod.Name & ", Exception: ," & e.Message)
        End Try
    End Sub
    Friend Sub fnSet_DA_ProgramLog()
        Try
            If KMFrontDeskSettings.DBIsAccess Then
                ' WHERE 1 = 0 never returns rows and no table is filled. The adapter only carries
                ' an InsertCommand tied to the connection, whose text and parameters
                ' subWriteProgramLog sets on each call.
                gACC_DA_ProgramLog = New OleDb.OleDbDataAdapter("SELECT * FROM ProgramLog WHERE 1 = 0", gACC_Connection) With {.InsertCommand = New OleDb.OleDbCommand("", gACC_Connection)}
            Else
                gsql_DA_ProgramLog = New SqlDataAdapter("SELECT * FROM ProgramLog WHERE 1 = 0", gSQL_Connection) With {.InsertCommand = New SqlCommand("", gSQL_Connection)}
            End If
        Catch e As Exception
            MsgBox(Reflection.MethodBase.GetCurrentMethod.Name & ", Exception: ," & e.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a string from the given values instead of the saved settings read by
    ''' GetSQLConnectionString. Example: IPAddress "srv", port "1433", security 1, timeout 15, empty
    ''' user and password gives "Data Source=srv,1433;Initial Catalog=KeyManager;Integrated
    ''' Security=True;Connect Timeout=15;".
    ''' </summary>
    Friend Function GetTestConnectionString(ByVal ServerType As Integer, ByVal timeout As Integer, ByVal userinstance As Boolean, ByVal port As String, ByVal IPAddress As String, ByVal security As Integer, ByVal SQLUser As String, ByVal SQLPassword As String) As String
        ' Server type 0 means the local SQLEXPRESS instance with a fixed login; only timeout and
        ' userinstance change that string.
        If ServerType = 0 Then
            Return "Data Source=.\SQLEXPRESS;Initial Catalog=KeyManager;Connect Timeout=" & timeout.ToString & If(userinstance = True, ";User Instance=True", "") & ";User ID=KeyManager;Password=YOUR_SQL_PASSWORD;"
        End If

        ' Security 1 and 2 add Integrated Security after the catalog, 3 adds Trusted_Connection
        ' after the timeout, and any other value adds neither. A timeout of 0 leaves out Connect
        ' Timeout, and an empty user or password leaves out that part.
        Return $"Data Source={IPAddress}{If(port = "", "", "," & port)}" &
               ";Initial Catalog=KeyManager" &
               If(security = 2, ";Integrated Security=SSPI",
                   If(security = 1, ";Integrated Security=True", "")) &
               If(timeout = 0, "", ";Connect Timeout=" & timeout.ToString) &
               $"{If(security = 3, ";Trusted_Connection=True", "")}" &
               $"{If(SQLUser = "", "", ";User ID=" & SQLUser)}" &
               $"{If(SQLPassword = "", "", ";Password=" & SQLPassword)}" &
               ";"
    End Function
    ''' <summary>
    ''' Builds a new connection from the saved settings and opens it. If opening fails, the error is
    ''' shown and False is returned.
    ''' </summary>
    Public Function OpenSQLConnection() As Boolean
        Try
            'Open SQL Connection
            gSQL_Connection = New SqlConnection() With {.ConnectionString = GetSQLConnectionString()}
            gSQL_Connection.Open()
            OpenSQLConnection = True
        Catch e As Exception
            MsgBox(Reflection.MethodBase.GetCurrentMethod.Name & ", Exception: ," & e.Message)
            OpenSQLConnection = False
        End Try
    End Function
    Public Sub CloseSQLConnection()
        Try
            ' Does nothing when no connection exists or it is not open, so repeated calls, or
            ' calls before opening, are harmless.
            If gSQL_Connection IsNot Nothing AndAlso gSQL_Connection.State = ConnectionState.Open Then gSQL_Connection.Close()
        Catch e As Exception
            MsgBox(Reflection.MethodBase.GetCurrentMethod.Name & ", Exception: ," & e.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The saved-settings form of GetTestConnectionString. It always writes Connect Timeout, even
    ''' when SQLTimeout is 0.
    ''' </summary>
    Public Function GetSQLConnectionString() As String
        If KMFrontDeskSettings.SQLEngine = 0 Then
            Return "Data Source=.\SQLEXPRESS;" &
                "Initial Catalog=KeyManager;" &
                "Connect Timeout=" & KMFrontDeskSettings.SQLTimeout & If(KMFrontDeskSettings.SQLUserInstance = True, ";User Instance=True", "") &
                ";User ID=KeyManager;Password=YOUR_SQL_PASSWORD;"
        Else
            ' The port is appended after a comma only when set. SQLSecurity maps as in
            ' GetTestConnectionString: 1 gives Integrated Security=True, 2 gives SSPI, 3 gives
            ' Trusted_Connection, anything else adds nothing.
            Return $"{If(KMFrontDeskSettings.SQLServerPort = "", "Data Source=" & KMFrontDeskSettings.SQLServerIPAddress, "Data Source=" & KMFrontDeskSettings.SQLServerIPAddress & "," & KMFrontDeskSettings.SQLServerPort)}" &
                ";Initial Catalog=KeyManager" &
                $"{If(KMFrontDeskSettings.SQLSecurity = 0, "", If(KMFrontDeskSettings.SQLSecurity = 1, ";Integrated Security=True", If(KMFrontDeskSettings.SQLSecurity = 2, ";Integrated Security=SSPI", "")))}" &
                ";Connect Timeout=" & KMFrontDeskSettings.SQLTimeout.ToString &
                $"{If(KMFrontDeskSettings.SQLSecurity = 3, ";Trusted_Connection=True", "")}" &
                $"{If(KMFrontDeskSettings.SQLUserID = "", "", ";User ID=" & KMFrontDeskSettings.SQLUserID)}" &
                $"{If(KMFrontDeskSettings.SQLUserPassword = "", "", ";Password=" & KMFrontDeskSettings.SQLUserPassword)}" &
                ";"
        End If
    End Function
    ''' <summary>
    ''' Opens the site's file for the OLE DB kind, then loads every table; each loader catches its
    ''' own errors, so one failing table does not stop the rest. No connection is opened here for
    ''' SqlClient, so OpenSQLConnection must run first. fnSet_DA_ProgramLog must run before
    ''' subWriteProgramLog is used.
    ''' </summary>
    Friend Sub LoadSiteTables()
        'Open Connection
        If KMFrontDeskSettings.DBIsAccess Then
            ' The file sits in the Database folder under the application directory and is named
            ' after LoggedSite.SiteName with an .accdb extension.
            Dim gACC_ConnectionString As String = $"Provider=Microsoft.ACE.OLEDB.12.0;Data Source={My.Application.Info.DirectoryPath}\Database\{LoggedSite.SiteName}.accdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
            gACC_Connection = New OleDb.OleDbConnection() With {.ConnectionString = gACC_ConnectionString}
            ' This call is not inside a Try, so a failure to open reaches the caller and no table
            ' is loaded.
            gACC_Connection.Open()
        End If

        'Load Tables
        fnSet_DA_Sistem()
        fnSet_DA_Doors()
        fnSet_DA_DoorGroups()
        fnSet_DA_Cards()
        fnSet_DA_TimeZones()
        fnSet_DA_ProgramLog()
    End Sub
    ''' <summary>
    ''' Fills tabela in two passes. Both adapters are passed, but only the one matching DBIsAccess
    ''' is used, so the other may be Nothing.
    ''' </summary>
    Friend Function fnDatabaseFill_With_UTC_DateTime(ByRef tabela As DataTable, ByRef adapterAccess As OleDb.OleDbDataAdapter, ByRef adapterSQL As SqlDataAdapter) As Boolean
        Try
            If KMFrontDeskSettings.DBIsAccess Then
                Dim SelectCommand As String = adapterAccess.SelectCommand.CommandText
                ' The first pass runs a schema-only query on tabela.TableName, which creates the
                ' columns with no rows. Because it selects every column of the table, columns
                ' outside the adapter's own query also appear and hold DBNull after the second
                ' pass.
                adapterAccess.SelectCommand.CommandText = "SELECT * FROM " & tabela.TableName & " WHERE 1 = 0"
                adapterAccess.Fill(tabela)
                For Each col As DataColumn In tabela.Columns
                    ' DateTimeMode is set while the table is empty because a column already
                    ' holding rows cannot be switched to Utc.
                    If col.DataType Is System.Type.GetType(" System.DateTime") Then col.DateTimeMode = DataSetDateTime.Utc
                Next
                ' Restoring the text makes the second pass, and any later fill, use the adapter's
                ' own column list and WHERE clause.
                adapterAccess.SelectCommand.CommandText = SelectCommand
                adapterAccess.Fill(tabela)
            Else
                Dim SelectCommand As String = adapterSQL.SelectCommand.CommandText
                adapterSQL.SelectCommand.CommandText = " SELECT * FROM " & tabela.TableName & " WHERE 1 = 0"
                adapterSQL.Fill(tabela)
                For Each col As DataColumn In tabela.Columns
                    If col.DataType Is System.Type.GetType(" System.DateTime") Then col.DateTimeMode = DataSetDateTime.Utc
                Next
                adapterSQL.SelectCommand.CommandText = SelectCommand
                adapterSQL.Fill(tabela)
            End If

            ' After the message box, False tells the caller that a fill or the mode change failed.
            Return True
        Catch e As Exception
            MsgBox(Reflection.MethodBase.GetCurrentMethod.Name & ", Exception: ," & e.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Saves tabela's pending changes through the adapter for the active kind, using its
    ''' UpdateCommand as built for Cards, then accepts all changes. On failure the message shows the
    ''' time of day and table name, AcceptChanges is skipped, and False is returned, so rows not yet
    ''' written stay pending.
    ''' </summary>
    Friend Function fnDatabaseUpdate(ByRef tabela As DataTable, ByRef adapterAccess As OleDb.OleDbDataAdapter, ByRef adapterSQL As SqlDataAdapter) As Boolean
        Try
            If KMFrontDeskSettings.DBIsAccess Then
                adapterAccess.Update(tabela)
            Else
                adapterSQL.Update(tabela)
            End If
            tabela.AcceptChanges()
            Return True
        Catch e As Exception
            MsgBox(Now.TimeOfDay.ToString & Reflection.MethodBase.GetCurrentMethod.Name & "/Table " & tabela.TableName & ", Exception: ," & e.Message)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Inserts one ProgramLog row for LoggedSite.OperatorRedBr by running the command built in
    ''' fnSet_DA_ProgramLog directly, so that routine must have run and the connection must be open.
    ''' A null Detail1 or CardID is stored as an empty string.
    ''' </summary>
    Friend Sub subWriteProgramLog(ByVal EventX As Integer, ByVal Detail1 As String, ByVal CardID As String)
        Try
            If KMFrontDeskSettings.DBIsAccess Then
                gACC_DA_ProgramLog.InsertCommand.CommandText = "INSERT INTO ProgramLog (Operator, Event, Detail1, CardID) VALUES (?, ?, ?, ?)"
                ' Clearing on every call keeps parameters from piling up across calls; on the OLE
                ' DB side the four bind in the order of the question marks.
                gACC_DA_ProgramLog.InsertCommand.Parameters.Clear()
                gACC_DA_ProgramLog.InsertCommand.Parameters.AddWithValue("@Operator", LoggedSite.OperatorRedBr)
                gACC_DA_ProgramLog.InsertCommand.Parameters.AddWithValue("@Event", EventX)
                gACC_DA_ProgramLog.InsertCommand.Parameters.AddWithValue("@Detail1", If(Detail1, ""))
                gACC_DA_ProgramLog.InsertCommand.Parameters.AddWithValue("@CardID", If(CardID, ""))
                gACC_DA_ProgramLog.InsertCommand.ExecuteNonQuery()
            Else
                gsql_DA_ProgramLog.InsertCommand.CommandText = "INSERT ProgramLog (Operator, Event, Detail1, CardID) VALUES (@Operator, @Event, @Detail1, @CardID)"
                gsql_DA_ProgramLog.InsertCommand.Parameters.Clear()
                gsql_DA_ProgramLog.InsertCommand.Parameters.AddWithValue("@Operator", LoggedSite.OperatorRedBr)
                gsql_DA_ProgramLog.InsertCommand.Parameters.AddWithValue("@Event", EventX)
                gsql_DA_ProgramLog.InsertCommand.Parameters.AddWithValue("@Detail1", If(Detail1, ""))
                gsql_DA_ProgramLog.InsertCommand.Parameters.AddWithValue("@CardID", If(CardID, ""))
                gsql_DA_ProgramLog.InsertCommand.ExecuteNonQuery()
            End If
        Catch ex As Exception
            MsgBox(Reflection.MethodBase.GetCurrentMethod.Name & ", Exception: ," & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Adds a Boolean SelectedX column defaulting to False and sets it on each existing row. A
    ''' caller loading from the database should call AcceptChanges afterwards so these assignments
    ''' do not count as edits.
    ''' </summary>
    Public Sub AddSelectColumn(ByVal table As DataTable)
        table.Columns.Add(New DataColumn With {.ColumnName = "SelectedX", .DataType = System.Type.GetType("System.Boolean"), .DefaultValue = False})
        For Each row As DataRow In table.Rows
            row("SelectedX") = False
        Next
    End Sub
    ''' <summary>
    ''' CardDescription is filled only when UserIsFound is True.
    ''' </summary>
    Structure UserFromCardInfo
        Public UserIsFound As Boolean
        Public CardDescription As String
    End Structure
    ''' <summary>
    ''' Starts as not found; a caught error also ends with not found.
    ''' </summary>
    Friend Function getUserFromCard(ByVal CardID As String) As UserFromCardInfo
        getUserFromCard = New UserFromCardInfo With {.UserIsFound = False}
        Try
            If KMFrontDeskSettings.DBIsAccess = True Then
                ' The OLE DB kind searches the in-memory cards by RedBr, so only Owner 1 cards
                ' loaded by fnSet_DA_Cards can match, and no Users row is checked. A null CardID
                ' becomes an empty key.
                Dim CardRow As DataRow = gdtCards.Rows.Find($"{CardID}")
                ' Exit Try jumps past the catch, so the default not-found value is returned.
                If CardRow Is Nothing Then Exit Try
                getUserFromCard.UserIsFound = True
                getUserFromCard.CardDescription = CardRow("Detail1").ToString
                Exit Function
            End If
            ' The SqlClient kind queries the database: any card whose Owner matches a Users row
            ' can be found, and only the first row's Detail1 is used.
            Dim gSQL As New SqlDataAdapter("SELECT Users.Name, Cards.Detail1, Cards.Blacklisted, Cards.Owner FROM Users INNER JOIN Cards ON Users.RedBr = Cards.Owner Where Cards.RedBr = @CardID", gSQL_Connection)
            gSQL.SelectCommand.Parameters.AddWithValue("@CardID", If(CardID, ""))
            Dim dt As New DataTable
            gSQL.Fill(dt)
            If dt.Rows.Count > 0 Then
                Return New UserFromCardInfo With {.UserIsFound = True,
                                                  .CardDescription = dt.Rows(0)("Detail1").ToString}
            End If
        Catch e As Exception
            MsgBox(Reflection.MethodBase.GetCurrentMethod.Name & ", Exception: ," & e.Message)
        End Try
    End Function
End Module
