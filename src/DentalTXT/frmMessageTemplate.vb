Namespace DentalTXT
Public Class frmMessageTemplate
    ''' <summary>
    ''' Fills the three texts and marks the active one.
    ''' </summary>
    Private Sub frmMessageTemplate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtReminder1.Text = gblTXTReminder1
        txtReminder2.Text = gblTXTReminder2
        txtReminderCustom.Text = gblTXTReminderCustom
        rbReminder1.Checked = (gblTXTReminderActive = "1")
        rbReminder2.Checked = (gblTXTReminderActive = "2")
        rbCustom.Checked = (gblTXTReminderActive = "Custom")
    End Sub

    ''' <summary>
    ''' Stores the texts and the active one; save_config reloads them, which sets the template
    ''' and the status bar.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        gblTXTReminder1 = txtReminder1.Text
        gblTXTReminder2 = txtReminder2.Text
        gblTXTReminderCustom = txtReminderCustom.Text
        If rbReminder2.Checked Then
            gblTXTReminderActive = "2"
        ElseIf rbCustom.Checked Then
            gblTXTReminderActive = "Custom"
        Else
            gblTXTReminderActive = "1"
        End If
        save_config()
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
End Namespace
