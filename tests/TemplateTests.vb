''' <summary>
''' Drives the message template dialog three times through Config_Templates, one scripted answer per
''' opening: save Reminder 2 as active, save the custom text as active, then pick Reminder 1 but
''' press Button2. Reloading the configuration afterwards must still show the custom template active
''' and both saved texts, so the third opening changed nothing.
''' </summary>
Public Class TemplateTests
    ''' <summary>
    ''' The cast throws if a different form appears, failing the test.
    ''' </summary>
    Private Shared Function Dialog(ByVal window As Form) As frmMessageTemplate
        Return CType(window, frmMessageTemplate)
    End Function

    <Fact>
    Public Sub SaveStoresTheTextsAndTheActiveOneAndCancelChangesNothing()
        SaveStartSettings()
        Using answers As New Answers(Sub(window)
                                         Dialog(window).txtReminder2.Text = "[Firstname], see you on [Date]."
                                         Dialog(window).rbReminder2.Checked = True
                                         Dialog(window).Button1.PerformClick()
                                     End Sub,
                                     Sub(window)
                                         Dialog(window).txtReminderCustom.Text = "See you soon, [Title] [Lastname]."
                                         Dialog(window).rbCustom.Checked = True
                                         Dialog(window).Button1.PerformClick()
                                     End Sub,
                                     Sub(window)
                                         Dialog(window).rbReminder1.Checked = True
                                         Dialog(window).Button2.PerformClick()
                                     End Sub)
            Config_Templates(Nothing, Nothing)
            Assert.Equal("SMS Template 2", StatusBarText())
            Config_Templates(Nothing, Nothing)
            Config_Templates(Nothing, Nothing)
        End Using
        ' Reloading after the dialogs have closed checks what was kept, not just what the dialogs
        ' last displayed.
        load_config()
        Assert.Equal("SMS Template Custom", StatusBarText())
        Assert.Equal("See you soon, [Title] [Lastname].", gblTXTReminderTemplate)
        Assert.Equal("[Firstname], see you on [Date].", gblTXTReminder2)
    End Sub
End Class
