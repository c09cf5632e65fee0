''' <summary>
''' Checks first start-up with no saved settings: showing Form1 raises a missing-database message,
''' then the configuration form, which the test fills in and confirms, and the status bar ends on
''' SMS Template 1.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub StartWithNothingSavedAsksForConfigurationThenShowsTemplate1()
        ClearSettings()
        Using answers As New Answers(Answers.Dismiss, Sub(window)
                                                          Dim config = CType(window, frmConfig)
                                                          config.TxtConnPinNo.Text = "1234"
                                                          config.dbLoc.Text = TestDb
                                                          config.Button1.PerformClick()
                                                      End Sub)
            ' Both scripted answers run during this call, before Shown is checked.
            My.MyProject.Forms.Form1.Show()
            Assert.Equal({"Database Location not set", "frmConfig"}, answers.Shown)
        End Using
        Assert.Equal("SMS Template 1", StatusBarText())
        My.MyProject.Forms.Form1.Close()
    End Sub
End Class
