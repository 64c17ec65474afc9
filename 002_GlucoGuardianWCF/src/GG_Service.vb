#Region " IMPORTS "

Imports System.Data.SqlClient
Imports GlucoGuardian.Business.Logic.Objects
Imports System.Configuration

#End Region

''' <summary>
''' Serves every read as a list of plain objects built from one SQL Server query. Each Get method
''' opens a connection from the GlucoGuardianCS connection string, adds the caller's optional WHERE
''' and ORDER BY text, and copies every row into a new object with database nulls replaced by empty
''' strings, zero or Nothing. The connection and command are disposed in Finally. ExecuteSQL, GetSQL
''' and InsertUserLogo follow the same connection pattern for statements that return a count or a
''' single value.
''' </summary>
Public Class GG_Service
    Implements IGG_Service

#Region " FUNCTIONS "

    ''' <summary>
    ''' Runs the given statement text exactly as passed and returns what ExecuteNonQuery reports.
    ''' For INSERT, UPDATE and DELETE that is the number of rows affected, and for other statements
    ''' such as a SELECT it is -1. Any failure while opening or running propagates to the caller
    ''' after Finally has disposed the connection and command.
    ''' </summary>
    Public Function ExecuteSQL(ByVal SQL As String) As Integer Implements IGG_Service.ExecuteSQL
        Dim res As Integer
        Dim connection As New SqlConnection
        Dim command As New SqlCommand

        Try
            ' The named connection string must exist in the configuration file. If it does not,
            ' the indexer yields Nothing and reading ConnectionString throws, and that exception
            ' is rethrown by the Catch below.
            connection = New SqlConnection(ConfigurationManager.ConnectionStrings("GlucoGuardianCS").ConnectionString)
            command = New SqlCommand(SQL, connection)
            ' The connection is opened after the command is built but before it runs, because
            ' ExecuteNonQuery requires an open connection.
            connection.Open()
            res = command.ExecuteNonQuery
        Catch ex As Exception
            Throw ex
        Finally
            ' Disposing the connection also closes it and releases it back to the pool. This runs
            ' on success and on failure alike.
            If Not connection Is Nothing Then connection.Dispose()
            If Not command Is Nothing Then command.Dispose()
        End Try
        Return res
    End Function
    ''' <summary>
    ''' Returns the first column of the query result as a string, or an empty string when the query
    ''' yields no rows. Each row read overwrites res, so with several rows the last row whose first
    ''' column is not null wins. For example, rows 'A', NULL, 'C' give 'C', and rows 'A', NULL give
    ''' 'A'.
    ''' </summary>
    Public Function GetSQL(ByVal SQL As String) As String Implements IGG_Service.GetSQL
        Dim res As String = ""
        Dim connection As New SqlConnection
        Dim command As New SqlCommand
        Dim dr As SqlDataReader

        Try
            connection = New SqlConnection(ConfigurationManager.ConnectionStrings("GlucoGuardianCS").ConnectionString)
            command = New SqlCommand(SQL, connection)
            connection.Open()
            dr = command.ExecuteReader
            Do While dr.Read
                ' A null first column leaves res unchanged, because assigning DBNull to a String
                ' would throw an invalid cast.
                If Not IsDBNull(dr(0)) Then
                    ' Non-string values reach the String through Visual Basic's implicit
                    ' conversion, so a numeric 42 comes back as "42".
                    res = dr(0)
                End If

            Loop
        Catch ex As Exception
            Throw ex
        Finally
            ' The reader belongs to this connection, so disposing the connection here also ends
            ' any reading still in progress.
            If Not connection Is Nothing Then connection.Dispose()
            If Not command Is Nothing Then command.Dispose()
        End Try

        Return res
    End Function

    ''' <summary>
    ''' Builds one GG_analyzers object per row of the GG_analyzers table, filtered and sorted by the
    ''' caller's SQL fragments, and returns them in reader order. An empty table or a condition that
    ''' matches nothing gives an empty list rather than Nothing.
    ''' </summary>
    Function GetAnalyzers(strCondition As String, strOrder As String) As IEnumerable(Of GG_analyzers) Implements IGG_Service.GetAnalyzers
        Dim connection As New SqlConnection
        Dim command As New SqlCommand
        Dim dr As SqlDataReader
        Dim strSQL As String
        Dim GG_analyzers As GG_analyzers
        Dim analyzers_Collection As New List(Of GG_analyzers)

        Try
            connection = New SqlConnection(ConfigurationManager.ConnectionStrings("GlucoGuardianCS").ConnectionString)
            connection.Open()

            ' SELECT * puts every column of the table in the reader, but only the columns named
            ' below are copied. A column added to the table therefore needs no change here unless
            ' it should be returned.
            strSQL = "SELECT * FROM GG_analyzers"
            ' strCondition is appended after WHERE verbatim, so it must be a complete SQL
            ' predicate such as ANA_id_analyzer = 3. In Visual Basic a Nothing string compares
            ' equal to "", so passing Nothing also skips the clause.
            If strCondition <> "" Then strSQL = strSQL & " WHERE " & strCondition 'Filter condition
            ' strOrder must likewise be a valid ORDER BY list, for example ANA_factory_number
            ' DESC. When it is empty, rows come in whatever order the server returns them.
            If strOrder <> "" Then strSQL = strSQL & " ORDER BY " & strOrder 'Order condition

            command = New SqlCommand(strSQL, connection)
            dr = command.ExecuteReader

            ' Each pass creates a fresh object, so entries in the list never share state with one
            ' another.
            Do While dr.Read

                'Add the data of the reader to the collection
                GG_analyzers = New GG_analyzers

                ' Text columns map DBNull to an empty string and otherwise keep the value with
                ' leading and trailing spaces removed. A fixed-width value such as 'AB12    '
                ' therefore becomes 'AB12'.
                If IsDBNull(dr("ANA_factory_number")) Then
                    GG_analyzers.ANA_factory_number = ""
                Else
                    GG_analyzers.ANA_factory_number = Trim(dr("ANA_factory_number"))
                End If

                ' Id columns map DBNull to 0, so callers cannot tell a null id from a stored zero.
                ' Non-null values go through Visual Basic's implicit conversion to the property
                ' type.
                If IsDBNull(dr("ANA_id_analyzer")) Then
                    GG_analyzers.ANA_id_analyzer = 0
                Else
                    GG_analyzers.ANA_id_analyzer = dr("ANA_id_analyzer")
                End If

                analyzers_Collection.Add(GG_analyzers)
            Loop

        Catch ex As Exception
            ' Because the exception is rethrown, a partial list is never returned: a failure on
            ' any row discards all rows already read.
            Throw ex    'Raise exception
        Finally
            If Not connection Is Nothing Then connection.Dispose()
            If Not command Is Nothing Then command.Dispose()
        End Try
        ' The list is fully built before Finally disposes the connection, so callers enumerate
        ' in-memory objects and never touch the reader.
        Return analyzers_Collection
    End Function

    ''' <summary>
    ''' Reads configuration rows left-joined to their owning user, so each entry carries the user's
    ''' login next to its section, variable and value.
    ''' </summary>
    Public Function GetConfigurations(ByVal strCondition As String, ByVal strOrder As String) As System.Collections.Generic.IEnumerable(Of GG_configuration) Implements IGG_Service.GetConfigurations
        Dim connection As New SqlConnection
        Dim command As New SqlCommand
        Dim dr As SqlDataReader
        Dim strSQL As String
        Dim GG_configuration As GG_configuration
        Dim configuration_Collection As New List(Of GG_configuration)

        Try
            ' Open the connection
            connection = New SqlConnection(ConfigurationManager.ConnectionStrings("GlucoGuardianCS").ConnectionString)
            connection.Open()

            ' Execute SQL 
            strSQL = "SELECT * FROM GG_configuration LEFT JOIN GG_users ON (GG_configuration.USE_id_user = GG_users.USE_id_user)"
            ' The query joins two tables, so any column in strCondition that exists in both, such
            ' as USE_id_user, must be qualified with a table name. Otherwise the server rejects it
            ' as an ambiguous column.
            If strCondition <> "" Then strSQL = strSQL & " WHERE " & strCondition 'Filter condition
            If strOrder <> "" Then strSQL = strSQL & " ORDER BY " & strOrder 'Order condition

            command = New SqlCommand(strSQL, connection)
            dr = command.ExecuteReader

            ' With the LEFT JOIN, a configuration row with no matching user is still read once. A
            ' row that matches several users would appear once per match.
            Do While dr.Read

                'Add the data of the reader to the collection
                GG_configuration = New GG_configuration

                If IsDBNull(dr("CFG_section")) Then
                    GG_configuration.CFG_section = ""
                Else
                    GG_configuration.CFG_section = Trim(dr("CFG_section"))
                End If

                If IsDBNull(dr("CFG_variable")) Then
                    GG_configuration.CFG_variable = ""
                Else
                    GG_configuration.CFG_variable = Trim(dr("CFG_variable"))
                End If

                If IsDBNull(dr("CFG_value")) Then
                    GG_configuration.CFG_value = ""
                Else
                    GG_configuration.CFG_value = Trim(dr("CFG_value"))
                End If

                ' USE_login comes from the joined GG_users table, so a configuration row with no
                ' matching user still appears, just with an empty login.
                If IsDBNull(dr("USE_login")) Then
                    GG_configuration.USE_login = ""
                Else
                    GG_configuration.USE_login = Trim(dr("USE_login"))
                End If

                If IsDBNull(dr("CFG_id_configuration")) Then
                    GG_configuration.CFG_id_configuration = 0
                Else
                    GG_configuration.CFG_id_configuration = dr("CFG_id_configuration")
                End If

                ' Both joined tables have a USE_id_user column, and the reader's lookup by name
                ' returns the first match, which is the GG_configuration column. The stored id is
                ' therefore kept even when no user row matched.
                If IsDBNull(dr("USE_id_user")) Then
                    GG_configuration.USE_id_user = 0
                Else
                    GG_configuration.USE_id_user = dr("USE_id_user")
                End If

                configuration_Collection.Add(GG_configuration)

            Loop
        Catch ex As Exception
            Throw ex    'Raise exception
        Finally
            If Not connection Is Nothing Then connection.Dispose()
            If Not command Is Nothing Then command.Dispose()
        End Try

        ' Return the collection
        Return configuration_Collection
    End Function

    ''' <summary>
    ''' Reads destination rows, each left-joined to the addressed user and to the message it belongs
    ''' to. Status, recipient login, subject and message date are flattened into one object per
    ''' destination.
    ''' </summary>
    Function GetDestinations(ByVal strCondition As String, ByVal strOrder As String) As IEnumerable(Of GG_destinations) Implements IGG_Service.GetDestinations
        Dim connection As New SqlConnection
        Dim command As New SqlCommand
        Dim dr As SqlDataReader
        Dim strSQL As String
        Dim GG_destinations As GG_destinations
        Dim destinations_Collection As New List(Of GG_destinations)

        Try
            connection = New SqlConnection(ConfigurationManager.ConnectionStrings("GlucoGuardianCS").ConnectionString)
            connection.Open()

            ' The user join goes through USE_id_user_dest rather than USE_id_user, so USE_login
            ' here is the recipient's login. A missing user or message still leaves the
            ' destination row in the result.
            strSQL = "SELECT * FROM GG_destinations LEFT JOIN GG_users ON (GG_destinations.USE_id_user_dest = GG_users.USE_id_user)" &
                      " LEFT JOIN GG_messages ON (GG_destinations.MSG_id_message = GG_messages.MSG_id_message)"
            ' Columns present in more than one joined table, such as MSG_id_message, must be
            ' qualified in strCondition and strOrder to avoid an ambiguous column error.
            If strCondition <> "" Then strSQL = strSQL & " WHERE " & strCondition 'Filter condition
            If strOrder <> "" Then strSQL = strSQL & " ORDER BY " & strOrder 'Order condition

            command = New SqlCommand(strSQL, connection)
            dr = command.ExecuteReader

            Do While dr.Read

                'Add the data of the reader to the collection
                GG_destinations = New GG_destinations

                If IsDBNull(dr("MSD_status")) Then
                    GG_destinations.MSD_status = ""
                Else
                    GG_destinations.MSD_status = Trim(dr("MSD_status"))
                End If

                If IsDBNull(dr("USE_login")) Then
                    GG_destinations.USE_login = ""
                Else
                    GG_destinations.USE_login = Trim(dr("USE_login"))
                End If

                If IsDBNull(dr("MSG_subject")) Then
                    GG_destinations.MSG_subject = ""
                Else
                    GG_destinations.MSG_subject = Trim(dr("MSG_subject"))
                End If

                ' MSG_id_message exists in both GG_destinations and GG_messages, and the first
                ' match by name is the GG_destinations column. The id therefore survives even when
                ' the message row is missing.
                If IsDBNull(dr("MSG_id_message")) Then
                    GG_destinations.MSG_id_message = 0
                Else
                    GG_destinations.MSG_id_message = dr("MSG_id_message")
                End If

                If IsDBNull(dr("USE_id_user_dest")) Then
                    GG_destinations.USE_id_user_dest = 0
                Else
                    GG_destinations.USE_id_user_dest = dr("USE_id_user_dest")
                End If

                ' A null date is assigned Nothing. In Visual Basic, Nothing assigned to a value
                ' type yields that type's default, so a non-nullable Date property would hold its
                ' minimum value rather than null.
                If IsDBNull(dr("MSG_date")) Then
                    GG_destinations.MSG_date = Nothing
                Else
                    GG_destinations.MSG_date = dr("MSG_date")
                End If

                destinations_Collection.Add(GG_destinations)
            Loop

        Catch ex As Exception
            Throw ex    'Raise exception
        Finally
            If Not connection Is Nothing Then connection.Dispose()
            If Not command Is Nothing Then command.Dispose()
        End Try
        Return destinations_Collection
    End Function

    ''' <summary>
    ''' Reads log entries left-joined to the user they reference, returning computer, type, method,
    ''' description and login per entry. Entries whose user no longer exists still appear, with an
    ''' empty login.
    ''' </summary>
    Function GetLogs(ByVal strCondition As String, ByVal strOrder As String) As IEnumerable(Of GG_logs) Implements IGG_Service.GetLogs
        Dim connection As New SqlConnection
        Dim command As New SqlCommand
        Dim dr As SqlDataReader
        Dim strSQL As String
        Dim GG_logs As GG_logs
        Dim logs_Collection As New List(Of GG_logs)

        Try
            connection = New SqlConnection(ConfigurationManager.ConnectionStrings("GlucoGuardianCS").ConnectionString)
            connection.Open()

            ' Because GG_users is joined, USE_id_user is in two tables and must be qualified when
            ' used in strCondition or strOrder.
            strSQL = "SELECT * FROM GG_logs LEFT JOIN GG_users ON (GG_logs.USE_id_user = GG_users.USE_id_user)"
            If strCondition <> "" Then strSQL = strSQL & " WHERE " & strCondition 'Filter condition
            If strOrder <> "" Then strSQL = strSQL & " ORDER BY " & strOrder 'Order condition

            command = New SqlCommand(strSQL, connection)
            dr = command.ExecuteReader

            Do While dr.Read

                'Add the data of the reader to the collection
                GG_logs = New GG_logs

                If IsDBNull(dr("LOG_computer")) Then
                    GG_logs.LOG_computer = ""
                Else
                    GG_logs.LOG_computer = Trim(dr("LOG_computer"))
                End If

                If IsDBNull(dr("LOG_type")) Then
                    GG_logs.LOG_type = ""
                Else
                    GG_logs.LOG_type = Trim(dr("LOG_type"))
                End If

                If IsDBNull(dr("LOG_method")) Then
                    GG_logs.LOG_method = ""
                Else
                    GG_logs.LOG_method = Trim(dr("LOG_method"))
                End If

                If IsDBNull(dr("LOG_description")) Then
                    GG_logs.LOG_description = ""
                Else
                    GG_logs.LOG_description = Trim(dr("LOG_description"))
                End If

                ' USE_login comes from the joined user row. It is empty both when the log has no
                ' user id and when the id matches no user.
                If IsDBNull(dr("USE_login")) Then
                    GG_logs.USE_login = ""
                Else
                    GG_logs.USE_login = Trim(dr("USE_login"))
                End If

                If IsDBNull(dr("LOG_id_log")) Then
                    GG_logs.LOG_id_log = 0
                Else
                    GG_logs.LOG_id_log = dr("LOG_id_log")
                End If

                ' The lookup by name returns the first USE_id_user column, the one from GG_logs,
                ' so the logged id is kept even when the user row is missing.
                If IsDBNull(dr("USE_id_user")) Then
                    GG_logs.USE_id_user = 0
                Else
                    GG_logs.USE_id_user = dr("USE_id_user")
                End If

                ' LOG_date keeps its full date and time as read; unlike GetResults, nothing here
                ' splits it.
                If IsDBNull(dr("LOG_date")) Then
                    GG_logs.LOG_date = Nothing
                Else
                    GG_logs.LOG_date = dr("LOG_date")
                End If

                logs_Collection.Add(GG_logs)
            Loop

        Catch ex As Exception
            Throw ex    'Raise exception
        Finally
            If Not connection Is Nothing Then connection.Dispose()
            If Not command Is Nothing Then command.Dispose()
        End Try
        Return logs_Collection
    End Function

    ''' <summary>
    ''' Reads messages left-joined to their author, so each message carries the author's login along
    ''' with subject, body and date.
    ''' </summary>
    Function GetMessages(ByVal strCondition As String, ByVal strOrder As String) As IEnumerable(Of GG_messages) Implements IGG_Service.GetMessages
        Dim connection As New SqlConnection
        Dim command As New SqlCommand
        Dim dr As SqlDataReader
        Dim strSQL As String
        Dim GG_messages As GG_messages
        Dim messages_Collection As New List(Of GG_messages)

        Try
            connection = New SqlConnection(ConfigurationManager.ConnectionStrings("GlucoGuardianCS").ConnectionString)
            connection.Open()

            strSQL = "SELECT * FROM GG_messages LEFT JOIN GG_users ON (GG_messages.USE_id_user = GG_users.USE_id_user)"
            ' USE_id_user appears in both GG_messages and GG_users, so it must carry a table
            ' prefix when used in strCondition or strOrder.
            If strCondition <> "" Then strSQL = strSQL & " WHERE " & strCondition 'Filter condition
            If strOrder <> "" Then strSQL = strSQL & " ORDER BY " & strOrder 'Order condition

            command = New SqlCommand(strSQL, connection)
            dr = command.ExecuteReader

            Do While dr.Read

                'Add the data of the reader to the collection
                GG_messages = New GG_messages

                If IsDBNull(dr("MSG_subject")) Then
                    GG_messages.MSG_subject = ""
                Else
                    GG_messages.MSG_subject = Trim(dr("MSG_subject"))
                End If

                ' The message body is trimmed like every other text column, so any leading
                ' indentation or trailing blank space in the stored text is lost.
                If IsDBNull(dr("MSG_message")) Then
                    GG_messages.MSG_message = ""
                Else
                    GG_messages.MSG_message = Trim(dr("MSG_message"))
                End If

                If IsDBNull(dr("USE_login")) Then
                    GG_messages.USE_login = ""
                Else
                    GG_messages.USE_login = Trim(dr("USE_login"))
                End If

                If IsDBNull(dr("MSG_id_message")) Then
                    GG_messages.MSG_id_message = 0
                Else
                    GG_messages.MSG_id_message = dr("MSG_id_message")
                End If

                ' The first USE_id_user column by name belongs to GG_messages, so the author id is
                ' kept even when the author row is missing.
                If IsDBNull(dr("USE_id_user")) Then
                    GG_messages.USE_id_user = 0
                Else
                    GG_messages.USE_id_user = dr("USE_id_user")
                End If

                ' A null MSG_date becomes Nothing, which for a value-type property means its
                ' default value, as in GetDestinations.
                If IsDBNull(dr("MSG_date")) Then
                    GG_messages.MSG_date = Nothing
                Else
                    GG_messages.MSG_date = dr("MSG_date")
                End If

                messages_Collection.Add(GG_messages)
            Loop

        Catch ex As Exception
            Throw ex    'Raise exception
        Finally
            If Not connection Is Nothing Then connection.Dispose()
            If Not command Is Nothing Then command.Dispose()
        End Try
        Return messages_Collection
    End Function

    ''' <summary>
    ''' Reads patients from a single table with no joins, so any of its columns can be used
    ''' unqualified in strCondition and strOrder.
    ''' </summary>
    Function GetPatients(strCondition As String, strOrder As String) As IEnumerable(Of GG_patients) Implements IGG_Service.GetPatients
        Dim connection As New SqlConnection
        Dim command As New SqlCommand
        Dim dr As SqlDataReader
        Dim strSQL As String
        Dim GG_patients As GG_patients
        Dim patients_Collection As New List(Of GG_patients)

        Try
            connection = New SqlConnection(ConfigurationManager.ConnectionStrings("GlucoGuardianCS").ConnectionString)
            connection.Open()

            strSQL = "SELECT * FROM GG_patients"
            If strCondition <> "" Then strSQL = strSQL & " WHERE " & strCondition 'Filter condition
            If strOrder <> "" Then strSQL = strSQL & " ORDER BY " & strOrder 'Order condition

            command = New SqlCommand(strSQL, connection)
            dr = command.ExecuteReader

            Do While dr.Read

                'Add the data of the reader to the collection
                GG_patients = New GG_patients

                If IsDBNull(dr("PAT_name")) Then
                    GG_patients.PAT_name = ""
                Else
                    GG_patients.PAT_name = Trim(dr("PAT_name"))
                End If

                If IsDBNull(dr("PAT_surname")) Then
                    GG_patients.PAT_surname = ""
                Else
                    GG_patients.PAT_surname = Trim(dr("PAT_surname"))
                End If

                ' The history number is kept as text, so a value with leading zeros such as 00123
                ' stays intact apart from trimmed spaces.
                If IsDBNull(dr("PAT_history_number")) Then
                    GG_patients.PAT_history_number = ""
                Else
                    GG_patients.PAT_history_number = Trim(dr("PAT_history_number"))
                End If

                ' A null patient id becomes 0, which callers see the same way as a stored zero.
                If IsDBNull(dr("PAT_id_patient")) Then
                    GG_patients.PAT_id_patient = 0
                Else
                    GG_patients.PAT_id_patient = dr("PAT_id_patient")
                End If

                patients_Collection.Add(GG_patients)
            Loop

        Catch ex As Exception
            Throw ex    'Raise exception
        Finally
            If Not connection Is Nothing Then connection.Dispose()
            If Not command Is Nothing Then command.Dispose()
        End Try
        Return patients_Collection

    End Function

    ''' <summary>
    ''' Reads results left-joined to five lookup tables. Each result carries the analyzer factory
    ''' number, patient history number, section, service and test descriptions along with all
    ''' foreign-key ids. A result whose lookups are missing still appears, with those text fields
    ''' empty.
    ''' </summary>
    Function GetResults(strCondition As String, strOrder As String) As IEnumerable(Of GG_results) Implements IGG_Service.GetResults
        Dim connection As New SqlConnection
        Dim command As New SqlCommand
        Dim dr As SqlDataReader
        Dim strSQL As String
        Dim GG_results As GG_results
        Dim results_Collection As New List(Of GG_results)
        ' Holds the raw RES_date of the current row so it can be split into a date part and a time
        ' part near the end of the loop.
        Dim dateTemp As Date

        Try
            connection = New SqlConnection(ConfigurationManager.ConnectionStrings("GlucoGuardianCS").ConnectionString)
            connection.Open()

            ' All joins are LEFT, so no result row is dropped for a dangling foreign key. A WHERE
            ' test on a joined column, such as GG_patients.PAT_name = 'X', does still exclude rows
            ' whose join found nothing, because the joined value is NULL.
            strSQL = "SELECT * FROM GG_results LEFT JOIN GG_analyzers ON (GG_results.ANA_id_analyzer = GG_analyzers.ANA_id_analyzer)"
            strSQL += " LEFT JOIN GG_patients ON (GG_results.PAT_id_patient = GG_patients.PAT_id_patient)"
            strSQL += " LEFT JOIN GG_sections ON (GG_results.SEC_id_section = GG_sections.SEC_id_section)"
            strSQL += " LEFT JOIN GG_services ON (GG_results.SER_id_service = GG_services.SER_id_service)"
            strSQL += " LEFT JOIN GG_tests ON (GG_results.TES_id_test = GG_tests.TES_id_test)"

            ' Each id column such as ANA_id_analyzer or TES_id_test exists in GG_results and in
            ' its lookup table, so it must be written with a table prefix in strCondition or
            ' strOrder.
            If strCondition <> "" Then strSQL = strSQL & " WHERE " & strCondition 'Filter condition
            If strOrder <> "" Then strSQL = strSQL & " ORDER BY " & strOrder 'Order condition

            command = New SqlCommand(strSQL, connection)
            dr = command.ExecuteReader

            Do While dr.Read

                'Add the data of the reader to the collection
                GG_results = New GG_results

                If IsDBNull(dr("RES_barcode")) Then
                    GG_results.RES_barcode = ""
                Else
                    GG_results.RES_barcode = Trim(dr("RES_barcode"))
                End If

                If IsDBNull(dr("RES_control")) Then
                    GG_results.RES_control = ""
                Else
                    GG_results.RES_control = Trim(dr("RES_control"))
                End If

                If IsDBNull(dr("RES_incidence")) Then
                    GG_results.RES_incidence = ""
                Else
                    GG_results.RES_incidence = Trim(dr("RES_incidence"))
                End If

                If IsDBNull(dr("RES_level")) Then
                    GG_results.RES_level = ""
                Else
                    GG_results.RES_level = Trim(dr("RES_level"))
                End If

                If IsDBNull(dr("RES_operator")) Then
                    GG_results.RES_operator = ""
                Else
                    GG_results.RES_operator = Trim(dr("RES_operator"))
                End If

                If IsDBNull(dr("RES_reactive")) Then
                    GG_results.RES_reactive = ""
                Else
                    GG_results.RES_reactive = Trim(dr("RES_reactive"))
                End If

                ' RES_result is converted with CInt after trimming, so ' 12 ' becomes 12. CInt
                ' rounds halves to the even neighbour, so under a culture that uses the point as
                ' decimal separator '12.5' gives 12 and '13.5' gives 14. Non-numeric text throws
                ' and aborts the whole call through the Catch below.
                If IsDBNull(dr("RES_result")) Then
                    GG_results.RES_result = 0
                Else
                    GG_results.RES_result = CInt(Trim(dr("RES_result")))
                End If

                If IsDBNull(dr("RES_type")) Then
                    GG_results.RES_type = ""
                Else
                    GG_results.RES_type = Trim(dr("RES_type"))
                End If

                ' The analyzer, patient, section, service and test texts come from the joined
                ' tables and are empty when the matching lookup row is missing.
                If IsDBNull(dr("ANA_factory_number")) Then
                    GG_results.ANA_factory_number = ""
                Else
                    GG_results.ANA_factory_number = Trim(dr("ANA_factory_number"))
                End If

                If IsDBNull(dr("PAT_history_number")) Then
                    GG_results.PAT_history_number = ""
                Else
                    GG_results.PAT_history_number = Trim(dr("PAT_history_number"))
                End If

                If IsDBNull(dr("SEC_description")) Then
                    GG_results.SEC_description = ""
                Else
                    GG_results.SEC_description = Trim(dr("SEC_description"))
                End If

                If IsDBNull(dr("SER_description")) Then
                    GG_results.SER_description = ""
                Else
                    GG_results.SER_description = Trim(dr("SER_description"))
                End If

                If IsDBNull(dr("TES_name")) Then
                    GG_results.TES_name = ""
                Else
                    GG_results.TES_name = Trim(dr("TES_name"))
                End If

                If IsDBNull(dr("RES_id_result")) Then
                    GG_results.RES_id_result = 0
                Else
                    GG_results.RES_id_result = dr("RES_id_result")
                End If

                ' The column name is written in lower case here. The reader's lookup by name falls
                ' back to a case-insensitive match, so it still finds RES_high.
                If IsDBNull(dr("res_high")) Then
                    GG_results.RES_high = 0
                Else
                    GG_results.RES_high = dr("res_high")
                End If

                ' Null limits become 0, so a result with no stored low or high limit cannot be
                ' told apart from one whose limit really is 0.
                If IsDBNull(dr("RES_low")) Then
                    GG_results.RES_low = 0
                Else
                    GG_results.RES_low = dr("RES_low")
                End If

                ' ANA_id_analyzer, PAT_id_patient, SEC_id_section, SER_id_service and TES_id_test
                ' each appear in GG_results and in a joined table. The lookup by name returns the
                ' first of them, the GG_results column, so the id is filled even when the lookup
                ' row is missing.
                If IsDBNull(dr("ANA_id_analyzer")) Then
                    GG_results.ANA_id_analyzer = 0
                Else
                    GG_results.ANA_id_analyzer = dr("ANA_id_analyzer")
                End If

                If IsDBNull(dr("PAT_id_patient")) Then
                    GG_results.PAT_id_patient = 0
                Else
                    GG_results.PAT_id_patient = dr("PAT_id_patient")
                End If

                If IsDBNull(dr("SEC_id_section")) Then
                    GG_results.SEC_id_section = 0
                Else
                    GG_results.SEC_id_section = dr("SEC_id_section")
                End If

                If IsDBNull(dr("SER_id_service")) Then
                    GG_results.SER_id_service = 0
                Else
                    GG_results.SER_id_service = dr("SER_id_service")
                End If

                If IsDBNull(dr("TES_id_test")) Then
                    GG_results.TES_id_test = 0
                Else
                    GG_results.TES_id_test = dr("TES_id_test")
                End If

                ' Break the data and hour
                dateTemp = New Date
                ' dateTemp is reset to a new Date just before this, so a null RES_date cannot
                ' leave the previous row's value behind. The branches below ignore dateTemp in
                ' that case anyway.
                If Not IsDBNull(dr("RES_date")) Then dateTemp = dr("RES_date")

                If IsDBNull(dr("RES_date")) Then
                    GG_results.RES_date = Nothing
                Else
                    ' Keeps only the calendar day: a stored value of 14:30:15 on some day D
                    ' becomes D at 00:00:00.
                    GG_results.RES_date = New Date(dateTemp.Year, dateTemp.Month, dateTemp.Day, 0, 0, 0)
                End If

                If IsDBNull(dr("RES_date")) Then
                    GG_results.RES_hour = Nothing
                Else
                    ' Keeps only the time of day, placed on the date the call runs. The same
                    ' 14:30:15 value becomes today at 14:30:15, so only the hour, minute and
                    ' second of RES_hour carry stored information.
                    GG_results.RES_hour = New Date(Now.Year, Now.Month, Now.Day, dateTemp.Hour, dateTemp.Minute, dateTemp.Second)
                End If

                results_Collection.Add(GG_results)
            Loop

        Catch ex As Exception
            Throw ex    'Raise exception
        Finally
            If Not connection Is Nothing Then connection.Dispose()
            If Not command Is Nothing Then command.Dispose()
        End Try
        Return results_Collection

    End Function


    ''' <summary>
    ''' Reads sections from a single table, copying the description and id of each row, with nulls
    ''' mapped to an empty string and 0.
    ''' </summary>
    Function GetSections(strCondition As String, strOrder As String) As IEnumerable(Of GG_sections) Implements IGG_Service.GetSections
        Dim connection As New SqlConnection
        Dim command As New SqlCommand
        Dim dr As SqlDataReader
        Dim strSQL As String
        Dim GG_sections As GG_sections
        Dim sections_Collection As New List(Of GG_sections)

        Try
            connection = New SqlConnection(ConfigurationManager.ConnectionStrings("GlucoGuardianCS").ConnectionString)
            connection.Open()

            ' No join is made, so the section columns can be used unqualified in strCondition and
            ' strOrder.
            strSQL = "SELECT * FROM GG_sections"
            If strCondition <> "" Then strSQL = strSQL & " WHERE " & strCondition 'Filter condition
            If strOrder <> "" Then strSQL = strSQL & " ORDER BY " & strOrder 'Order condition

            command = New SqlCommand(strSQL, connection)
            dr = command.ExecuteReader

            Do While dr.Read

                'Add the data of the reader to the collection
                GG_sections = New GG_sections

                If IsDBNull(dr("SEC_description")) Then
                    GG_sections.SEC_description = ""
                Else
                    GG_sections.SEC_description = Trim(dr("SEC_description"))
                End If

                If IsDBNull(dr("SEC_id_section")) Then
                    GG_sections.SEC_id_section = 0
                Else
                    GG_sections.SEC_id_section = dr("SEC_id_section")
                End If

                sections_Collection.Add(GG_sections)
            Loop

        Catch ex As Exception
            Throw ex    'Raise exception
        Finally
            If Not connection Is Nothing Then connection.Dispose()
            If Not command Is Nothing Then command.Dispose()
        End Try
        Return sections_Collection


    End Function

    ''' <summary>
    ''' Reads services from a single table, copying the description and id of each row, with nulls
    ''' mapped to an empty string and 0.
    ''' </summary>
    Function GetServices(strCondition As String, strOrder As String) As IEnumerable(Of GG_services) Implements IGG_Service.GetServices
        Dim connection As New SqlConnection
        Dim command As New SqlCommand
        Dim dr As SqlDataReader
        Dim strSQL As String
        Dim GG_services As GG_services
        Dim services_Collection As New List(Of GG_services)

        Try
            connection = New SqlConnection(ConfigurationManager.ConnectionStrings("GlucoGuardianCS").ConnectionString)
            connection.Open()

            ' As in GetSections, the table stands alone and the caller's condition and order text
            ' are appended unchanged.
            strSQL = "SELECT * FROM GG_services"
            If strCondition <> "" Then strSQL = strSQL & " WHERE " & strCondition 'Filter condition
            If strOrder <> "" Then strSQL = strSQL & " ORDER BY " & strOrder 'Order condition

            command = New SqlCommand(strSQL, connection)
            dr = command.ExecuteReader

            Do While dr.Read

                'Add the data of the reader to the collection
                GG_services = New GG_services

                If IsDBNull(dr("SER_description")) Then
                    GG_services.SER_description = ""
                Else
                    GG_services.SER_description = Trim(dr("SER_description"))
                End If

                If IsDBNull(dr("SER_id_service")) Then
                    GG_services.SER_id_service = 0
                Else
                    GG_services.SER_id_service = dr("SER_id_service")
                End If

                services_Collection.Add(GG_services)
            Loop

        Catch ex As Exception
            Throw ex    'Raise exception
        Finally
            If Not connection Is Nothing Then connection.Dispose()
            If Not command Is Nothing Then command.Dispose()
        End Try
        Return services_Collection

    End Function


    ''' <summary>
    ''' Reads tests left-joined to their unit, so each test carries its unit description. A test
    ''' whose unit is missing still appears, with an empty description.
    ''' </summary>
    Function GetTests(strCondition As String, strOrder As String) As IEnumerable(Of GG_tests) Implements IGG_Service.GetTests
        Dim connection As New SqlConnection
        Dim command As New SqlCommand
        Dim dr As SqlDataReader
        Dim strSQL As String
        Dim GG_tests As GG_tests
        Dim tests_Collection As New List(Of GG_tests)

        Try
            connection = New SqlConnection(ConfigurationManager.ConnectionStrings("GlucoGuardianCS").ConnectionString)
            connection.Open()

            ' UNI_id_units exists in both tables and needs a table prefix when used in
            ' strCondition or strOrder.
            strSQL = "SELECT * FROM GG_tests LEFT JOIN GG_units ON (GG_tests.UNI_id_units = GG_units.UNI_id_units)"
            If strCondition <> "" Then strSQL = strSQL & " WHERE " & strCondition 'Filter condition
            If strOrder <> "" Then strSQL = strSQL & " ORDER BY " & strOrder 'Order condition

            command = New SqlCommand(strSQL, connection)
            dr = command.ExecuteReader

            Do While dr.Read

                'Add the data of the reader to the collection
                GG_tests = New GG_tests

                If IsDBNull(dr("TES_name")) Then
                    GG_tests.TES_name = ""
                Else
                    GG_tests.TES_name = Trim(dr("TES_name"))
                End If

                If IsDBNull(dr("UNI_description")) Then
                    GG_tests.UNI_description = ""
                Else
                    GG_tests.UNI_description = Trim(dr("UNI_description"))
                End If

                If IsDBNull(dr("TES_id_test")) Then
                    GG_tests.TES_id_test = 0
                Else
                    GG_tests.TES_id_test = dr("TES_id_test")
                End If

                ' The first UNI_id_units column by name belongs to GG_tests, so the test's unit id
                ' is kept even when the unit row is missing.
                If IsDBNull(dr("UNI_id_units")) Then
                    GG_tests.UNI_id_units = 0
                Else
                    GG_tests.UNI_id_units = dr("UNI_id_units")
                End If

                tests_Collection.Add(GG_tests)
            Loop

        Catch ex As Exception
            Throw ex    'Raise exception
        Finally
            If Not connection Is Nothing Then connection.Dispose()
            If Not command Is Nothing Then command.Dispose()
        End Try
        Return tests_Collection

    End Function


    ''' <summary>
    ''' Reads units from a single table, copying the description and id of each row, with nulls
    ''' mapped to an empty string and 0.
    ''' </summary>
    Function GetUnits(strCondition As String, strOrder As String) As IEnumerable(Of GG_units) Implements IGG_Service.GetUnits
        Dim connection As New SqlConnection
        Dim command As New SqlCommand
        Dim dr As SqlDataReader
        Dim strSQL As String
        Dim GG_units As GG_units
        Dim units_Collection As New List(Of GG_units)

        Try
            connection = New SqlConnection(ConfigurationManager.ConnectionStrings("GlucoGuardianCS").ConnectionString)
            connection.Open()

            strSQL = "SELECT * FROM GG_units"
            If strCondition <> "" Then strSQL = strSQL & " WHERE " & strCondition 'Filter condition
            If strOrder <> "" Then strSQL = strSQL & " ORDER BY " & strOrder 'Order condition

            command = New SqlCommand(strSQL, connection)
            dr = command.ExecuteReader

            Do While dr.Read

                'Add the data of the reader to the collection
                GG_units = New GG_units

                If IsDBNull(dr("UNI_description")) Then
                    GG_units.UNI_description = ""
                Else
                    GG_units.UNI_description = Trim(dr("UNI_description"))
                End If

                If IsDBNull(dr("UNI_id_units")) Then
                    GG_units.UNI_id_units = 0
                Else
                    GG_units.UNI_id_units = dr("UNI_id_units")
                End If

                units_Collection.Add(GG_units)
            Loop

        Catch ex As Exception
            Throw ex    'Raise exception
        Finally
            If Not connection Is Nothing Then connection.Dispose()
            If Not command Is Nothing Then command.Dispose()
        End Try
        Return units_Collection
    End Function

    ''' <summary>
    ''' Reads users from a single table and returns every copied column, including the stored
    ''' password value and the logo, for each row matched by strCondition.
    ''' </summary>
    Function GetUsers(strCondition As String, strOrder As String) As IEnumerable(Of GG_users) Implements IGG_Service.GetUsers
        Dim connection As New SqlConnection
        Dim command As New SqlCommand
        Dim dr As SqlDataReader
        Dim strSQL As String
        Dim GG_users As GG_users
        Dim users_Collection As New List(Of GG_users)

        Try
            connection = New SqlConnection(ConfigurationManager.ConnectionStrings("GlucoGuardianCS").ConnectionString)
            connection.Open()

            strSQL = "SELECT * FROM GG_users"
            If strCondition <> "" Then strSQL = strSQL & " WHERE " & strCondition 'Filter condition
            If strOrder <> "" Then strSQL = strSQL & " ORDER BY " & strOrder 'Order condition

            command = New SqlCommand(strSQL, connection)
            dr = command.ExecuteReader

            Do While dr.Read

                'Add the data of the reader to the collection
                GG_users = New GG_users

                If IsDBNull(dr("USE_name")) Then
                    GG_users.USE_name = ""
                Else
                    GG_users.USE_name = Trim(dr("USE_name"))
                End If

                If IsDBNull(dr("USE_login")) Then
                    GG_users.USE_login = ""
                Else
                    GG_users.USE_login = Trim(dr("USE_login"))
                End If

                ' The password column is trimmed like other text, so a stored value with trailing
                ' spaces is returned without them. Any comparison against it must account for
                ' that.
                If IsDBNull(dr("USE_password")) Then
                    GG_users.USE_password = ""
                Else
                    GG_users.USE_password = Trim(dr("USE_password"))
                End If

                If IsDBNull(dr("USE_type")) Then
                    GG_users.USE_type = ""
                Else
                    GG_users.USE_type = Trim(dr("USE_type"))
                End If

                If IsDBNull(dr("USE_id_user")) Then
                    GG_users.USE_id_user = 0
                Else
                    GG_users.USE_id_user = dr("USE_id_user")
                End If

                ' USE_active is assigned through Visual Basic's implicit conversion without
                ' trimming, and a null becomes 0.
                If IsDBNull(dr("USE_active")) Then
                    GG_users.USE_active = 0
                Else
                    GG_users.USE_active = dr("USE_active")
                End If

                ' USE_logo is the image column written by InsertUserLogo. A null becomes Nothing
                ' here, matching how InsertUserLogo turns Nothing back into DBNull.
                If IsDBNull(dr("USE_logo")) Then
                    GG_users.USE_logo = Nothing
                Else
                    GG_users.USE_logo = dr("USE_logo")
                End If

                users_Collection.Add(GG_users)
            Loop

        Catch ex As Exception
            Throw ex    'Raise exception
        Finally
            If Not connection Is Nothing Then connection.Dispose()
            If Not command Is Nothing Then command.Dispose()
        End Try
        Return users_Collection

    End Function

    ''' <summary>
    ''' Replaces the logo of existing users matched by USE_id_user and returns ExecuteNonQuery's
    ''' count of updated rows, so 0 means no user has that id. The method runs an UPDATE and never
    ''' adds a row.
    ''' </summary>
    Function InsertUserLogo(obj_User As GG_users) As Integer Implements IGG_Service.InsertUserLogo

        Dim output As Integer
        Dim connection As New SqlConnection
        Dim command As New SqlCommand
        Dim strSQL As String

        Try
            ' Open the connection
            connection = New SqlConnection(ConfigurationManager.ConnectionStrings("GlucoGuardianCS").ConnectionString)

            ' Execute the SQL
            strSQL = "UPDATE GG_users SET USE_logo=@USE_logo where USE_id_user=@USE_id_user "
            command = New SqlCommand(strSQL, connection)
            ' The connection is opened before the parameters are attached. That order does not
            ' matter, because parameter values are only sent when the command executes.
            connection.Open()

            ' Both values go in as typed parameters instead of being joined into the statement
            ' text. BigInt is SQL Server's 64-bit integer type.
            Dim idParameter As New SqlParameter("@USE_id_user", SqlDbType.BigInt)
            idParameter.Value = obj_User.USE_id_user
            command.Parameters.Add(idParameter)

            Dim logoParameter As New SqlParameter("@USE_logo", SqlDbType.Image)
            ' If(CObj(x), DBNull.Value) yields the logo when it is not Nothing and DBNull.Value
            ' otherwise. Passing a user without a logo therefore clears the column instead of
            ' failing on a parameter with no value.
            logoParameter.Value = If(CObj(obj_User.USE_logo), DBNull.Value)
            command.Parameters.Add(logoParameter)

            output = command.ExecuteNonQuery 'Return 1 if the insertion is possible
        Catch ex As Exception
            Throw ex    'Raise exception
        Finally
            If Not connection Is Nothing Then connection.Dispose()
            If Not command Is Nothing Then command.Dispose()
        End Try
        ' If the UPDATE fails, this line is never reached, because the exception is rethrown after
        ' Finally disposes the connection and command.
        Return output
    End Function

#End Region

End Class
