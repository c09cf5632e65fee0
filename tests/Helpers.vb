Imports Microsoft.Win32

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Helpers
    ''' <summary>
    ''' The database every test reads and writes; the dialog is expected to show it as its location.
    ''' </summary>
    Public Const TestDb As String = "Driver=MariaDB Unicode;Server=127.0.0.1;Database=dentaltxt_test;Uid=dentaltxt;Pwd=dentaltxt;"
    ''' <summary>
    ''' Four levels above the test assembly's folder, from which the stubs/ and tests/bin/ paths are
    ''' built.
    ''' </summary>
    Public ReadOnly Root As String = Path.GetFullPath(Path.Combine(Path.GetDirectoryName(GetType(Helpers).Assembly.Location), "../../../.."))

    Sub ClearSettings()
        ' CreateSubKey makes sure the parent exists, and False stops DeleteSubKeyTree throwing
        ' when App.DentalTXT is already gone.
        Registry.CurrentUser.CreateSubKey("Software\VB and VBA Program Settings").DeleteSubKeyTree("App.DentalTXT", False)
    End Sub

    ''' <summary>
    ''' Saves what the start asks for, and the stand-in's appointment query, then loads them.
    ''' </summary>
    Sub SaveStartSettings(Optional ByVal location As String = TestDb)
        ' Cleared first, so no setting from an earlier test reaches load_config.
        ClearSettings()
        SaveSetting("App.DentalTXT", "Settings", "PinNo", "1234")
        SaveSetting("App.DentalTXT", "Database", "Main", location)
        SaveSetting("App.DentalTXT", "SQL Queries", "query2", File.ReadAllText(Path.Combine(Root, "stubs/db/query2.sql")))
        load_config()
    End Sub

    Function StatusBarText() As String
        Return My.MyProject.Forms.Form1.StatusBar1.Panels("smsTemplate").Text
    End Function
End Module
