Imports Microsoft.Win32

''' <summary>
''' Each test queues one Answers handler per window it expects, opens the windows through Config or
''' load_config, then checks Answers.Shown and the registry.
''' </summary>
Public Class ConfigurationTests
    ''' <summary>
    ''' If another form is the one shown, the cast throws; Answers then records the message and
    ''' closes the window, so the test fails instead of hanging.
    ''' </summary>
    Private Shared Function Dialog(ByVal window As Form) As frmConfig
        Return CType(window, frmConfig)
    End Function

    <Fact>
    Public Sub SaveStoresEveryFieldAndTheNextStartShowsThem()
        SaveStartSettings()
        Dim lockedAtFirst, unlocked As Boolean
        Dim offered As String() = Nothing, shown As String() = Nothing
        ' The first handler edits and saves; the second reads the dialog opened after load_config,
        ' so each field makes a round trip through the stored settings.
        Using answers As New Answers(
            Sub(window)
                Dim config = Dialog(window)
                ' Read before the admin box is ticked: the location, priorities and reset button
                ' are expected locked until then.
                lockedAtFirst = Not config.dbLoc.Enabled
                config.chkadminconfig.Checked = True
                unlocked = config.dbLoc.Enabled And config.Priority1.Enabled And config.resetsavedBtn.Enabled
                offered = config.Priority1.Items.Cast(Of Object).Select(Function(item) CStr(item)).ToArray()
                config.TxtConnPinNo.Text = "4321"
                config.TXTConnAccountID.Text = "desk@practice.example"
                config.TXTConnDaysAhead.Value = 3
                config.TXTConnFrom.Text = "Smile"
                config.txtPhoneNumber.Text = "01632 960000"
                config.txtPracticeName.Text = "Bright Smile"
                config.txtCountryCode.Text = "353"
                ' Typed with its leading 0, yet the reopened dialog is expected to show 1632, so
                ' the 0 does not survive the round trip.
                config.txtAreaCode.Text = "01632"
                config.boolSendToLandline.Checked = False
                config.MobileOverride.Checked = False
                config.Priority1.SelectedItem = "Work"
                config.Priority2.SelectedItem = "Home"
                config.Priority3.SelectedItem = "Mobile"
                ' Button1 saves; Button2 leaves without storing, as CancelStoresNothing checks.
                config.Button1.PerformClick()
            End Sub,
            Sub(window)
                Dim config = Dialog(window)
                shown = {config.TxtConnPinNo.Text, config.TXTConnAccountID.Text, CStr(config.TXTConnDaysAhead.Value),
                         config.TXTConnFrom.Text, config.txtPhoneNumber.Text, config.txtPracticeName.Text,
                         config.txtCountryCode.Text, config.txtAreaCode.Text, CStr(config.boolSendToLandline.Checked),
                         CStr(config.MobileOverride.Checked), config.dbLoc.Text,
                         config.Priority1.Text, config.Priority2.Text, config.Priority3.Text}
                config.Button2.PerformClick()
            End Sub)
            ' Open and save, reload the globals from the registry, then open again so the second
            ' handler sees only stored values.
            Config(Nothing, Nothing)
            load_config()
            Config(Nothing, Nothing)
            Assert.Equal({"frmConfig", "frmConfig"}, answers.Shown)
        End Using
        Assert.True(lockedAtFirst)
        Assert.True(unlocked)
        Assert.Equal({"Home", "Mobile", "Work"}, offered)
        ' The location was never typed, so TestDb must come back unchanged from SaveStartSettings.
        Assert.Equal({"4321", "desk@practice.example", "3", "Smile", "01632 960000", "Bright Smile", "353", "1632",
                      "False", "False", TestDb, "Work", "Home", "Mobile"}, shown)
        ' Work is stored as its first letter, the form that gblpriority holds and SendTests fills
        ' with W, H, M.
        Assert.Equal("W", GetSetting("App.DentalTXT", "Settings", "PriOne"))
    End Sub

    <Fact>
    Public Sub SavingWithOnePriorityChosenStoresItAndTheDialogOpensAgain()
        SaveStartSettings()
        Dim shown As String() = Nothing
        Using answers As New Answers(Sub(window)
                                         ' Only the first priority is chosen; the second stays
                                         ' empty.
                                         Dialog(window).Priority1.SelectedItem = "Mobile"
                                         Dialog(window).Button1.PerformClick()
                                     End Sub,
                                     Sub(window)
                                         shown = {Dialog(window).Priority1.Text, Dialog(window).Priority2.Text}
                                         window.Close()
                                     End Sub)
            Config(Nothing, Nothing)
            ' The second Config shows what the save left in the globals.
            Config(Nothing, Nothing)
            Assert.Equal({"frmConfig", "frmConfig"}, answers.Shown)
        End Using
        Assert.Equal({"Mobile", ""}, shown)
        ' An empty priority is stored as an empty string rather than dropped or given a default.
        Assert.Equal({"M", ""}, {GetSetting("App.DentalTXT", "Settings", "PriOne"), GetSetting("App.DentalTXT", "Settings", "PriTwo")})
    End Sub

    <Fact>
    Public Sub CancelStoresNothing()
        SaveStartSettings()
        Using answers As New Answers(Sub(window)
                                         ' Typed and then cancelled: the stored pin must stay the
                                         ' 1234 that SaveStartSettings wrote.
                                         Dialog(window).TxtConnPinNo.Text = "9999"
                                         Dialog(window).Button2.PerformClick()
                                     End Sub)
            Config(Nothing, Nothing)
        End Using
        Assert.Equal("1234", GetSetting("App.DentalTXT", "Settings", "PinNo"))
    End Sub

    <Fact>
    Public Sub AnUnreachableLocationIsReportedAndTheDialogStillOpens()
        ' Nothing is expected to listen on port 1, so reading the phone types fails before the
        ' dialog shows.
        SaveStartSettings("Driver=MariaDB Unicode;Server=127.0.0.1;Port=1;Database=none;Uid=none;Pwd=none;")
        ' One Dismiss for the error message box, one for the dialog itself.
        Using answers As New Answers(Answers.Dismiss, Answers.Dismiss)
            Config(Nothing, Nothing)
            ' The message box comes first because it shows during the dialog's Load; it is
            ' recorded by its msgbox_text.
            Assert.Equal({"Database settings are incorrect. Unable to get phone details", "frmConfig"}, answers.Shown)
        End Using
    End Sub

    <Fact>
    Public Sub SavingWithAnEmptyPinAsksAgain()
        SaveStartSettings()
        Using answers As New Answers(Sub(window)
                                         ' An empty pin is not saved: the dialog is expected to
                                         ' open again, which the second handler answers.
                                         Dialog(window).TxtConnPinNo.Text = ""
                                         Dialog(window).Button1.PerformClick()
                                     End Sub,
                                     Sub(window)
                                         Dialog(window).TxtConnPinNo.Text = "5678"
                                         Dialog(window).Button1.PerformClick()
                                     End Sub)
            Config(Nothing, Nothing)
            Assert.Equal({"frmConfig", "frmConfig"}, answers.Shown)
        End Using
        Assert.Equal("5678", GetSetting("App.DentalTXT", "Settings", "PinNo"))
    End Sub

    <Fact>
    Public Sub ResetSavedDataDeletesEverySettingSoTheNextStartAsksAgain()
        SaveStartSettings()
        Dim pin As String = Nothing, countryCode As String = Nothing
        Using answers As New Answers(Sub(window)
                                         Dialog(window).chkadminconfig.Checked = True
                                         Dialog(window).resetsavedBtn.PerformClick()
                                         ' Again, as from the dialog opened once more: App.DentalTXT is gone.
                                         Dialog(window).resetsavedBtn.PerformClick()
                                     End Sub,
                                     Answers.Dismiss,
                                     Sub(window)
                                         ' Read from the dialog that load_config opened after the
                                         ' reset: the pin comes back blank and the country code at
                                         ' 44.
                                         pin = Dialog(window).TxtConnPinNo.Text
                                         countryCode = Dialog(window).txtCountryCode.Text
                                         ' As for a user who has never saved a setting.
                                         Registry.CurrentUser.DeleteSubKeyTree("Software\VB and VBA Program Settings")
                                         ' Resetting with no settings key at all must not throw,
                                         ' or Answer would add the exception's message to Shown.
                                         Dialog(window).chkadminconfig.Checked = True
                                         Dialog(window).resetsavedBtn.PerformClick()
                                         window.Close()
                                     End Sub)
            ' Reset deletes App.DentalTXT while the dialog is open, so the key must be gone once
            ' Config returns.
            Config(Nothing, Nothing)
            Assert.Null(Registry.CurrentUser.OpenSubKey("Software\VB and VBA Program Settings\App.DentalTXT"))
            ' With no location stored, load_config shows a message box and then the dialog,
            ' answered by Dismiss and the third handler.
            load_config()
            Assert.Equal({"frmConfig", "Database Location not set", "frmConfig"}, answers.Shown)
        End Using
        Assert.Equal("", pin)
        Assert.Equal("44", countryCode)
    End Sub
End Class
