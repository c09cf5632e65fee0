' Holds the settings and helpers behind an appointment text-reminder tool. load_config reads each
' setting through VB GetSetting into the public globals, falling back to built-in defaults, and
' then picks the active message template. save_config writes the same globals back and calls
' load_config again so the derived values are rebuilt. For each appointment row, held as a value
' array plus a parallel array of field names, convert_phone finds the mobile number, build_message
' fills the template, send_message passes the text to the SMS gateway's SOAP client and
' store_result writes the outcome to the txtcon_log table. The small index arrays such as adate,
' pno and phone are shared state that tells these helpers which field to read.
Imports System.Data.OleDb


Namespace DentalTXT
Module Module1

    Public Enum dbVersion
        dbMain
        dbTemp
    End Enum

    ''' <summary>
    ''' Default for gblDBLoc when no "Main" value is stored; store_result treats a gblDBLoc still
    ''' equal to this string as an unset location.
    ''' </summary>
    Public gblDBString As String = "Driver=SQL Server;Server={SERVER_NAME}\ORSQLEXP;Address={IP_ADDRESS},1433;Database=Main_OMS;uid=DentalTXT;pwd={PASSWORD};"
    Public gblTXTConnPinNo As String
    Public gblTXTSendToLandline As Boolean
    Public gblTXTConnFrom As String
    Public gblTXTConnaccountId As String
    Public gblTXTConnDaysAhead As Integer
    Public gblTXTReminder1 As String
    Public gblTXTReminder2 As String
    Public gblTXTReminderCustom As String
    ''' <summary>
    ''' Holds "1", "2" or "Custom"; load_config turns it into gblTXTReminderTemplate and the status
    ''' bar text.
    ''' </summary>
    Public gblTXTReminderActive As String
    Public gblTXTReminderTemplate As String
    Public gblSQLQuery As String 'query for finding appointments
    Public gblSQLQueryReminder As String 'used for sent/unsent message query : not used anymore
    Public gblTXTPhoneNumber As String
    Public gblTXTPracticeName As String
    Public gblTitle As String 'self explanatory
    Public gblDBLoc As String 'holds the location of the main database
    Public gblDBPass As String 'DB password
    Public gblAreaCode As String
    Public gblCountryCode As String
    Public gblQAll As String ' select *
    Public gblMobOver As Boolean
    Public gblSQLLeftover As String 'query for finding everyone
    Public gbldebug_setting As Boolean
    Public gbloldSQL As Boolean
    ''' <summary>
    ''' Each of these arrays has three elements (indexes 0 to 2). Here adate(0) and pno(0) pick
    ''' elements of a row in store_result, and phone(1) is the field name convert_phone looks for.
    ''' </summary>
    Public pno(2) As String
    Public title(2) As String
    Public fname(2) As String
    Public surname(2) As String
    Public adate(2) As String
    Public atime(2) As String
    Public desc(2) As String
    Public dur(2) As String
    Public phone(2) As String
    Public dfname(2) As String
    Public dname(2) As String
    Public lcode(2) As String
    Public dscnt(2) As String
    Public pid(2) As String
    Public lncode(2) As String
    Public dflag(2) As String
    ''' <summary>
    ''' load_config fills this with PriOne, PriTwo and PriThree in that order, and save_config
    ''' writes them back only while it holds exactly three entries.
    ''' </summary>
    Public gblpriority As New ArrayList 'used for arraylist of primary numbers

    ''' <summary>
    ''' Reads every setting under the "App.DentalTXT" application name; the fourth argument is the
    ''' value used when a key is missing. DaysAhead, SendToLandLine and MobileOverride are stored as
    ''' text and converted with CInt or CBool, so stored text that cannot convert throws here.
    ''' </summary>
    Sub load_config()
        gblDBLoc = GetSetting("App.DentalTXT", "Database", "Main", gblDBString)
        gblTXTSendToLandline = CBool(GetSetting("App.DentalTXT", "Settings", "SendToLandLine", CStr(True)))
        gblTXTConnPinNo = GetSetting("App.DentalTXT", "Settings", "PinNo")
        gblTXTConnFrom = GetSetting("App.DentalTXT", "Settings", "From")
        gblTXTConnaccountId = GetSetting("App.DentalTXT", "Settings", "AccountID", "nobody@somewhere.com")
        gblTXTConnDaysAhead = CInt(GetSetting("App.DentalTXT", "Settings", "DaysAhead", "2"))
        gblMobOver = CBool(GetSetting("App.DentalTXT", "Settings", "MobileOverride", CStr(True)))
        gblTXTPhoneNumber = GetSetting("App.DentalTXT", "Settings", "PhoneNumber")
        gblTXTPracticeName = GetSetting("App.DentalTXT", "Settings", "PracticeName")
        gblAreaCode = GetSetting("App.DentalTXT", "Settings", "AreaCode")
        gblCountryCode = GetSetting("App.DentalTXT", "Settings", "CountryCode", "44")

        ' A missing priority key gives an empty string, which is still added to gblpriority.
        Dim priorityOne As String = GetSetting("App.DentalTXT", "Settings", "PriOne")
        Dim priorityTwo As String = GetSetting("App.DentalTXT", "Settings", "PriTwo")
        Dim priorityThree As String = GetSetting("App.DentalTXT", "Settings", "PriThree")


        gblTXTReminder1 = GetSetting("App.DentalTXT", "Templates", "Reminder1", "[Title] [Lastname]. Don't forget your appt, with [DentistName], on [Date], at [Time], at [PRACTICE_NAME]. Please call [PRACTICE_PHONENUMBER] if you can't attend.")
        gblTXTReminder2 = GetSetting("App.DentalTXT", "Templates", "Reminder2", "[Firstname]. Don't forget your appt, with [DentistName], on [Date], at [Time], at [PRACTICE_NAME]. Please call [PRACTICE_PHONENUMBER] if you can't attend.")
        gblTXTReminderCustom = GetSetting("App.DentalTXT", "Templates", "ReminderCustom")
        gblTXTReminderActive = GetSetting("App.DentalTXT", "Templates", "ReminderActive", "1")

        ' Clearing first keeps the list at three entries when save_config calls load_config again.
        gblpriority.Clear()
        gblpriority.Add(priorityOne)
        gblpriority.Add(priorityTwo)
        gblpriority.Add(priorityThree)

        ' GetSetting takes the default as text, so False is passed as "False", and CBool turns it
        ' back into False.
        gbloldSQL = CBool(GetSetting("App.DentalTXT", "SQL Queries", "oldSQL", False))
        ' %%FROM_DATE%% and %%TO_DATE%% are text markers that have to be replaced with real dates
        ' before the query runs. Style 105 formats the date as dd-mm-yyyy and style 108 formats
        ' the time as hh:mm:ss, which is the shape store_result parses.
        gblSQLQuery = GetSetting("App.DentalTXT", "SQL Queries", "query2", "SELECT convert(varchar(10),SchGrid.dbSchDate,105) As [Date], convert(varchar(8),SchGrid.dbSchDate,108) As [Time],Patient.dbTitleID AS Title, Patient.dbPatFirstName as Firstname, Patient.dbPatLastName as Lastname, Phone.dbPhoneNumber AS PhoneNumber, SchDoctors.dbSchDocName as DentistName,SchTypes.dbSchTypeDesc as Description, Patient.dbPatID as [Pat ID], SchGrid.dbSchLoc as Location, SchDetail.dbSchCnt AS [AppID], PhoneType.dbPhoneCode AS [Phone Type]" & _
                                                                                        "FROM (((((SchDoctors INNER JOIN SchGrid ON SchDoctors.dbSchDoc = SchGrid.dbSchDoc) INNER JOIN SchDetail ON (SchGrid.dbSchCnt = SchDetail.dbSchCnt) AND (SchDoctors.dbSchDoc = SchDetail.dbSchDoc)) INNER JOIN SchTypes ON SchDetail.dbSchTypeCnt = SchTypes.dbSchTypeCnt) INNER JOIN Patient ON SchGrid.dbPatCnt = Patient.dbPatCnt)) INNER JOIN ((Phone INNER JOIN PhoneType ON Phone.dbPhoneTypeID = PhoneType.dbPhoneTypeID) INNER JOIN LnKPhone ON Phone.dbPhoneID = LnKPhone.dbPhoneID) ON Patient.dbPatCnt = LnKPhone.dbKeyCnt WHERE ((( (SchGrid.dbSchDate) Between '%%FROM_DATE%%' And '%%TO_DATE%%')))  ORDER BY SchGrid.dbSchCnt;")
        ' Same columns as query2 but without the Phone, PhoneType and LnKPhone joins, so an
        ' appointment is returned whether or not it has a linked phone.
        gblSQLLeftover = GetSetting("App.DentalTXT", "SQL Queries", "queryleftover", "SELECT convert(varchar(10),SchGrid.dbSchDate,105) As [Date], convert(varchar(8),SchGrid.dbSchDate,108) As [Time],Patient.dbTitleID As Title, Patient.dbPatFirstName as Firstname, Patient.dbPatLastName as Lastname, SchDoctors.dbSchDocName as DentistName,SchTypes.dbSchTypeDesc as Description, Patient.dbPatID as [Pat ID], SchGrid.dbSchLoc as Location, SchDetail.dbSchCnt as [AppID] " & _
                                                                                        "FROM (((((SchDoctors INNER JOIN SchGrid ON SchDoctors.dbSchDoc = SchGrid.dbSchDoc)INNER JOIN SchDetail ON (SchGrid.dbSchCnt = SchDetail.dbSchCnt) AND (SchDoctors.dbSchDoc = SchDetail.dbSchDoc) )INNER JOIN SchTypes ON SchDetail.dbSchTypeCnt = SchTypes.dbSchTypeCnt) INNER JOIN Patient ON SchGrid.dbPatCnt = Patient.dbPatCnt)) WHERE ((( (SchGrid.dbSchDate) Between '%%FROM_DATE%%' And '%%TO_DATE%%' ))) ORDER BY SchGrid.dbSchCnt;")
        gblTitle = "SELECT * FROM Title"

        ' When the PIN or the database location is empty, the configuration form opens modally,
        ' and load_config carries on only after the form is closed.
        If gblTXTConnPinNo = "" Or gblDBLoc = "" Then
            Dim objConfigForm As New frmConfig
            objConfigForm.ShowDialog()
        End If

        ' The template chosen here is shown in the "smsTemplate" panel of Form1's status bar, so
        ' Form1 must already have that panel when load_config runs.
        Select Case gblTXTReminderActive
            Case 1
                gblTXTReminderTemplate = gblTXTReminder1
                Form1.StatusBar1.Panels("smsTemplate").Text = "SMS Template 1"
            Case 2
                gblTXTReminderTemplate = gblTXTReminder2
                Form1.StatusBar1.Panels("smsTemplate").Text = "SMS Template 2"
            Case "Custom"
                gblTXTReminderTemplate = gblTXTReminderCustom
                Form1.StatusBar1.Panels("smsTemplate").Text = "SMS Template Custom"
        End Select
    End Sub

    ''' <summary>
    ''' Saves to the same sections and keys that load_config reads, so a value written here is the
    ''' value read on the next load.
    ''' </summary>
    Sub save_config()
        SaveSetting("App.DentalTXT", "Settings", "SendToLandLine", CStr(gblTXTSendToLandline))
        SaveSetting("App.DentalTXT", "Settings", "PinNo", gblTXTConnPinNo)
        SaveSetting("App.DentalTXT", "Settings", "From", gblTXTConnFrom)
        SaveSetting("App.DentalTXT", "Settings", "AccountID", gblTXTConnaccountId)
        SaveSetting("App.DentalTXT", "Settings", "DaysAhead", CStr(gblTXTConnDaysAhead))
        SaveSetting("App.DentalTXT", "Settings", "PhoneNumber", gblTXTPhoneNumber)
        SaveSetting("App.DentalTXT", "Settings", "PracticeName", gblTXTPracticeName)
        SaveSetting("App.DentalTXT", "Settings", "AreaCode", gblAreaCode)
        SaveSetting("App.DentalTXT", "Settings", "MobileOverride", CStr(gblMobOver))
        SaveSetting("App.DentalTXT", "Settings", "CountryCode", gblCountryCode)
        SaveSetting("App.DentalTXT", "Database", "Main", gblDBLoc)
        SaveSetting("App.DentalTXT", "Templates", "Reminder1", gblTXTReminder1)
        SaveSetting("App.DentalTXT", "Templates", "Reminder2", gblTXTReminder2)
        SaveSetting("App.DentalTXT", "Templates", "ReminderCustom", gblTXTReminderCustom)
        SaveSetting("App.DentalTXT", "Templates", "ReminderActive", gblTXTReminderActive)

        SaveSetting("App.DentalTXT", "SQL Queries", "query2", gblSQLQuery)
        SaveSetting("App.DentalTXT", "SQL Queries", "queryleftover", gblSQLLeftover)
        SaveSetting("App.DentalTXT", "SQL Queries", "oldSQL", CStr(gbloldSQL))

        ' The three priority keys are skipped when gblpriority does not hold exactly three
        ' entries, so its indexes 0 to 2 are always present here.
        If gblpriority.Count = 3 Then
            SaveSetting("App.DentalTXT", "Settings", "PriOne", CStr(gblpriority(0)))
            SaveSetting("App.DentalTXT", "Settings", "PriTwo", CStr(gblpriority(1)))
            SaveSetting("App.DentalTXT", "Settings", "PriThree", CStr(gblpriority(2)))
        End If
        ' This writes to the section "Databases", not the "Database" section that load_config
        ' reads "Main" from, so gblDBLoc's stored value stays as written above.
        SaveSetting("App.DentalTXT", "Databases", "Main", "")

        ' Reloading rebuilds gblTXTReminderTemplate, the status bar text and gblpriority from the
        ' values just saved.
        load_config()
    End Sub

    ''' <summary>
    ''' Has the sender and EventArgs signature, so it can be attached directly to a click event;
    ''' both arguments are ignored and the form opens modally.
    ''' </summary>
    Public Sub Config(ByVal sender As Object, ByVal e As EventArgs)
        Dim objConfigForm As New frmConfig
        objConfigForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Same event-handler shape as Config, but opens the message template editor.
    ''' </summary>
    Public Sub Config_Templates(ByVal sender As Object, ByVal e As EventArgs)
        Dim objTemplatesForm As New frmMessageTemplate
        objTemplatesForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' ary and field_names run in parallel: i counts the names, so ary(i) is the value of the field
    ''' named fname. The first name that equals phone(1) ends the search with a return.
    ''' </summary>
    Function convert_phone(ByVal ary As Array, ByVal field_names As Array) As String
        Dim phno As String = ""
        Dim fname As String

        Dim i As Integer = 0
        For Each fname In field_names
            ' String.Compare is case-sensitive here, so the field name must match phone(1) letter
            ' for letter.
            If String.Compare(fname, phone(1)) = 0 Then
                ' A database null or the literal text "[null]" yields the country code followed by
                ' "0", for example "440" with the default code 44.
                If IsDBNull(ary(i)) Then
                    Return gblCountryCode & "0"
                ElseIf ary(i).Equals("[null]") Then
                    Return gblCountryCode & "0"
                End If
                phno = CStr(ary(i))
                If Len(phno) < 2 Then
                    Return gblCountryCode & "0" ' dummy response to prevent crash
                Else
                    ' Any value two or more characters long is normalised by
                    ' dlgManualSend.convert_phone_manual, and its result is returned unchanged.
                    Return dlgManualSend.convert_phone_manual(phno)
                End If
            End If
            i += 1
        Next

        phno = phno.Replace(" ", "")
        phno = phno.Replace(")", "")
        phno = phno.Replace("(", "")
        phno = phno.Replace("-", "")
        phno = phno.Replace("_", "")

        ' When no field name matched phone(1), phno is still empty at this point, so the function
        ' returns "440".
        If Len(phno) < 2 Then
            Return "440" ' dummy response to prevent crash
        End If

        Dim tempStr As String = Left(phno, 1)
        If tempStr = "0" Then
            tempStr = Right(phno, Len(phno) - 1)
            tempStr = "44" & tempStr
            Return tempStr
        ElseIf Len(phno) <= 8 Then
            Return "44" & gblAreaCode & phno
        Else
            Return phno
        End If
    End Function

    ''' <summary>
    ''' For every field name, each "[name]" in the template becomes that field's trimmed value, with
    ''' a database null shown as "-". For example, Firstname " Ann " turns "[Firstname]." into
    ''' "Ann.". Replace matches case exactly, and any placeholder without a matching field name
    ''' stays in the text.
    ''' </summary>
    Function build_message(ByVal template As String, ByVal ary As Array, ByVal field_names As Array) As String ' replaces template fields with appropriate fields
        ' finds the imported fields
        Dim i As Integer = 0
        Dim temp As String
        Dim fname As String
        For Each fname In field_names
            If IsDBNull(ary(i)) Then
                temp = "-"
            Else
                temp = CStr(ary(i))
            End If
            temp = Trim(temp)
            template = Replace(template, "[" + fname + "]", temp)
            i += 1
        Next

        ' use variables from PRACTICE_NAME and PRACTICE_PHONENUMBER
        template = Replace(template, "[PRACTICE_NAME]", gblTXTPracticeName)
        template = Replace(template, "[PRACTICE_PHONENUMBER]", gblTXTPhoneNumber)

        Return template
    End Function

    ''' <summary>
    ''' Fill opens the connection when it is closed and closes it again afterwards, adding the
    ''' query's rows as a table to the DataSet passed in, which is then returned.
    ''' </summary>
    Public Function SelectRows(ByVal dataSet As DataSet, _
            ByVal connection As String, ByVal query As String) As DataSet

        Dim conn As OleDbConnection = New OleDbConnection(connection)
        Dim adapter As OleDbDataAdapter = New OleDbDataAdapter()
        adapter.SelectCommand = New OleDbCommand(query, conn)
        adapter.Fill(dataSet)
        Return dataSet
    End Function

    Sub store_result(ByVal rc As Integer, ByVal ary As Array, ByVal field_names As Array, ByVal TXTConnTo As String, ByVal TXTConnMessage As String) ' stores results in database
        'converts date from dd/mm/yyyy or dd-mm-yyyy 00:00:00 to dd Month yyyy 00:00:00
        Dim tempDate As String
        ' adate(0) picks the element of ary that holds the appointment date text.
        tempDate = CType(ary(adate(0)), String)
        Dim monthPart As String
        ' Takes the four characters after a two-digit day, e.g. "05/03/2024" gives "/03/" and
        ' "05-03-2024" (style 105, as the default query2 writes it) gives "-03-", both the month
        ' " Mar ". A single-digit day or another separator matches no case and leaves " ERR ".
        monthPart = tempDate.Substring(2, 4)
        Dim month As String
        month = " ERR "
        Select Case monthPart.Replace("-", "/")
            Case "/01/"
                month = " Jan "
            Case "/02/"
                month = " Feb "
            Case "/03/"
                month = " Mar "
            Case "/04/"
                month = " Apr "
            Case "/05/"
                month = " May "
            Case "/06/"
                month = " Jun "
            Case "/07/"
                month = " Jul "
            Case "/08/"
                month = " Aug "
            Case "/09/"
                month = " Sep "
            Case "/10/"
                month = " Oct "
            Case "/11/"
                month = " Nov "
            Case "/12/"
                month = " Dec "
        End Select
        ' The time is added before the month is swapped, so "05-03-2024" becomes "05-03-2024
        ' 00:00:00" and then "05 Mar 2024 00:00:00".
        tempDate = tempDate + " 00:00:00"
        Dim dtdate As String
        dtdate = tempDate.Replace(monthPart, month)

        Dim sqlstr As String

        ' Only this logged copy is cut to 160 characters. The parameter is ByVal, so the caller's
        ' message is unchanged.
        TXTConnMessage = Left(TXTConnMessage, 160)

        ' An rc of -1, which send_message returns when its call throws, is logged with status 999,
        ' and any other result code with status 1. rc goes in unquoted as a number, and the text
        ' values pass through SafeSQL.
        If rc = -1 Then
            sqlstr = "INSERT INTO txtcon_log (patient_id, message, result_code, status, appointment_date, sent_date) VALUES ('" & SafeSQL(ary(pno(0)) & "") & "','" & SafeSQL(TXTConnMessage) & "'," & rc & ",999,'" & SafeSQL(dtdate) & "','" & SafeSQL(Now.ToString) & "')"
        Else
            sqlstr = "INSERT INTO txtcon_log (patient_id, message, result_code, status, appointment_date, sent_date) VALUES ('" & SafeSQL(ary(pno(0)) & "") & "','" & SafeSQL(TXTConnMessage) & "'," & rc & ",1,'" & SafeSQL(dtdate) & "','" & SafeSQL(Now.ToString) & "')"
        End If


        ' save to DB
        Dim FormDB As New ADODB.Connection
        Dim rstadded As New ADODB.Recordset
        Dim flagOK As Boolean = True

        ' An empty location, or one still equal to the default gblDBString, counts as not set. The
        ' connection is then never opened, and flagOK stays False so Finally does not close it.
        If gblDBLoc = "" Or String.Compare(gblDBLoc, gblDBString) = 0 Then
            MsgBox("Database Location not set")
            flagOK = False
        Else
            Try
                FormDB.Open(gblDBLoc)
            Catch ex As Exception
                MsgBox("Database settings are incorrect.")
                flagOK = False
                If (gbldebug_setting) Then
                    MsgBox(ex.ToString())
                    MsgBox(ex.StackTrace)
                    MsgBox(ex.Message)
                End If
            End Try
        End If

        Try
            ' The INSERT runs through Recordset.Open and returns no rows. When the connection did
            ' not open, this call fails; the failure is shown, and its details only with
            ' gbldebug_setting on.
            rstadded.Open(sqlstr, FormDB, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)

        Catch ex As Exception
            MsgBox("Unable to save the result to the database.")
            If (gbldebug_setting) Then
                MsgBox(ex.ToString())
                MsgBox(ex.StackTrace)
                MsgBox(ex.Message)
            End If
        Finally
            ' Close runs only when Open succeeded, whether or not the INSERT failed.
            If flagOK Then
                FormDB.Close()
            End If

        End Try
    End Sub

    ''' <summary>
    ''' Sends one text through the SMS gateway and returns its answer; a call that fails counts as -1.
    ''' </summary>
    Function send_message(ByVal TXTConnTo As String, ByVal note As String, ByVal TXTConnMessage As String) As Integer
        ' Sends gblTXTConnaccountId as both of the first two arguments, followed by the PIN,
        ' destination, sender, note and text in the order the SOAP client's sendMessage expects;
        ' its integer result is returned as is.
        Try
            Return New com.selranix.sms.SOAPSend().sendMessage(gblTXTConnaccountId, gblTXTConnaccountId, gblTXTConnPinNo, TXTConnTo, gblTXTConnFrom, note, TXTConnMessage)
        Catch ex As Exception
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Doubles each single quote so the text can sit inside a quoted SQL literal, for example
    ''' "O'Neil" becomes "O''Neil".
    ''' </summary>
    Public Function SafeSQL(ByVal strSQL As String) As String
        Return Replace(strSQL, "'", "''")
    End Function
    ''' <summary>
    ''' Shows the message only when debug is True and does nothing otherwise.
    ''' </summary>
    Private Sub errorBox(ByVal str As String, ByVal debug As Boolean)
        If (debug) Then
            MsgBox(str)
        End If
    End Sub
End Module
End Namespace
