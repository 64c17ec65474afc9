Imports GlucoGuardian.Business.Logic.Objects
Imports GlucoGuardian_DAO
Imports Xunit

''' <summary>Jobs S1-S4 through DAO, the self-hosted service and the stand-in, as the desktop program calls them.</summary>
<Collection("Service")>
Public Class DataLayerTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own timestamp. Tests format
    ''' it as "yyyyMMdd HH:mm:ss" for inserts and as "dd/MM/yyyy" for day filters, so the sub-second
    ''' part never reaches the database.
    ''' </summary>
    Private ReadOnly now As Date = Date.Now

    ''' <summary>
    ''' Taking the fixture makes xUnit start the shared ServiceFixture once for the "Service"
    ''' collection before any test here. That fixture has already pointed DAO at the self-hosted
    ''' service, so the empty body needs nothing from it.
    ''' </summary>
    Public Sub New(fixture As ServiceFixture)
    End Sub

    ' S1
    <Fact>
    Public Sub ExecuteSqlReturnsTheRowCountAndTheChangeIsReadBack()
        ' The database is shared by the whole collection and is not reset between tests, so each
        ' test uses its own ids and names (101, 102, 201, 'lab1', 'boss') to keep clear of the
        ' others' rows.
        Assert.Equal(1, DAO.ExecuteSQL("INSERT INTO GG_patients (PAT_id_patient,PAT_history_number,PAT_name,PAT_surname) VALUES(101,'H101','Ann','Smith')"))
        Assert.Equal(1, DAO.ExecuteSQL("INSERT INTO GG_patients (PAT_id_patient,PAT_history_number,PAT_name,PAT_surname) VALUES(102,'H102','Bob','Smith')"))
        Assert.Equal(2, DAO.ExecuteSQL("UPDATE GG_patients SET PAT_surname='Jones' WHERE PAT_id_patient IN (101,102)"))
        ' The condition and the ordering go in as bare SQL fragments, WHERE text and ORDER BY
        ' text. Ordering by id makes the two surnames come back in a fixed sequence for the
        ' comparison.
        Assert.Equal({"Jones", "Jones"}, DAO.GetPatients("PAT_id_patient IN (101,102)", "PAT_id_patient").Select(Function(p) p.PAT_surname))
        ' A statement that matches no row gives a count of 0, not an error.
        Assert.Equal(0, DAO.ExecuteSQL("DELETE FROM GG_patients WHERE PAT_id_patient=999"))
    End Sub

    ' S2: the Messages and Users pages' INSERT ...;SELECT SCOPE_IDENTITY(), and the last row's first column
    <Fact>
    Public Sub GetSqlAnswersTheNewRowsIdentityAndTheLastRow()
        ' GetSQL gives the last row's first column as text. After "INSERT ...;SELECT
        ' SCOPE_IDENTITY()" that is the new identity, which CLng turns into a number.
        Dim first = CLng(DAO.GetSQL("INSERT INTO GG_messages (USE_id_user,MSG_subject,MSG_message,MSG_date) VALUES(1,'first','text','" & Format(now, "yyyyMMdd HH:mm:ss") & "')" & ";SELECT SCOPE_IDENTITY()"))
        Dim second = CLng(DAO.GetSQL("INSERT INTO GG_messages (USE_id_user,MSG_subject,MSG_message,MSG_date) VALUES(1,'second','text','" & Format(now, "yyyyMMdd HH:mm:ss") & "')" & ";SELECT SCOPE_IDENTITY()"))
        ' No other insert into GG_messages runs between the two, so the identity advances by
        ' exactly one.
        Assert.Equal(first + 1, second)
        ' Ordered ascending, the last row holds the highest id, which is the second insert. So an
        ' answer equal to second shows that GetSQL reads the last row, not the first.
        Assert.Equal(CStr(second), DAO.GetSQL("SELECT MSG_id_message FROM GG_messages ORDER BY MSG_id_message"))
        Assert.Equal("first", DAO.GetSQL("SELECT MSG_subject FROM GG_messages WHERE MSG_id_message=" & first))
        ' A query that returns no row gives an empty string rather than Nothing or an error.
        Assert.Equal("", DAO.GetSQL("SELECT MSG_subject FROM GG_messages WHERE MSG_id_message=-1"))
    End Sub

    ' S3: GetResults joins patient, section, service, analyzer and test, and splits RES_date.
    <Fact>
    Public Sub GetResultsCarriesTheJoinedColumnsAndSplitsTheDate()
        DAO.ExecuteSQL("INSERT INTO GG_patients (PAT_id_patient,PAT_history_number,PAT_name,PAT_surname) VALUES(201,'H201','Carl','Diaz')")
        DAO.ExecuteSQL("INSERT INTO GG_sections (SEC_id_section,SEC_description) VALUES(21,'Ward A')")
        DAO.ExecuteSQL("INSERT INTO GG_services (SER_id_service,SER_description) VALUES(31,'Endocrinology')")
        DAO.ExecuteSQL("INSERT INTO GG_analyzers (ANA_id_analyzer,ANA_factory_number) VALUES(41,'AN-41')")
        ' Whole seconds today (09:30:15) survive the "yyyyMMdd HH:mm:ss" text exactly, so the time
        ' can be compared to the tick.
        Dim taken = New Date(now.Year, now.Month, now.Day, 9, 30, 15)
        DAO.ExecuteSQL("INSERT INTO GG_results (RES_barcode,PAT_id_patient,RES_date,SEC_id_section,SER_id_service,ANA_id_analyzer,RES_result,TES_id_test,RES_high,RES_low,RES_type,RES_operator) VALUES('MANUAL',201,'" &
                       Format(taken, "yyyyMMdd HH:mm:ss") & "',21,31,41,135,1,110,70,'RES','admin')")

        ' GetResults joins several tables, so the condition names GG_tests and GG_patients
        ' explicitly. Assert.Single fails on none or on several rows, and test 1 is the seeded
        ' test that the next assertion expects to be called GLU.
        Dim result = Assert.Single(DAO.GetResults("GG_tests.TES_id_test=1 AND RES_type='RES' AND GG_patients.PAT_id_patient=201", "RES_date DESC"))
        Assert.Equal({"H201", "Ward A", "Endocrinology", "AN-41", "GLU", "admin"},
                     {result.PAT_history_number, result.SEC_description, result.SER_description, result.ANA_factory_number, result.TES_name, result.RES_operator})
        Assert.Equal({135, 110, 70, 1}, {result.RES_result, result.RES_high, result.RES_low, result.TES_id_test})
        ' RES_date comes back as the date alone and RES_hour carries the time. For 09:30:15 today,
        ' RES_date equals taken.Date and RES_hour's TimeOfDay equals 09:30:15.
        Assert.Equal(taken.Date, result.RES_date)
        Assert.Equal(taken.TimeOfDay, result.RES_hour.TimeOfDay)

        ' The Results page's filter: type, a day-first date range and the section.
        Dim day = Format(now, "dd/MM/yyyy")
        ' The range runs from 00:00:00 to 23:59:59 of the day, written day first. Together with
        ' the section it must match only the row inserted above.
        Dim filter = "RES_type='RES' AND RES_date BETWEEN '" & day & " 00:00:00' AND '" & day & " 23:59:59' AND  GG_sections.SEC_id_section=21"
        Assert.Single(DAO.GetResults(filter, ""))
        ' The same filter with RES_type='QC' matches nothing, so the type clause really filters.
        Assert.Empty(DAO.GetResults(filter.Replace("RES_type='RES'", "RES_type='QC'"), ""))
        Dim yesterday = Format(now.AddDays(-1), "dd/MM/yyyy")
        ' Yesterday's full range leaves out today's 09:30:15 row.
        Assert.Empty(DAO.GetResults("RES_date BETWEEN '" & yesterday & " 00:00:00' AND '" & yesterday & " 23:59:59' AND GG_patients.PAT_id_patient=201", ""))
    End Sub

    ' S3: the Messages page's send flow, with another user's message saved before the recipients
    ' are linked, then the recipient's list and the READED mark.
    <Fact>
    Public Sub GetDestinationsCarriesTheRecipientsLoginAndTheSubject()
        ' The insert gives no id, so the next line reads the user back to learn the id the
        ' database assigned.
        DAO.ExecuteSQL("INSERT INTO GG_users (USE_name,USE_login,USE_password,USE_type,USE_active) VALUES('Lab user','lab1','pw','LAB',1)")
        Dim recipient = DAO.GetUsers("USE_login='lab1'", "")(0)
        Dim idMessage = CLng(DAO.GetSQL("INSERT INTO GG_messages (USE_id_user,MSG_subject,MSG_message,MSG_date) VALUES(1,'Control due','Run the QC','" & Format(now, "yyyyMMdd HH:mm:ss") & "')" & ";SELECT SCOPE_IDENTITY()"))
        ' This message is inserted after the one being sent and belongs to the recipient. If the
        ' join followed the newest message or the user's own messages instead of MSG_id_message,
        ' the subject below would read "Other".
        DAO.ExecuteSQL("INSERT INTO GG_messages (USE_id_user,MSG_subject,MSG_message,MSG_date) VALUES(" & recipient.USE_id_user & ",'Other','text','" & Format(now, "yyyyMMdd HH:mm:ss") & "')")
        DAO.ExecuteSQL("INSERT INTO GG_destinations (MSG_id_message,USE_id_user_dest,MSD_status) VALUES(" & idMessage & "," & recipient.USE_id_user & ",'RECEIVED')")

        Dim received = Assert.Single(DAO.GetDestinations("USE_id_user_dest=" & recipient.USE_id_user, "MSG_date DESC"))
        ' USE_login is the recipient's login, not the sender's "admin", because the join runs
        ' through USE_id_user_dest.
        Assert.Equal({"lab1", "Control due", "RECEIVED"}, {received.USE_login, received.MSG_subject, received.MSD_status})
        ' Both sides are formatted to whole seconds, since now has sub-second ticks that the
        ' inserted text dropped.
        Assert.Equal(Format(now, "yyyyMMdd HH:mm:ss"), Format(received.MSG_date, "yyyyMMdd HH:mm:ss"))

        ' The update is keyed on both the message and the recipient, so only this one destination
        ' row changes.
        DAO.ExecuteSQL("UPDATE GG_destinations SET MSD_status='READED' WHERE MSG_id_message=" & received.MSG_id_message & " AND USE_id_user_dest=" & received.USE_id_user_dest)
        Assert.Equal("READED", DAO.GetDestinations("GG_destinations.MSG_id_message=" & idMessage, "")(0).MSD_status)
        ' GetMessages gives the sender's login: user 1 is "admin" in the seed.
        Assert.Equal("admin", DAO.GetMessages("MSG_id_message=" & idMessage, "")(0).USE_login)
    End Sub

    ' S3: the configuration of one user, and the users page's copy of user 1's rows for a new user.
    <Fact>
    Public Sub GetConfigurationsFiltersOnTheUser()
        ' User 1's seeded configuration rows are the template that the Users tab copies for a new
        ' user.
        Dim template = DAO.GetConfigurations("GG_configuration.USE_id_user=1", "")
        Assert.Contains(template, Function(c) c.CFG_section = "Test" AndAlso c.CFG_variable = "GLU_ranges")
        Assert.All(template, Sub(c) Assert.Equal("admin", c.USE_login))

        ' The Users tab inserts the user and takes the id the database gives it, here after the
        ' user with the highest id was deleted.
        DAO.ExecuteSQL("INSERT INTO GG_users (USE_name,USE_login,USE_password,USE_type,USE_active) VALUES('Gone','gone','pw','LAB',1)")
        DAO.ExecuteSQL("DELETE FROM GG_users WHERE USE_login='gone'")
        ' User "gone" held the highest id and has been deleted. The id returned by SCOPE_IDENTITY
        ' must still match the stored row, whatever gap the deletion left.
        Dim userId = CLng(DAO.GetSQL("INSERT INTO GG_users (USE_name,USE_login,USE_password,USE_type,USE_active) VALUES('Manager','boss','pw','MANAGER',1)" & ";SELECT SCOPE_IDENTITY()"))
        Assert.Equal(userId, DAO.GetUsers("USE_login='boss'", "")(0).USE_id_user)
        For Each conf In template
            DAO.ExecuteSQL("INSERT INTO GG_configuration(USE_id_user,CFG_section,CFG_variable,CFG_value) VALUES(" & userId & ",'" & conf.CFG_section & "','" & conf.CFG_variable & "','" & conf.CFG_value & "')")
        Next
        Dim copy = DAO.GetConfigurations("GG_configuration.USE_id_user =" & userId, "")
        ' The two reads are compared as ordered sequences of "variable=value", so they must come
        ' back in the same order.
        Assert.Equal(template.Select(Function(c) c.CFG_variable & "=" & c.CFG_value), copy.Select(Function(c) c.CFG_variable & "=" & c.CFG_value))
        Assert.All(copy, Sub(c) Assert.Equal("boss", c.USE_login))
    End Sub

    ' S3: the Logs page's day, written as SaveLog writes it.
    <Fact>
    Public Sub GetLogsFindsTheDaysLogs()
        ' The row is written in "yyyyMMdd HH:mm:ss" but found through a day-first range, so the
        ' database must take both forms.
        DAO.ExecuteSQL("INSERT INTO GG_logs (USE_id_user,LOG_type,LOG_method,LOG_computer,LOG_description,LOG_date) VALUES(1,'Gluco Guardian','Test','pc','logged today','" & Format(now, "yyyyMMdd HH:mm:ss") & "')")
        Dim day = Format(now, "dd/MM/yyyy")
        Dim logs = DAO.GetLogs("LOG_date BETWEEN '" & day & " 00:00:00' AND '" & day & " 23:59:59'", "")
        Assert.Contains(logs, Function(l) l.LOG_description = "logged today" AndAlso l.USE_login = "admin")
        Dim tomorrow = Format(now.AddDays(1), "dd/MM/yyyy")
        ' DoesNotContain is used instead of Empty because other logs may already be dated
        ' tomorrow.
        Assert.DoesNotContain(DAO.GetLogs("LOG_date BETWEEN '" & tomorrow & " 00:00:00' AND '" & tomorrow & " 23:59:59'", ""), Function(l) l.LOG_description = "logged today")
    End Sub

    ' S4: the Configuration page's logo.
    <Fact>
    Public Sub InsertUserLogoStoresTheImage()
        ' The 70000 bytes cycle through 0..250 (i Mod 251), so the image is larger than 64 KB and
        ' is not made of one repeated byte. It passes only because the fixture's binding raises
        ' MaxReceivedMessageSize.
        Dim logo = Enumerable.Range(0, 70000).Select(Function(i) CByte(i Mod 251)).ToArray()
        Assert.Equal(1, DAO.InsertUserLogo(New GG_users With {.USE_id_user = 1, .USE_logo = logo}))
        ' Assert.Equal compares the arrays element by element, so every byte must come back in
        ' order.
        Assert.Equal(logo, DAO.GetUsers("USE_id_user=1", "")(0).USE_logo)
    End Sub

    <Fact>
    Public Sub AConditionTheDatabaseRefusesReachesTheCaller()
        ' ThrowsAny accepts any exception type, because the refused condition crosses the service
        ' before it surfaces here.
        Assert.ThrowsAny(Of Exception)(Function() DAO.GetUsers("USE_no_such_column=1", ""))
        Assert.ThrowsAny(Of Exception)(Function() DAO.ExecuteSQL("UPDATE GG_nowhere SET x=1"))
    End Sub

End Class
