Namespace DentalTXT
Public Class dlgManualSend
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
        ElseIf Left(phno, 1) = "0" Then
            ' The leading 0 gives way to the country code.
            Return gblCountryCode & Right(phno, Len(phno) - 1)
        ElseIf Len(phno) <= 8 Then
            Return gblCountryCode & gblAreaCode & phno
        Else
            Return phno
        End If
    End Function
End Class
End Namespace
