Namespace DentalTXT
Public Class dlgManualSend
    ''' <summary>
    ''' Sends the message to the number as typed, with an empty note, and shows the gateway's answer.
    ''' It is not logged: store_result needs an appointment row.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim number As String = convert_phone_manual(txtNumber.Text)
        lblResult.Text = number & ": " & send_message(number, "", txtMessage.Text)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Turns a number as typed into the gateway's form: country code first, no spaces,
    ''' brackets, dashes or underscores.
    ''' </summary>
    Public Shared Function convert_phone_manual(ByVal phno As String) As String
        phno = phno.Replace(" ", "")
        phno = phno.Replace(")", "")
        phno = phno.Replace("(", "")
        phno = phno.Replace("-", "")
        phno = phno.Replace("_", "")

        If Len(phno) < 2 Then
            Return gblCountryCode & "0"
        ElseIf phno.StartsWith("0") Then
            ' The leading 0 gives way to the country code.
            Return gblCountryCode & phno.Substring(1)
        ElseIf Len(phno) <= 8 Then
            Return gblCountryCode & gblAreaCode & phno
        Else
            Return phno
        End If
    End Function
End Class
End Namespace
