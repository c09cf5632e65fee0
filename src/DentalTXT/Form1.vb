Namespace DentalTXT
Public Class Form1
    ''' <summary>
    ''' Wires the settings menu to Module1 and loads the saved settings, which asks for the
    ''' configuration while the pin or the database location is empty.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddHandler mnuConfig.Click, AddressOf Config
        AddHandler mnuTemplates.Click, AddressOf Config_Templates
        load_config()
    End Sub

    Private Sub mnuSendReminders_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSendReminders.Click
        send_reminders()
    End Sub

    Private Sub mnuManualSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuManualSend.Click
        Using objManualSend As New dlgManualSend
            objManualSend.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' The day that reminders are sent for: daysAhead working days (Monday to Friday) after today.
    ''' </summary>
    Public Shared Function target_day(ByVal today As Date, ByVal daysAhead As Integer) As Date
        Dim day As Date = today.Date
        Do While daysAhead > 0
            day = day.AddDays(1)
            If day.DayOfWeek <> DayOfWeek.Saturday And day.DayOfWeek <> DayOfWeek.Sunday Then daysAhead -= 1
        Loop
        Return day
    End Function

    ''' <summary>
    ''' Texts each appointment on the target day one reminder, to one of its phone rows, logs each
    ''' send and lists a line per appointment.
    ''' </summary>
    Sub send_reminders()
        Dim day As Date = target_day(Today, gblTXTConnDaysAhead)
        Dim query As String = gblSQLQuery.Replace("%%FROM_DATE%%", day.ToString("yyyy-MM-ddT00:00:00")).Replace("%%TO_DATE%%", day.ToString("yyyy-MM-ddT23:59:59"))
        Dim rows As DataTable = SelectRows(New DataSet, gblDBLoc, query).Tables(0)
        Dim names() As String = rows.Columns.Cast(Of DataColumn).Select(Function(column) column.ColumnName).ToArray()
        set_column(pno, names, "Pat ID")
        set_column(adate, names, "Date")
        set_column(phone, names, "PhoneNumber")
        ' Title holds Patient.dbTitleID; the gblTitle query gives each id (first column) its text.
        Dim titles As Dictionary(Of String, Object) = SelectRows(New DataSet, gblDBLoc, gblTitle).Tables(0).Rows.Cast(Of DataRow).ToDictionary(Function(title) CStr(title(0)), Function(title) title(1))
        Dim titleIndex As Integer = Array.IndexOf(names, "Title")
        Dim isMobile = Function(number As String) number.StartsWith(gblCountryCode & "7")

        lstResults.Items.Clear()
        For Each appointment In rows.Rows.Cast(Of DataRow).GroupBy(Function(row) row("AppID"))
            ' Landlines are left out unless sent to; Mobile Override puts a mobile first, then the
            ' phone type that stands first in the priorities wins.
            Dim choices = (From row In appointment
                           Let number = convert_phone(row.ItemArray, names)
                           Where gblTXTSendToLandline OrElse isMobile(number)
                           Order By If(gblMobOver AndAlso isMobile(number), 0, 1), priority_rank(row("Phone Type") & "")
                           Select row, number).ToList()
            If choices.Count = 0 Then
                lstResults.Items.Add(appointment.First()("Pat ID") & ": no number left to send to")
                Continue For
            End If
            Dim ary() As Object = choices(0).row.ItemArray
            Dim titleText As Object = Nothing
            If titles.TryGetValue(ary(titleIndex) & "", titleText) Then ary(titleIndex) = titleText
            Dim message As String = build_message(gblTXTReminderTemplate, ary, names)
            Dim result As Integer = send_message(choices(0).number, ary(pno(0)) & "", message)
            store_result(result, ary, names, choices(0).number, message)
            lstResults.Items.Add(ary(pno(0)) & ": " & choices(0).number & ": " & result)
        Next
    End Sub

    ''' <summary>
    ''' Sets a column array as Module1 reads it: the index in (0), the name in (1).
    ''' </summary>
    Private Shared Sub set_column(ByVal column() As String, ByVal names() As String, ByVal name As String)
        column(0) = CStr(Array.IndexOf(names, name))
        column(1) = name
    End Sub

    ''' <summary>
    ''' A phone type's place in gblpriority; one that is not there comes after all that are.
    ''' </summary>
    Private Shared Function priority_rank(ByVal phoneType As String) As Integer
        Dim index As Integer = gblpriority.IndexOf(phoneType)
        Return If(index < 0, gblpriority.Count, index)
    End Function
End Class
End Namespace
