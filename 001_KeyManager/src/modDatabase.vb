''' <summary>
''' Holds the single database connection for each backend, one adapter per table for each backend,
''' and the in-memory tables the forms edit, and switches every operation between Access (OleDb) and
''' SQL Server according to KeyManagerSettings.DBIsAccess. LoadSiteTables fills the gdt tables
''' through the fnSet_DA_ wrappers, and each wrapper builds a new adapter whose insert, update and
''' delete commands come from the column lines in DatabaseTables. Saving passes the table, together
''' with that same global adapter pair, to fnDatabaseUpdate or fnDatabaseUpdateWithAutoincrement. In
''' SQL mode gSQL_Connection must already be open through OpenSQLConnection before loading, while
''' Access mode opens the site's file itself. The creation routines build a new site from the same
''' DatabaseTables lines and the rows of fnSeedRows.
''' </summary>
Module modDatabase
    'Database Connections
    Friend gACC_Connection As OleDb.OleDbConnection
    ''' <summary>
    ''' Every SQL query and adapter in this module shares this connection, which OpenSQLConnection
    ''' assigns and opens. LoadSiteTables assigns and opens gACC_Connection.
    ''' </summary>
    Friend gSQL_Connection As SqlClient.SqlConnection

    'Data Adapters
    Friend gSQL_DA_Sistem As SqlClient.SqlDataAdapter
    ''' <summary>
    ''' Only the set that matches DBIsAccess is assigned, by the table's fnSet_DA_ wrapper on each
    ''' load. The other set keeps whatever it held before.
    ''' </summary>
    Friend gSQL_DA_Buildings As SqlClient.SqlDataAdapter
    Friend gSQL_DA_Floors As SqlClient.SqlDataAdapter
    Friend gSQL_DA_Doors As SqlClient.SqlDataAdapter
    Friend gSQL_DA_DoorGroups As SqlClient.SqlDataAdapter
    Friend gSQL_DA_Departments As SqlClient.SqlDataAdapter
    Friend gSQL_DA_Users As SqlClient.SqlDataAdapter
    Friend gSQL_DA_Cards As SqlClient.SqlDataAdapter
    Friend gSQL_DA_TimeZones As SqlClient.SqlDataAdapter
    Friend gSQL_DA_Holidays As SqlClient.SqlDataAdapter
    Friend gSQL_DA_Operators As SqlClient.SqlDataAdapter
    Friend gsql_DA_Events As SqlClient.SqlDataAdapter
    Friend gsql_DA_ProgramLog As SqlClient.SqlDataAdapter
    Friend gsql_DA_CardTemplates As SqlClient.SqlDataAdapter

    Friend gACC_DA_Sistem As OleDb.OleDbDataAdapter
    Friend gACC_DA_Buildings As OleDb.OleDbDataAdapter
    Friend gACC_DA_Floors As OleDb.OleDbDataAdapter
    Friend gACC_DA_Doors As OleDb.OleDbDataAdapter
    Friend gACC_DA_DoorGroups As OleDb.OleDbDataAdapter
    Friend gACC_DA_Departments As OleDb.OleDbDataAdapter
    Friend gACC_DA_Users As OleDb.OleDbDataAdapter
    Friend gACC_DA_Cards As OleDb.OleDbDataAdapter
    Friend gACC_DA_TimeZones As OleDb.OleDbDataAdapter
    Friend gACC_DA_Holidays As OleDb.OleDbDataAdapter
    Friend gACC_DA_Operators As OleDb.OleDbDataAdapter
    Friend gACC_DA_Events As OleDb.OleDbDataAdapter
    Friend gACC_DA_ProgramLog As OleDb.OleDbDataAdapter
    Friend gACC_DA_CardTemplates As OleDb.OleDbDataAdapter

    'Data Tables
    Friend gdtSistem As DataTable
    ''' <summary>
    ''' LoadSiteTables fills each of these. A table is keyed on its first column when the loading
    ''' query selected that column.
    ''' </summary>
    Friend gdtBuildings As DataTable
    Friend gdtFloors As DataTable
    Friend gdtDoors As DataTable
    Friend gdtDoorGroups As DataTable
    Friend gdtDepartments As DataTable
    Friend gdtUsers As DataTable
    Friend gdtCards As DataTable
    Friend gdtTimeZones As DataTable
    Friend gdtHolidays As DataTable
    Friend gdtOperators As DataTable
    Friend gdtCardTemplates As DataTable

    'Lookup Tables (from resources)
    Friend gdtAccessTypes As DataTable
    ''' <summary>
    ''' These are built from resource strings, not from the database, so their text follows the UI
    ''' culture at the time of loading. gdtProgramLog holds event names, not the ProgramLog rows.
    ''' </summary>
    Friend gdtUZCardFunction As DataTable
    Friend gdtEventsTable As DataTable
    Friend gdtProgramLog As DataTable

    ''' <summary>
    ''' The tables of a site, as Access column definitions. The key is the first column; a COUNTER
    ''' key is numbered by the database. CreateNewAccessSite and CreateSQLTables create the tables
    ''' from these lines, and the adapters write exactly these columns.
    ''' </summary>
    Private ReadOnly DatabaseTables As New Dictionary(Of String, String) From {
        {"Sistem", "[Parameter] TEXT(50) PRIMARY KEY, [Value1] MEMO"},
        {"Buildings", "[RedBr] INT PRIMARY KEY, [Name] TEXT(50)"},
        {"Floors", "[RedBr] INT PRIMARY KEY, [Name] TEXT(50), [Building] INT"},
        {"Doors", "[RedBr] INT PRIMARY KEY, [Name] TEXT(50), [DoorType] INT, [DeviceModel] INT, [DoorGroup] INT, [ExitPath] MEMO, [UZID] INT, [Floor] INT, [Building] INT, [Options1] INT, [RelayTime] INT, [CreditCost] INT, [AutoAction] TEXT(50)"},
        {"DoorGroups", "[RedBr] INT PRIMARY KEY, [Name] TEXT(50)"},
        {"Departments", "[RedBr] COUNTER PRIMARY KEY, [Name] TEXT(50)"},
        {"Users", "[RedBr] COUNTER PRIMARY KEY, [Name] TEXT(80), [EmployeeID] TEXT(50), [Department] INT, [Foto] IMAGE, [Phones] TEXT(250), [Emails] TEXT(250), [Detail1] TEXT(50), [Detail2] TEXT(50), [Detail3] TEXT(50), [Detail4] TEXT(50), [Detail5] TEXT(50), [Detail6] TEXT(50)"},
        {"Cards", "[RedBr] TEXT(14) PRIMARY KEY, [Owner] INT, [Detail1] TEXT(80), [ValidStart] DATETIME, [ValidEnd] DATETIME, [Blacklisted] BIT, [CardType] INT, [AccessType] INT, [Credit] INT, [Options1] INT, [TZ] INT, [DoorGroups] MEMO, [GuestRooms] MEMO, [Floors] MEMO, [Buildings] MEMO, [UZID] INT, [Color] INT, [UZGeneration] INT, [UZCardFunction] INT, [ReplacedBy] TEXT(14), [Replacing] TEXT(14)"},
        {"TimeZones", "[RedBr] INT PRIMARY KEY, [Name] TEXT(50), [TZ1] INT, [TZ2] INT"},
        {"Holidays", "[RedBr] INT PRIMARY KEY, [Name] TEXT(30), [HolidayEnabled] BIT, [HolidayStart] DATETIME, [HolidayEnd] DATETIME"},
        {"Operators", "[RedBr] COUNTER PRIMARY KEY, [Name] TEXT(40), [Login] TEXT(20), [Lozinka] TEXT(20), [Permissions] MEMO"},
        {"CardTemplates", "[RedBr] COUNTER PRIMARY KEY, [Name] TEXT(80), [Detail1] TEXT(80), [ValidStart] DATETIME, [ValidEnd] DATETIME, [CardType] INT, [AccessType] INT, [Credit] INT, [Options1] INT, [TZ] INT, [DoorGroups] MEMO, [GuestRooms] MEMO, [Floors] MEMO, [Buildings] MEMO, [Color] INT, [UZCardFunction] INT"},
        {"Events", "[RedBr] COUNTER PRIMARY KEY, [EventTime] DATETIME, [Door] INT, [UserX] INT, [Event] INT, [Detail1] TEXT(255), [CardID] TEXT(50)"},
        {"ProgramLog", "[RedBr] COUNTER PRIMARY KEY, [EventTime] DATETIME DEFAULT Now(), [Operator] INT, [Event] INT, [Detail1] TEXT(255), [CardID] TEXT(50)"}
    }

    ''' <summary>
    ''' Describes one INSERT for a new site. Columns lists the column names in the order of Values,
    ''' and the insert adds one parameter per value in that same order.
    ''' </summary>
    Private Structure SeedRow
        Dim Table As String
        Dim Columns As String
        Dim Values As Object()
    End Structure

    ''' <summary>
    ''' Each wrapper pairs a table name with its two global adapters. The adapter the wrapper leaves
    ''' in the global is the one the caller must later pass to fnDatabaseUpdate to save the returned
    ''' table.
    ''' </summary>
    Friend Function fnSet_DA_Sistem(ByVal SQLCommand As String) As DataTable
        Return fnSet_DA(SQLCommand, "Sistem", gACC_DA_Sistem, gSQL_DA_Sistem)
    End Function
    Friend Function fnSet_DA_Buildings(ByVal SQLCommand As String) As DataTable
        Return fnSet_DA(SQLCommand, "Buildings", gACC_DA_Buildings, gSQL_DA_Buildings)
    End Function
    Friend Function fnSet_DA_Floors(ByVal SQLCommand As String) As DataTable
        Return fnSet_DA(SQLCommand, "Floors", gACC_DA_Floors, gSQL_DA_Floors)
    End Function
    Friend Function fnSet_DA_Doors(ByVal SQLCommand As String) As DataTable
        Return fnSet_DA(SQLCommand, "Doors", gACC_DA_Doors, gSQL_DA_Doors)
    End Function
    Friend Function fnSet_DA_DoorGroups() As DataTable
        Return fnSet_DA("SELECT * FROM DoorGroups", "DoorGroups", gACC_DA_DoorGroups, gSQL_DA_DoorGroups)
    End Function
    Friend Function fnSet_DA_Departments() As DataTable
        Return fnSet_DA("SELECT * FROM Departments", "Departments", gACC_DA_Departments, gSQL_DA_Departments)
    End Function
    Friend Function fnSet_DA_Users(ByVal SQLCommand As String) As DataTable
        Return fnSet_DA(SQLCommand, "Users", gACC_DA_Users, gSQL_DA_Users)
    End Function
    Friend Function fnSet_DA_Cards(ByVal SQLCommand As String) As DataTable
        Return fnSet_DA(SQLCommand, "Cards", gACC_DA_Cards, gSQL_DA_Cards)
    End Function
    Friend Function fnSet_DA_TimeZones(ByVal SQLCommand As String) As DataTable
        Return fnSet_DA(SQLCommand, "TimeZones", gACC_DA_TimeZones, gSQL_DA_TimeZones)
    End Function
    Friend Function fnSet_DA_Holidays(ByVal SQLCommand As String) As DataTable
        Return fnSet_DA(SQLCommand, "Holidays", gACC_DA_Holidays, gSQL_DA_Holidays)
    End Function
    Friend Function fnSet_DA_Operators(ByVal SQLCommand As String) As DataTable
        Return fnSet_DA(SQLCommand, "Operators", gACC_DA_Operators, gSQL_DA_Operators)
    End Function
    Friend Function fnSet_DA_CardTemplates(ByVal SQLCommand As String) As DataTable
        Return fnSet_DA(SQLCommand, "CardTemplates", gACC_DA_CardTemplates, gsql_DA_CardTemplates)
    End Function
    Friend Function fnSet_DA_Events(ByVal SQLCommand As String) As DataTable
        Return fnSet_DA(SQLCommand, "Events", gACC_DA_Events, gsql_DA_Events)
    End Function
    Friend Function fnSet_DA_ProgramLogReport(ByVal SQLCommand As String) As DataTable
        Return fnSet_DA(SQLCommand, "ProgramLog", gACC_DA_ProgramLog, gsql_DA_ProgramLog)
    End Function

    ''' <summary>
    ''' Fills a new table with SQLCommand through a new adapter of the current database type,
    ''' which replaces the global one. The adapter's insert, update and delete commands cover
    ''' every column of the database table, whatever columns SQLCommand selects. The table is
    ''' keyed on its first column; door, floor, building and door-group tables get the in-memory
    ''' Boolean column SelectedX.
    ''' </summary>
    Private Function fnSet_DA(ByVal SQLCommand As String, ByVal TableName As String, ByRef adapterAccess As OleDb.OleDbDataAdapter, ByRef adapterSQL As SqlClient.SqlDataAdapter) As DataTable
        Dim tabela As New DataTable With {.TableName = TableName}
        Try
            ' A name missing from DatabaseTables throws here, and the catch below then returns the
            ' empty table.
            Dim Columns As List(Of String()) = fnTableColumns(TableName)
            If KeyManagerSettings.DBIsAccess Then
                adapterAccess = New OleDb.OleDbDataAdapter(SQLCommand, gACC_Connection)
                With adapterAccess
                    .InsertCommand = New OleDb.OleDbCommand(fnInsertCommandText(TableName, Columns, Function(x) "?"), gACC_Connection)
                    .UpdateCommand = New OleDb.OleDbCommand(fnUpdateCommandText(TableName, Columns, Function(x) "?"), gACC_Connection)
                    .DeleteCommand = New OleDb.OleDbCommand(fnDeleteCommandText(TableName, Columns, Function(x) "?"), gACC_Connection)
                    ' OleDb binds by position: the parameters follow the order of the "?" marks.
                    For Each col As String() In fnWrittenColumns(Columns)
                        ' The source column ties each parameter to the DataTable column of the
                        ' same name, from which every row supplies its value.
                        .InsertCommand.Parameters.Add("@" & col(0), fnOleDbType(col(1)), 0, col(0))
                        .UpdateCommand.Parameters.Add("@" & col(0), fnOleDbType(col(1)), 0, col(0))
                    Next
                    ' The row is found by its key as loaded, so a key changed in memory is saved.
                    .UpdateCommand.Parameters.Add("@Original_" & Columns(0)(0), fnOleDbType(Columns(0)(1)), 0, Columns(0)(0)).SourceVersion = DataRowVersion.Original
                    .DeleteCommand.Parameters.Add("@Original_" & Columns(0)(0), fnOleDbType(Columns(0)(1)), 0, Columns(0)(0)).SourceVersion = DataRowVersion.Original
                    .Fill(tabela)
                End With
            Else
                adapterSQL = New SqlClient.SqlDataAdapter(SQLCommand, gSQL_Connection)
                With adapterSQL
                    ' SqlClient binds by name, so each marker is @ plus the column name and the
                    ' key marker is @Original_ plus the key name, e.g. "DELETE FROM [Doors] WHERE
                    ' [RedBr] = @Original_RedBr".
                    .InsertCommand = New SqlClient.SqlCommand(fnInsertCommandText(TableName, Columns, Function(x) "@" & x), gSQL_Connection)
                    .UpdateCommand = New SqlClient.SqlCommand(fnUpdateCommandText(TableName, Columns, Function(x) "@" & x), gSQL_Connection)
                    .DeleteCommand = New SqlClient.SqlCommand(fnDeleteCommandText(TableName, Columns, Function(x) "@" & x), gSQL_Connection)
                    For Each col As String() In fnWrittenColumns(Columns)
                        .InsertCommand.Parameters.Add("@" & col(0), fnSqlDbType(col(1)), 0, col(0))
                        .UpdateCommand.Parameters.Add("@" & col(0), fnSqlDbType(col(1)), 0, col(0))
                    Next
                    .UpdateCommand.Parameters.Add("@Original_" & Columns(0)(0), fnSqlDbType(Columns(0)(1)), 0, Columns(0)(0)).SourceVersion = DataRowVersion.Original
                    .DeleteCommand.Parameters.Add("@Original_" & Columns(0)(0), fnSqlDbType(Columns(0)(1)), 0, Columns(0)(0)).SourceVersion = DataRowVersion.Original
                    .Fill(tabela)
                End With
            End If

            ' A SELECT that leaves out the key column gets no primary key, and Rows.Find on that
            ' table then throws.
            If tabela.Columns.Contains(Columns(0)(0)) Then tabela.PrimaryKey = New DataColumn() {tabela.Columns(Columns(0)(0))}
            ' SelectedX is not in DatabaseTables, so the adapters' commands never write it to the
            ' database.
            If {"Buildings", "Floors", "Doors", "DoorGroups"}.Contains(TableName) Then AddSelectColumn(tabela)
        Catch e As Exception
            ' On failure the table comes back empty or partly filled, and the global adapter may
            ' already have been replaced by the new one.
            MsgBox(Reflection.MethodBase.GetCurrentMethod.Name & "/Table " & TableName & ", Exception: ," & e.Message)
        End Try
        Return tabela
    End Function

    ''' <summary>
    ''' {Name, Type} of each column of a database table, key first.
    ''' </summary>
    Private Function fnTableColumns(ByVal TableName As String) As List(Of String())
        ' Example for Floors: "[RedBr] INT PRIMARY KEY" splits into "[RedBr]", "INT", "PRIMARY",
        ' "KEY" and becomes {"RedBr", "INT"}, and "[Name] TEXT(50)" becomes {"Name", "TEXT(50)"}.
        ' Because the line is split on commas, no column definition may contain a comma.
        Return DatabaseTables(TableName).Split(","c).Select(Function(x) x.Trim.Split(" "c)).Select(Function(x) New String() {x(0).Trim("["c, "]"c), x(1)}).ToList
    End Function

    ''' <summary>
    ''' The columns that insert and update write: all of them but a COUNTER key.
    ''' </summary>
    Private Function fnWrittenColumns(ByVal Columns As List(Of String())) As List(Of String())
        ' For Departments this leaves only Name. For DoorGroups it keeps both RedBr and Name,
        ' because an INT key is supplied by the program.
        Return Columns.Where(Function(x) x(1) <> "COUNTER").ToList
    End Function

    Private Function fnInsertCommandText(ByVal TableName As String, ByVal Columns As List(Of String()), ByVal Marker As Func(Of String, String)) As String
        Dim Written As List(Of String()) = fnWrittenColumns(Columns)
        ' Example for Departments with the SQL marker: "INSERT INTO [Departments] ([Name]) VALUES
        ' (@Name)". With the OleDb marker every value is "?".
        Return $"INSERT INTO [{TableName}] ({String.Join(", ", Written.Select(Function(x) $"[{x(0)}]"))}) VALUES ({String.Join(", ", Written.Select(Function(x) Marker(x(0))))})"
    End Function

    Private Function fnUpdateCommandText(ByVal TableName As String, ByVal Columns As List(Of String()), ByVal Marker As Func(Of String, String)) As String
        Dim Key As String = Columns(0)(0)
        ' Example for DoorGroups: "UPDATE [DoorGroups] SET [RedBr] = @RedBr, [Name] = @Name WHERE
        ' [RedBr] = @Original_RedBr". For OleDb the "?" marks fall in the order in which fnSet_DA
        ' adds the parameters: the written columns first, then the original key.
        Return $"UPDATE [{TableName}] SET {String.Join(", ", fnWrittenColumns(Columns).Select(Function(x) $"[{x(0)}] = {Marker(x(0))}"))} WHERE [{Key}] = {Marker("Original_" & Key)}"
    End Function

    Private Function fnDeleteCommandText(ByVal TableName As String, ByVal Columns As List(Of String()), ByVal Marker As Func(Of String, String)) As String
        Dim Key As String = Columns(0)(0)
        ' Example for Cards: "DELETE FROM [Cards] WHERE [RedBr] = @Original_RedBr", so a deleted
        ' row is matched by its key as it was loaded.
        Return $"DELETE FROM [{TableName}] WHERE [{Key}] = {Marker("Original_" & Key)}"
    End Function

    Private Function fnOleDbType(ByVal ColumnType As String) As OleDb.OleDbType
        ' TEXT(n) and MEMO reach Case Else because the type string keeps its length, e.g.
        ' "TEXT(50)". Both therefore map to a Unicode string type, as in fnSqlDbType.
        Select Case ColumnType
            Case "COUNTER", "INT" : Return OleDb.OleDbType.Integer
            Case "DATETIME" : Return OleDb.OleDbType.Date
            Case "BIT" : Return OleDb.OleDbType.Boolean
            Case "IMAGE" : Return OleDb.OleDbType.LongVarBinary
            Case Else : Return OleDb.OleDbType.VarWChar
        End Select
    End Function

    Private Function fnSqlDbType(ByVal ColumnType As String) As SqlDbType
        Select Case ColumnType
            Case "COUNTER", "INT" : Return SqlDbType.Int
            Case "DATETIME" : Return SqlDbType.DateTime
            Case "BIT" : Return SqlDbType.Bit
            Case "IMAGE" : Return SqlDbType.Image
            Case Else : Return SqlDbType.NVarChar
        End Select
    End Function

    ''' <summary>
    ''' Existing rows are set explicitly, and DefaultValue covers rows added later.
    ''' </summary>
    Private Sub AddSelectColumn(ByVal table As DataTable)
        table.Columns.Add(New DataColumn With {.ColumnName = "SelectedX", .DataType = System.Type.GetType("System.Boolean"), .DefaultValue = False})
        For Each row As DataRow In table.Rows
            row("SelectedX") = False
        Next
        ' Without this, the loop above would leave every loaded row Modified, and the next Update
        ' would write each one back.
        table.AcceptChanges()
    End Sub

    Friend Function fnDatabaseUpdate(ByRef tabela As DataTable, ByRef adapterAccess As OleDb.OleDbDataAdapter, ByRef adapterSQL As SqlClient.SqlDataAdapter) As Boolean
        Try
            ' Uses the adapter built by the fnSet_DA call that loaded this table, so its commands
            ' match the table's columns. The adapter of the other database type is not touched and
            ' may be Nothing.
            If KeyManagerSettings.DBIsAccess Then
                adapterAccess.Update(tabela)
            Else
                adapterSQL.Update(tabela)
            End If
            ' Reached only when Update did not throw. On failure the rows keep their pending
            ' changes and the function returns False.
            tabela.AcceptChanges()
            Return True
        Catch e As Exception
            MsgBox(Now.TimeOfDay.ToString & Reflection.MethodBase.GetCurrentMethod.Name & "/Table " & tabela.TableName & ", Exception: ," & e.Message)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Saves the table like fnDatabaseUpdate. Added rows carry a placeholder RedBr: each is
    ''' inserted on its own and gets the number the database gave it.
    ''' </summary>
    Friend Function fnDatabaseUpdateWithAutoincrement(ByRef tabela As DataTable, ByRef adapterAccess As OleDb.OleDbDataAdapter, ByRef adapterSQL As SqlClient.SqlDataAdapter) As Boolean
        Try
            ' Select returns an array, so the rows can be changed and accepted inside the loop.
            ' Modified and deleted rows are left for the closing fnDatabaseUpdate.
            For Each row As DataRow In tabela.Select("", "", DataViewRowState.Added)
                If KeyManagerSettings.DBIsAccess Then
                    adapterAccess.Update(New DataRow() {row})
                    ' @@IDENTITY is read on the insert's own connection right after that
                    ' single-row insert, so it gives the number just assigned to this row, and
                    ' that number replaces the placeholder in memory.
                    row("RedBr") = New OleDb.OleDbCommand("SELECT @@IDENTITY", adapterAccess.InsertCommand.Connection).ExecuteScalar
                Else
                    adapterSQL.Update(New DataRow() {row})
                    row("RedBr") = New SqlClient.SqlCommand("SELECT @@IDENTITY", adapterSQL.InsertCommand.Connection).ExecuteScalar
                End If
                ' Marks the row Unchanged so that the closing fnDatabaseUpdate does not insert it
                ' a second time.
                row.AcceptChanges()
            Next
        Catch e As Exception
            MsgBox(Now.TimeOfDay.ToString & Reflection.MethodBase.GetCurrentMethod.Name & "/Table " & tabela.TableName & ", Exception: ," & e.Message)
            ' Rows inserted before the failure stay in the database and are already accepted.
            ' Modified and deleted rows are not saved.
            Return False
        End Try
        ' Writes the remaining modified and deleted rows and gives this function its result.
        Return fnDatabaseUpdate(tabela, adapterAccess, adapterSQL)
    End Function

    ''' <summary>
    ''' EventTime is not inserted, so the column's DEFAULT stamps it (Now() in Access, GETDATE() on
    ''' SQL Server). Errors are shown, not raised, so callers carry on after a failed log write.
    ''' </summary>
    Friend Sub subWriteProgramLog(ByVal EventX As Integer, ByVal Detail1 As String, ByVal CardID As String)
        Try
            If KeyManagerSettings.DBIsAccess Then
                Dim Command As New OleDb.OleDbCommand("INSERT INTO ProgramLog (Operator, Event, Detail1, CardID) VALUES (?, ?, ?, ?)", gACC_Connection)
                ' For OleDb the parameters must be added in the order of the placeholders.
                Command.Parameters.AddWithValue("@Operator", LoggedSite.OperatorRedBr)
                Command.Parameters.AddWithValue("@Event", EventX)
                ' Nothing becomes an empty string, so the parameter always carries a value.
                Command.Parameters.AddWithValue("@Detail1", If(Detail1, ""))
                Command.Parameters.AddWithValue("@CardID", If(CardID, ""))
                Command.ExecuteNonQuery()
            Else
                Dim Command As New SqlClient.SqlCommand("INSERT INTO ProgramLog (Operator, Event, Detail1, CardID) VALUES (@Operator, @Event, @Detail1, @CardID)", gSQL_Connection)
                Command.Parameters.AddWithValue("@Operator", LoggedSite.OperatorRedBr)
                Command.Parameters.AddWithValue("@Event", EventX)
                Command.Parameters.AddWithValue("@Detail1", If(Detail1, ""))
                Command.Parameters.AddWithValue("@CardID", If(CardID, ""))
                Command.ExecuteNonQuery()
            End If
        Catch ex As Exception
            MsgBox(Reflection.MethodBase.GetCurrentMethod.Name & ", Exception: ," & ex.Message)
        End Try
    End Sub

    Friend Function getSiteParameter(ByVal Parameter As String) As String
        Try
            ' Access mode reads the in-memory gdtSistem, so LoadSiteTables must have run first.
            ' SQL mode asks the database. A missing parameter throws in either branch because Find
            ' or ExecuteScalar gives Nothing, and the call then ends in the message box and an
            ' empty string.
            If KeyManagerSettings.DBIsAccess Then Return gdtSistem.Rows.Find(Parameter)("Value1").ToString
            Dim Command As New SqlClient.SqlCommand("SELECT Value1 FROM Sistem WHERE Parameter = @Parameter", gSQL_Connection)
            Command.Parameters.AddWithValue("@Parameter", Parameter)
            Return Command.ExecuteScalar.ToString
        Catch e As Exception
            MsgBox(Reflection.MethodBase.GetCurrentMethod.Name & ", Exception: ," & e.Message)
        End Try
        Return ""
    End Function

    Structure UserFromCardInfo
        Public UserName As String
        Public CardDescription As String
    End Structure
    Friend Function getUserFromCard(ByVal CardID As String) As UserFromCardInfo
        ' Both fields start empty and stay empty for an unknown card or on error.
        getUserFromCard = New UserFromCardInfo With {.UserName = "", .CardDescription = ""}
        Try
            If KeyManagerSettings.DBIsAccess = True Then
                ' The interpolation turns a Nothing CardID into an empty string before the key
                ' lookup.
                Dim CardRow As DataRow = gdtCards.Rows.Find($"{CardID}")
                ' Exit Try jumps past the catch to the end of the function, which returns the
                ' empty result set above.
                If CardRow Is Nothing Then Exit Try
                getUserFromCard.CardDescription = CardRow("Detail1").ToString
                Dim UserRow As DataRow = gdtUsers.Rows.Find(CardRow("Owner"))
                If UserRow IsNot Nothing Then getUserFromCard.UserName = UserRow("Name").ToString
                ' Returns a partly filled result when needed: a card whose owner is not in
                ' gdtUsers keeps its description with an empty name.
                Exit Function
            End If
            ' The inner join drops a card whose Owner matches no user, so in SQL mode such a card
            ' returns both fields empty.
            Dim gSQL As New SqlClient.SqlDataAdapter("SELECT Users.Name, Cards.Detail1, Cards.Blacklisted, Cards.Owner FROM Users INNER JOIN Cards ON Users.RedBr = Cards.Owner Where Cards.RedBr = @CardID", gSQL_Connection)
            gSQL.SelectCommand.Parameters.AddWithValue("@CardID", If(CardID, ""))
            Dim dt As New DataTable
            gSQL.Fill(dt)
            If dt.Rows.Count > 0 Then
                Return New UserFromCardInfo With {.UserName = dt.Rows(0)("Name").ToString,
                                                  .CardDescription = dt.Rows(0)("Detail1").ToString}
            End If
        Catch e As Exception
            MsgBox(Reflection.MethodBase.GetCurrentMethod.Name & ", Exception: ," & e.Message)
        End Try
    End Function

    ''' <summary>
    ''' True when the card is already in the Cards table.
    ''' </summary>
    Friend Function CheckIsItUserCard(ByVal CardID As String) As Boolean
        Try
            ' Access mode searches the in-memory gdtCards, which includes rows added but not yet
            ' saved. SQL mode counts only saved rows.
            If KeyManagerSettings.DBIsAccess Then Return gdtCards.Rows.Find($"{CardID}") IsNot Nothing
            Dim Command As New SqlClient.SqlCommand("SELECT COUNT(*) FROM Cards WHERE RedBr = @CardID", gSQL_Connection)
            Command.Parameters.AddWithValue("@CardID", If(CardID, ""))
            Return CInt(Command.ExecuteScalar) > 0
        Catch e As Exception
            MsgBox(Reflection.MethodBase.GetCurrentMethod.Name & ", Exception: ," & e.Message)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Example: ServerType 1, IPAddress "SRV", port "1433", timeout 15, security 1 and no user give
    ''' "Data Source=SRV,1433;Initial Catalog=KeyManager;Integrated Security=True;Connect
    ''' Timeout=15;". A timeout of 0 leaves Connect Timeout out for this kind of server, whereas
    ''' ServerType 0 always writes it.
    ''' </summary>
    Friend Function GetTestConnectionString(ByVal ServerType As Integer, ByVal timeout As Integer, ByVal userinstance As Boolean, ByVal port As String, ByVal IPAddress As String, ByVal security As Integer, ByVal SQLUser As String, ByVal SQLPassword As String) As String
        ' ServerType 0 targets the local SQLEXPRESS instance with a fixed login. It ignores the
        ' address, port, security and user arguments.
        If ServerType = 0 Then
            Return "Data Source=.\SQLEXPRESS;Initial Catalog=KeyManager;Connect Timeout=" & timeout.ToString & If(userinstance = True, ";User Instance=True", "") & ";User ID=KeyManager;Password=YOUR_SQL_PASSWORD;"
        End If

        ' The port follows the address after a comma. Security 1 and 2 add Integrated Security, 3
        ' adds Trusted_Connection, and 0 adds neither. User and password appear only when
        ' non-empty.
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
    Public Function OpenSQLConnection() As Boolean
        Try
            'Open SQL Connection
            gSQL_Connection = New SqlClient.SqlConnection() With {.ConnectionString = GetSQLConnectionString()}
            ' If Open fails, gSQL_Connection is left holding the new connection unopened, and the
            ' function returns False.
            gSQL_Connection.Open()
            OpenSQLConnection = True
        Catch e As Exception
            MsgBox(Reflection.MethodBase.GetCurrentMethod.Name & ", Exception: ," & e.Message)
            OpenSQLConnection = False
        End Try
    End Function
    Public Sub CloseSQLConnection()
        Try
            ' Does nothing when no connection was created or it is not open.
            If gSQL_Connection IsNot Nothing AndAlso gSQL_Connection.State = ConnectionState.Open Then gSQL_Connection.Close()
        Catch e As Exception
            MsgBox(Reflection.MethodBase.GetCurrentMethod.Name & ", Exception: ," & e.Message)
        End Try
    End Sub
    Public Function GetSQLConnectionString() As String
        ' Same mapping as GetTestConnectionString, read from the saved settings.
        With KeyManagerSettings
            ' An empty SQLTimeout becomes 0, which leaves Connect Timeout out for a named server.
            ' Text that is not a number makes CInt throw to the caller.
            Return GetTestConnectionString(.SQLEngine, If(.SQLTimeout = "", 0, CInt(.SQLTimeout)), .SQLUserInstance, .SQLServerPort, .SQLServerIPAddress, .SQLSecurity, .SQLUserID, .SQLUserPassword)
        End With
    End Function
    Private Function GetAccessConnectionString(ByVal SiteName As String) As String
        ' Each site is its own file in the Database folder beside the program, named after the
        ' site.
        Return String.Format("Provider=Microsoft.ACE.OLEDB.12.0;Data Source={0}\Database\{1}.accdb;Jet OLEDB:Database Password=<database-password>", My.Application.Info.DirectoryPath, SiteName)
    End Function

    ''' <summary>
    ''' Loads the logged-in site's tables into the gdt tables (in Access mode after opening the
    ''' site's file) and builds the lookup tables.
    ''' </summary>
    Friend Sub LoadSiteTables()
        'Open Connection
        If KeyManagerSettings.DBIsAccess Then
            ' Only Access mode opens a connection here, and an error from Open is not caught in
            ' this method. SQL mode relies on gSQL_Connection already being open.
            gACC_Connection = New OleDb.OleDbConnection() With {.ConnectionString = GetAccessConnectionString(LoggedSite.SiteName)}
            gACC_Connection.Open()
        End If

        'Load Tables
        gdtSistem = fnSet_DA_Sistem("SELECT * FROM Sistem")
        ' Each load catches its own errors, so a failing table becomes an empty table and the
        ' remaining tables still load.
        gdtBuildings = fnSet_DA_Buildings("SELECT * FROM Buildings")
        gdtFloors = fnSet_DA_Floors("SELECT * FROM Floors")
        gdtDoors = fnSet_DA_Doors("SELECT * FROM Doors")
        gdtDoorGroups = fnSet_DA_DoorGroups()
        gdtDepartments = fnSet_DA_Departments()
        gdtUsers = fnSet_DA_Users("SELECT * FROM Users")
        gdtCards = fnSet_DA_Cards("SELECT * FROM Cards")
        gdtTimeZones = fnSet_DA_TimeZones("SELECT * FROM TimeZones")
        gdtHolidays = fnSet_DA_Holidays("SELECT * FROM Holidays")
        gdtOperators = fnSet_DA_Operators("SELECT * FROM Operators")
        gdtCardTemplates = fnSet_DA_CardTemplates("SELECT * FROM CardTemplates")

        'Lookup Tables
        gdtAccessTypes = fnLookupTable("AccessType", "AccessType", 0, 3)
        ' The bounds are inclusive resource suffixes and missing names are skipped. This covers
        ' UZCardFunction0 to UZCardFunction4 here, and LockEvent0 to LockEvent255 and
        ' ProgramEvent1001 to ProgramEvent1007 below.
        gdtUZCardFunction = fnLookupTable("UZCardFunction", "UZCardFunction", 0, 4)
        gdtEventsTable = fnLookupTable("Event", "LockEvent", 0, 255)
        gdtProgramLog = fnLookupTable("Event", "ProgramEvent", 1001, 1007)
    End Sub

    ''' <summary>
    ''' A table keyed by RedBr with one text column, one row for each resource Prefix &amp; n
    ''' (n from First to Last) that exists.
    ''' </summary>
    Private Function fnLookupTable(ByVal ColumnName As String, ByVal Prefix As String, ByVal First As Integer, ByVal Last As Integer) As DataTable
        Dim table As New DataTable
        table.Columns.Add("RedBr", GetType(Integer))
        table.Columns.Add(ColumnName, GetType(String))
        table.PrimaryKey = New DataColumn() {table.Columns("RedBr")}
        For i As Integer = First To Last
            ' Passing My.Resources.Culture picks the text of the chosen UI language. GetString
            ' returns Nothing for a name that does not exist.
            Dim Text As String = My.Resources.ResourceManager.GetString(Prefix & i, My.Resources.Culture)
            If Text IsNot Nothing Then table.Rows.Add(i, Text)
        Next
        Return table
    End Function

