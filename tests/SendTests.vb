Imports System.Data.Odbc
Imports System.Globalization

''' <summary>
''' The constructor runs before each test, so every test starts from the same settings, an empty
''' outbox and an empty txtcon_log.
''' </summary>
Public Class SendTests
    ' tests/run starts the gateway's stand-in with this outbox and pin 1234.
    Private ReadOnly Outbox As String = Path.Combine(Root, "tests/bin/outbox.txt")

    Public Sub New()
        SaveStartSettings()
        gblTXTConnFrom = "Smile"
        gblTXTPracticeName = "Bright Smile"
        gblTXTPhoneNumber = "01632 960000"
        ' Stored without its 0, so a short number gets 44, then 1632, then itself.
        gblAreaCode = "1632"
        gblpriority.Clear()
        ' Work, Home, Mobile: priority_rank looks each row's Phone Type up in this list.
        gblpriority.AddRange({"W", "H", "M"})
        File.WriteAllText(Outbox, "")
        ' Clears the send log so the query after a send sees only its own rows.
        Using connection As New OdbcConnection(TestDb), command As New OdbcCommand("DELETE FROM txtcon_log", connection)
            connection.Open()
            command.ExecuteNonQuery()
        End Using
    End Sub

    Private Shared Function SendReminders() As String()
        Using main As New Form1
            main.send_reminders()
            Return main.lstResults.Items.Cast(Of String).ToArray()
        End Using
    End Function

    <Fact>
    Public Sub SendRemindersTextsEachAppointmentOnceAndLogsEachSend()
        ' The expected day uses 2 working days ahead, which must match the days-ahead setting that
        ' SaveStartSettings leaves.
        Dim day As Date = Form1.target_day(Today, 2)
        Dim listed = SendReminders()

        ' The gateway answers a send with its running number, so any positive number is accepted.
        Assert.Matches("^P1001: 447700900001: [1-9][0-9]*$", listed(0))
        Assert.Matches("^P1002: 441632960003: [1-9][0-9]*$", listed(1))
        ' P1003's number converts to 44770, short of the gateway's ten digits, so it is listed
        ' with -1.
        Assert.Equal({"P1001", "P1002", "P1003: 44770: -1"}, {listed(0).Split(":"c)(0), listed(1).Split(":"c)(0), listed(2)})
        ' Only the two accepted sends reach the outbox; the patient id travels as the note, and
        ' the title as text.
        Assert.Equal({"447700900001" & vbTab & "Smile" & vbTab & "P1001" & vbTab & "Mr Smith. Don't forget your appt, with Dr Patel, on " & day.ToString("dd-MM-yyyy") & ", at 09:00:00, at Bright Smile. Please call 01632 960000 if you can't attend.",
                      "441632960003" & vbTab & "Smile" & vbTab & "P1002" & vbTab & "Mrs Jones. Don't forget your appt, with Dr Patel, on " & day.ToString("dd-MM-yyyy") & ", at 10:00:00, at Bright Smile. Please call 01632 960000 if you can't attend."},
                     File.ReadAllLines(Outbox))
        Dim logged As New List(Of String)
        Using connection As New OdbcConnection(TestDb), command As New OdbcCommand("SELECT patient_id, status, appointment_date FROM txtcon_log ORDER BY patient_id", connection)
            connection.Open()
            Using reader = command.ExecuteReader()
                While reader.Read()
                    logged.Add(reader.GetString(0) & " " & reader.GetInt32(1) & " " & reader.GetString(2))
                End While
            End Using
        End Using
        ' Logged at midnight in dd MMM yyyy form, with invariant month names.
        Dim appointmentDate = day.ToString("dd MMM yyyy", CultureInfo.InvariantCulture) & " 00:00:00"
        ' The refused send is still logged, with status 999, beside status 1 for the accepted
        ' ones.
        Assert.Equal({"P1001 1 " & appointmentDate, "P1002 1 " & appointmentDate, "P1003 999 " & appointmentDate}, logged)
    End Sub

    <Fact>
    Public Sub PrioritiesWinWithoutMobileOverrideAndLandlinesAreLeftOutUnlessSentTo()
        ' Without the override, P1001's Work landline outranks its mobile, as W comes first in the
        ' priorities.
        gblMobOver = False
        Assert.Equal({"P1001: 441632960001", "P1002: 441632960003", "P1003: 44770"}, SendReminders().Select(Function(line) line.Substring(0, line.LastIndexOf(":"))))

        ' P1002 has only landlines and is left with none; P1003's 44770 stays, as it begins 447
        ' and counts as mobile.
        gblTXTSendToLandline = False
        ' The no-number line carries no gateway answer, so it is compared whole.
        Assert.Equal({"P1001: 447700900001", "P1002: no number left to send to", "P1003: 44770"},
                     SendReminders().Select(Function(line) If(line.EndsWith("to"), line, line.Substring(0, line.LastIndexOf(":")))))
    End Sub

    ''' <summary>
    ''' A Friday with one day ahead skips the weekend to Monday; a Tuesday with two reaches
    ''' Thursday.
    ''' </summary>
    <Theory>
    <InlineData("2026-12-11", 1, "2026-12-14")>
    <InlineData("2026-12-08", 2, "2026-12-10")>
    Public Sub TheTargetDayCountsWorkingDaysOnly(ByVal today As String, ByVal daysAhead As Integer, ByVal expected As String)
        Assert.Equal(Date.Parse(expected), Form1.target_day(Date.Parse(today), daysAhead))
    End Sub

    <Fact>
    Public Sub ManualSendTextsTheTypedNumberAndShowsTheGatewaysAnswer()
        Dim shown As New List(Of String)
        Using main As New Form1, answers As New Answers(Sub(window)
                                                            Dim dialog = CType(window, dlgManualSend)
                                                            ' The space goes and the leading 0 gives way to 44:
                                                            ' 447700900123.
                                                            dialog.txtNumber.Text = "07700 900123"
                                                            dialog.txtMessage.Text = "Your crown is ready."
                                                            dialog.Button1.PerformClick()
                                                            shown.Add(dialog.lblResult.Text)
                                                            ' Under two characters gives 44 then 0, which the
                                                            ' gateway refuses.
                                                            dialog.txtNumber.Text = ""
                                                            dialog.Button1.PerformClick()
                                                            shown.Add(dialog.lblResult.Text)
                                                            dialog.txtNumber.Text = "07700 900123"
                                                            ' An empty text is refused, so nothing more reaches
                                                            ' the outbox.
                                                            dialog.txtMessage.Text = ""
                                                            dialog.Button1.PerformClick()
                                                            shown.Add(dialog.lblResult.Text)
                                                            dialog.Button2.PerformClick()
                                                        End Sub)
            main.mnuManualSend.PerformClick()
            Assert.Equal({"dlgManualSend"}, answers.Shown)
        End Using
        Assert.Matches("^447700900123: [1-9][0-9]*$", shown(0))
        Assert.Equal({"440: -1", "447700900123: -1"}, shown.Skip(1))
        ' A manual send has an empty note, so two tabs meet between the sender and the text.
        Assert.Equal({"447700900123" & vbTab & "Smile" & vbTab & vbTab & "Your crown is ready."}, File.ReadAllLines(Outbox))
    End Sub

    ''' <summary>
    ''' (01632) 960-003 strips to 01632960003 and its 0 gives way to 44; 960_003 has six digits, so
    ''' the country and area codes go before it; 7 is under two characters.
    ''' </summary>
    <Theory>
    <InlineData("(01632) 960-003", "441632960003")>
    <InlineData("7", "440")>
    <InlineData("960_003", "441632960003")>
    <InlineData("447700900123", "447700900123")>
    Public Sub ManualNumbersTakeTheCountryAndAreaCodes(ByVal typed As String, ByVal expected As String)
        Assert.Equal(expected, dlgManualSend.convert_phone_manual(typed))
    End Sub
End Class
