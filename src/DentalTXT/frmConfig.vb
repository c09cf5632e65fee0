Imports ADODB
Imports Microsoft.Win32
Namespace DentalTXT
Public Class frmConfig
    ''' <summary>
    ''' Maps phone type display name to id. phonehashreverse maps the id back to the name.
    ''' </summary>
    Public phonehash As New Hashtable
    Public phonehashreverse As New Hashtable

    ''' <summary>
    ''' Event handler for when ok is pressed. Stores the selected data into the global variables. Also calls save config so that this info is
    ''' stored for next run of application.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        gblTXTSendToLandline = boolSendToLandline.Checked
        gblTXTConnPinNo = TxtConnPinNo.Text
        gblTXTConnFrom = TXTConnFrom.Text
        gblTXTConnaccountId = TXTConnAccountID.Text
        gblTXTPhoneNumber = txtPhoneNumber.Text
        gblTXTPracticeName = txtPracticeName.Text
        gblTXTConnDaysAhead = CInt(TXTConnDaysAhead.Value)
        Dim Priority1selected As String
        Dim Priority2selected As String
        Dim Priority3selected As String

        'Logic to get rid of the 0 that comes before the areacode. When this is not done there is a problem when try to php masternumber user lookup.
        Dim str As String = txtAreaCode.Text
        ' Only one leading zero is removed, so "01234" becomes "1234" and "00" becomes "0".
        If str.Length > 0 AndAlso str(0) = "0" Then
            str = str.Remove(0, 1)
        End If
        gblAreaCode = str
        gblCountryCode = txtCountryCode.Text
        gblDBLoc = dbLoc.Text
        gblMobOver = MobileOverride.Checked

        Priority1selected = Priority1.SelectedItem
        Priority2selected = Priority2.SelectedItem
        Priority3selected = Priority3.SelectedItem

        ' Cleared first so repeated saves do not append to earlier priorities.
        gblpriority.Clear()

        ' If any combo has a selection, all three slots are added, "" for a combo with none. If
        ' none has one, gblpriority stays empty.
        If (Priority1selected <> Nothing) Or (Priority2selected <> Nothing) Or (Priority3selected <> Nothing) Then
            gblpriority.Add(phonehash.Item(Priority1selected & "") & "")
            gblpriority.Add(phonehash.Item(Priority2selected & "") & "")
            gblpriority.Add(phonehash.Item(Priority3selected & "") & "")
        End If

        ' The globals are set above so that the save writes the new values.
        save_config()

        Me.Close()

    End Sub

    ''' <summary>
    ''' The event handler for cancel button. Closes the form.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Event handler for the form load. Fills the fields from the global settings. If the working days ahead is zero or less will reset this to two.
    ''' Will call function that populates the dropdown priority combos.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        boolSendToLandline.Checked = gblTXTSendToLandline
        TxtConnPinNo.Text = gblTXTConnPinNo
        TXTConnFrom.Text = gblTXTConnFrom
        TXTConnAccountID.Text = gblTXTConnaccountId
        txtPhoneNumber.Text = gblTXTPhoneNumber
        txtPracticeName.Text = gblTXTPracticeName

        ' The spinner only accepts 1 to 7 and throws outside that range. Only zero or less is
        ' replaced here, with 2.
        If gblTXTConnDaysAhead <= 0 Then gblTXTConnDaysAhead = 2
        TXTConnDaysAhead.Value = gblTXTConnDaysAhead
        txtAreaCode.Text = gblAreaCode
        txtCountryCode.Text = gblCountryCode
        dbLoc.Text = gblDBLoc
        ' Must run before SelectedItem is set, because a combo only selects items already in its
        ' list.
        populatedropdowns()
        ' Expects gblpriority to hold three ids. An id not in phonehashreverse gives Nothing and
        ' leaves the combo unselected.
        Priority1.SelectedItem = phonehashreverse.Item(gblpriority(0))
        Priority2.SelectedItem = phonehashreverse.Item(gblpriority(1))
        Priority3.SelectedItem = phonehashreverse.Item(gblpriority(2))

        If gblMobOver = False Then
            MobileOverride.Checked = False
        Else
            MobileOverride.Checked = True
        End If
        ' Admin fields start locked. chkadminconfig unlocks them.
        boolSendToLandline.Enabled = False
        TXTConnFrom.Enabled = False
        txtPhoneNumber.Enabled = False
        txtPracticeName.Enabled = False
        txtAreaCode.Enabled = False
        txtCountryCode.Enabled = False
        dbLoc.Enabled = False
        TXTConnFrom.Enabled = False
        dbLoc.Enabled = False
        Priority1.Enabled = False
        Priority2.Enabled = False
        Priority3.Enabled = False
        MobileOverride.Enabled = False
        resetsavedBtn.Enabled = False

    End Sub

    ''' <summary>
    ''' Function to attempt the connection to the database. Once connected attempts to find the phone types.
    ''' If successful populates the dropdowns and stores these values in the phonehash and phonehashreverse hashtables.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub populatedropdowns()

        Dim dbCon As ADODB.Connection
        Dim rst As ADODB.Recordset
        Dim strsql As String
        Dim openOK As Boolean
        dbCon = New ADODB.Connection
        rst = New ADODB.Recordset
        openOK = True

        ' A location equal to gblDBString counts as not set.
        If gblDBLoc = "" Or String.Compare(gblDBLoc, gblDBString) = 0 Then
            MsgBox("Database Location not set")
            openOK = False
        Else
            Try
                dbCon.Open(gblDBLoc)
            Catch e As Exception
                MsgBox("Database settings are incorrect. Unable to get phone details")
                If gbldebug_setting = True Then
                    MsgBox(e.ToString())
                    MsgBox(e.StackTrace())
                    MsgBox(e.Message())
                End If
                openOK = False
            End Try
        End If


        If openOK = True Then

            strsql = "SELECT * From PhoneType"
            rst.Open(strsql, dbCon, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockReadOnly)

            Dim varrecordset As Object = rst.GetRows()

            Dim rows As Integer = varrecordset.GetLength(1)

            Dim I As Integer
            Dim priority1Names As New ArrayList()
            Dim priority2Names As New ArrayList()
            Dim priority3Names As New ArrayList()



            ' GetRows puts records on the second dimension, so this runs once per PhoneType
            ' record. The second field is the display name and the third is the id.
            For I = 0 To rows - 1

                priority1Names.Add(varrecordset(1, I))
                priority2Names.Add(varrecordset(1, I))
                priority3Names.Add(varrecordset(1, I))

                ' Hashtable.Add throws on a duplicate key, so repeated names or ids in PhoneType
                ' stop the load here.
                phonehash.Add(varrecordset(1, I), varrecordset(2, I))
                phonehashreverse.Add(varrecordset(2, I), varrecordset(1, I))
            Next I

            ' Each combo gets its own list because combos sharing one DataSource would share a
            ' selection, so all three would always show the same phone type.
            Priority1.DataSource = priority1Names
            Priority2.DataSource = priority2Names
            Priority3.DataSource = priority3Names


            rst.Close()
            dbCon.Close()
        End If

    End Sub

    ''' <summary>
    ''' Toggles the same controls the load locks. Pin, account and days ahead stay editable either
    ''' way.
    ''' </summary>
    Private Sub chkadminconfig_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkadminconfig.CheckedChanged
        If chkadminconfig.Checked = True Then
            boolSendToLandline.Enabled = True
            TXTConnFrom.Enabled = True
            txtPhoneNumber.Enabled = True
            txtPracticeName.Enabled = True
            txtAreaCode.Enabled = True
            txtCountryCode.Enabled = True
            dbLoc.Enabled = True
            TXTConnFrom.Enabled = True
            dbLoc.Enabled = True
            Priority1.Enabled = True
            Priority2.Enabled = True
            Priority3.Enabled = True
            MobileOverride.Enabled = True
            resetsavedBtn.Enabled = True
        ElseIf chkadminconfig.Checked = False Then
            boolSendToLandline.Enabled = False
            TXTConnFrom.Enabled = False
            txtPhoneNumber.Enabled = False
            txtPracticeName.Enabled = False
            txtAreaCode.Enabled = False
            txtCountryCode.Enabled = False
            dbLoc.Enabled = False
            TXTConnFrom.Enabled = False
            dbLoc.Enabled = False
            Priority1.Enabled = False
            Priority2.Enabled = False
            Priority3.Enabled = False
            MobileOverride.Enabled = False
            resetsavedBtn.Enabled = False

        End If
    End Sub

    Private Sub resetsavedBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles resetsavedBtn.Click
        Dim regKey As RegistryKey
        ' OpenSubKey returns Nothing if this key is absent, when nothing has been saved yet.
        ' DeleteSubKeyTree removes App.DentalTXT with every section under it, if it is there.
        regKey = Registry.CurrentUser.OpenSubKey("Software\VB and VBA Program Settings", True)
        If regKey Is Nothing Then Exit Sub
        regKey.DeleteSubKeyTree("App.DentalTXT", False)
        regKey.Close()
    End Sub
End Class
End Namespace