#Region "Creating databases"

    ''' <summary>
    ''' The rows a new site starts with.
    ''' </summary>
    Private Function fnSeedRows(ByVal CardSector As Integer, ByVal HotelMode As Boolean, ByVal SiteName As String) As List(Of SeedRow)
        Dim HEPBytes(15) As Byte
        ' Sixteen random bytes from the cryptographic generator, stored in Sistem as decimal
        ' numbers joined by commas; for example, bytes 7, 200 and 0 give "7,200,0".
        Security.Cryptography.RandomNumberGenerator.Create().GetBytes(HEPBytes)
        ' The upper bound of Next is exclusive, so the code lies between 1 and 65535.
        Dim ProjectCode As Integer = New Random().Next(1, 65536)

        Dim Seeds As New List(Of SeedRow)
        Dim SistemRows As New List(Of KeyValuePair(Of String, String)) From {
            {New KeyValuePair(Of String, String)("Version", "1")},
            {New KeyValuePair(Of String, String)("SiteName", SiteName)},
            {New KeyValuePair(Of String, String)("Card Sector", CardSector.ToString)},
            {New KeyValuePair(Of String, String)("HotelMode", HotelMode.ToString)},
            {New KeyValuePair(Of String, String)("HEP", Join(Array.ConvertAll(HEPBytes, Function(x) x.ToString), ","))},
            {New KeyValuePair(Of String, String)("ProjectCode", ProjectCode.ToString)},
            {New KeyValuePair(Of String, String)("GuestStartHour", "14:00")},
            {New KeyValuePair(Of String, String)("GuestEndHour", "12:00")},
            {New KeyValuePair(Of String, String)("EnableGuestFromDate", False.ToString)},
            {New KeyValuePair(Of String, String)("EnableGuestStartHourChange", False.ToString)},
            {New KeyValuePair(Of String, String)("EnableGuestEndHourChange", False.ToString)},
            {New KeyValuePair(Of String, String)("GuestDefaultDays", "1")},
            {New KeyValuePair(Of String, String)("GuestMaxDays", "30")},
            {New KeyValuePair(Of String, String)("GuestDescription", False.ToString)},
            {New KeyValuePair(Of String, String)("EnableGuestTimeZoneDoors", False.ToString)},
            {New KeyValuePair(Of String, String)("GuestDefaultTimeZone", "1")},
            {New KeyValuePair(Of String, String)("GuestOptionalDoorGroups", "")}
        }
        ' Adds the parameters Detail1 to Detail6, holding the texts "Detail 1" to "Detail 6".
        For i As Integer = 1 To 6
            SistemRows.Add(New KeyValuePair(Of String, String)($"Detail{i}", $"Detail {i}"))
        Next
        For Each Parameter As KeyValuePair(Of String, String) In SistemRows
            Seeds.Add(New SeedRow With {.Table = "Sistem", .Columns = "Parameter, Value1", .Values = {Parameter.Key, Parameter.Value}})
        Next

        Seeds.Add(New SeedRow With {.Table = "DoorGroups", .Columns = "RedBr, Name", .Values = {1, "Default"}})
        ' Always: every day and holiday (bits 0-7), from 0 to 144 (24:00) in 10-minute units.
        Seeds.Add(New SeedRow With {.Table = "TimeZones", .Columns = "RedBr, Name, TZ1, TZ2", .Values = {1, "Always", &HFF Or (144 << 16), 0}})
        ' Seeds sixteen holidays, RedBr 1 to 16, all disabled, each starting and ending on 1
        ' January of the current year.
        For i As Integer = 1 To 16
            Seeds.Add(New SeedRow With {.Table = "Holidays", .Columns = "RedBr, Name, HolidayEnabled, HolidayStart, HolidayEnd", .Values = {i, $"H {i}", False, New Date(Now.Year, 1, 1), New Date(Now.Year, 1, 1)}})
        Next
        ' The COUNTER numbers this first Departments row 1, and the Department value 1 of the
        ' seeded users below refers to it.
        Seeds.Add(New SeedRow With {.Table = "Departments", .Columns = "Name", .Values = {"Default"}})
        Seeds.Add(New SeedRow With {.Table = "Buildings", .Columns = "RedBr, Name", .Values = {1, "Building 1"}})
        ' frmDoor selects the first floor on opening and saves no door or room without one.
        Seeds.Add(New SeedRow With {.Table = "Floors", .Columns = "RedBr, Name, Building", .Values = {(1 << 8) + 1, "Floor 1", 1}})
        ' Numbered 1 and 2 by the database, in this order.
        For Each UserName As String In {"Guests", "Service"}
            ' Department 1 is the Default department seeded above, so that row must be inserted
            ' before the users.
            Seeds.Add(New SeedRow With {.Table = "Users", .Columns = "Name, EmployeeID, Department, Phones, Emails, Detail1, Detail2, Detail3, Detail4, Detail5, Detail6", .Values = {UserName, "", 1, "", "", "", "", "", "", "", ""}})
        Next
        ' The COUNTER numbers this first operator 1.
        Seeds.Add(New SeedRow With {.Table = "Operators", .Columns = "Name, Login, Lozinka, Permissions", .Values = {"Administrator", "admin", "admin", "full"}})
        Return Seeds
    End Function

    ''' <summary>
    ''' Asks for the name, sector and mode of a new site and creates its database file
    ''' Database\{name}.accdb with the site tables and their first rows.
    ''' </summary>
    Friend Sub CreateNewAccessSite()
        Try
            Using frmNewSite As New frmSiteOptions(True)
                ' Nothing is created when the dialog is cancelled.
                If frmNewSite.ShowDialog() <> DialogResult.OK Then Exit Sub

                ' The file name is the site name typed in the dialog. An existing file stops the
                ' method here, so that file is not overwritten.
                If IO.File.Exists(String.Format("{0}\Database\{1}.accdb", My.Application.Info.DirectoryPath, frmNewSite.txtSiteName.Text)) Then
                    MsgBox(My.Resources.SiteExistsEx)
                    Exit Sub
                End If

                Dim ConnectionString As String = GetAccessConnectionString(frmNewSite.txtSiteName.Text)
                ' ADOX, late bound through COM, creates the empty database file from the same
                ' connection string the site will later open it with.
                CreateObject("ADOX.Catalog").Create(ConnectionString)

                Using Connection As New OleDb.OleDbConnection() With {.ConnectionString = ConnectionString}
                    Connection.Open()
                    ' Each CREATE TABLE uses the DatabaseTables line unchanged, since those lines
                    ' are written in Access syntax.
                    For Each Table As KeyValuePair(Of String, String) In DatabaseTables
                        Dim Command As New OleDb.OleDbCommand($"CREATE TABLE [{Table.Key}] ({Table.Value})", Connection)
                        Command.ExecuteNonQuery()
                    Next
                    ' The index of the sector combo is passed as the card sector number.
                    For Each Seed As SeedRow In fnSeedRows(frmNewSite.ComboSectors.SelectedIndex, frmNewSite.rbHotelMode.Checked, frmNewSite.txtSiteName.Text)
                        Dim Command As New OleDb.OleDbCommand($"INSERT INTO [{Seed.Table}] ({Seed.Columns}) VALUES ({String.Join(", ", Seed.Values.Select(Function(x) "?"))})", Connection)
                        ' OleDb binds by position, so the values are added in the order of the
                        ' Columns list.
                        For Each Value As Object In Seed.Values
                            Command.Parameters.AddWithValue("?", Value)
                        Next
                        Command.ExecuteNonQuery()
                    Next
                    Connection.Close()
                End Using
            End Using
        Catch e As Exception
            MsgBox(My.Resources.FailToCreateDatabase & vbCrLf & Reflection.MethodBase.GetCurrentMethod.Name & ", Exception: ," & e.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The server's master database, through the local SQLEXPRESS instance with Windows login.
    ''' </summary>
    Private Function GetMasterConnectionString(ByVal userinstance As Boolean, ByVal timeout As Integer, Optional ByVal Catalog As String = "master") As String
        ' Only the creation routines use this string. Catalog lets CreateSQLLogin reach the new
        ' KeyManager database with the same Windows login.
        Return $"Data Source=.\SQLEXPRESS;Initial Catalog={Catalog};Integrated Security=True;Connect Timeout={timeout}{If(userinstance, ";User Instance=True", "")};"
    End Function

    Private Sub ExecuteSQL(ByVal ConnectionString As String, ByVal ParamArray Commands As String())
        ' All commands share one connection and run in order. The first one that fails stops the
        ' rest, and its exception reaches the caller while Using still closes the connection.
        Using Connection As New SqlClient.SqlConnection() With {.ConnectionString = ConnectionString}
            Connection.Open()
            For Each CommandText As String In Commands
                Dim Command As New SqlClient.SqlCommand(CommandText, Connection)
                Command.ExecuteNonQuery()
            Next
            Connection.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Creates the KeyManager database with its file at Database\KeyManager.mdf.
    ''' </summary>
    Friend Sub CreateSQLDatabase(ByVal userinstance As Boolean, ByVal timeout As Integer)
        ' There is no error handling here, so a KeyManager database that already exists, or a
        ' missing Database folder, raises an error to the caller.
        ExecuteSQL(GetMasterConnectionString(userinstance, timeout),
                   $"CREATE DATABASE KeyManager ON PRIMARY (NAME = KeyManager, FILENAME = '{My.Application.Info.DirectoryPath}\Database\KeyManager.mdf')")
    End Sub

    ''' <summary>
    ''' Creates the fixed KeyManager login that the SQLEXPRESS connection string uses, as owner
    ''' of the KeyManager database.
    ''' </summary>
    Friend Sub CreateSQLLogin(ByVal userinstance As Boolean, ByVal timeout As Integer)
        ' The login is created in master, and then the user and its role in the KeyManager
        ' catalog, so CreateSQLDatabase must run first.
        ExecuteSQL(GetMasterConnectionString(userinstance, timeout),
                   "CREATE LOGIN KeyManager WITH PASSWORD = 'YOUR_SQL_PASSWORD', CHECK_POLICY = OFF")
        ExecuteSQL(GetMasterConnectionString(userinstance, timeout, "KeyManager"),
                   "CREATE USER KeyManager FOR LOGIN KeyManager",
                   "EXEC sp_addrolemember 'db_owner', 'KeyManager'")
    End Sub

    ''' <summary>
    ''' Creates the site tables and their first rows in the database of ConnectionString.
    ''' </summary>
    Friend Sub CreateSQLTables(ByVal ConnectionString As String, ByVal CardSector As Integer, ByVal HotelMode As Boolean, ByVal SiteName As String)
        ' Converts Access types to SQL Server: "[RedBr] COUNTER PRIMARY KEY" becomes "[RedBr] INT
        ' IDENTITY(1,1) PRIMARY KEY", "TEXT(50)" becomes "NVARCHAR(50)", MEMO becomes
        ' NVARCHAR(MAX), and DEFAULT Now() becomes DEFAULT GETDATE(). INT, DATETIME, BIT and IMAGE
        ' pass through unchanged.
        ExecuteSQL(ConnectionString, DatabaseTables.Select(Function(x) $"CREATE TABLE [{x.Key}] ({x.Value.Replace(" COUNTER", " INT IDENTITY(1,1)").Replace(" TEXT(", " NVARCHAR(").Replace(" MEMO", " NVARCHAR(MAX)").Replace("Now()", "GETDATE()")})").ToArray)

        Using Connection As New SqlClient.SqlConnection() With {.ConnectionString = ConnectionString}
            Connection.Open()
            For Each Seed As SeedRow In fnSeedRows(CardSector, HotelMode, SiteName)
                ' Values become @p0, @p1 and so on by position; for example, the DoorGroups seed
                ' gives "VALUES (@p0, @p1)" with 1 and "Default".
                Dim Command As New SqlClient.SqlCommand($"INSERT INTO [{Seed.Table}] ({Seed.Columns}) VALUES ({String.Join(", ", Seed.Values.Select(Function(x, i) $"@p{i}"))})", Connection)
                For i As Integer = 0 To Seed.Values.Length - 1
                    Command.Parameters.AddWithValue($"@p{i}", Seed.Values(i))
                Next
                Command.ExecuteNonQuery()
            Next
            Connection.Close()
        End Using
    End Sub

#End Region

End Module
