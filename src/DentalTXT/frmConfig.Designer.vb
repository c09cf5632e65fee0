Namespace DentalTXT
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfig
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Sub to initialize form.
    ''' </summary>
    ''' <remarks></remarks>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfig))
        Me.TxtConnPinNo = New System.Windows.Forms.TextBox
        Me.TXTConnFrom = New System.Windows.Forms.TextBox
        Me.TXTConnAccountID = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.txtPhoneNumber = New System.Windows.Forms.TextBox
        Me.txtPracticeName = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtAreaCode = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.TXTConnDaysAhead = New System.Windows.Forms.NumericUpDown
        Me.boolSendToLandline = New System.Windows.Forms.CheckBox
        Me.database_location = New System.Windows.Forms.Label
        Me.dbLoc = New System.Windows.Forms.TextBox
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Priority1 = New System.Windows.Forms.ComboBox
        Me.Priority2 = New System.Windows.Forms.ComboBox
        Me.Priority3 = New System.Windows.Forms.ComboBox
        Me.MobileOverride = New System.Windows.Forms.CheckBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtCountryCode = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.chkadminconfig = New System.Windows.Forms.CheckBox
        Me.resetsavedBtn = New System.Windows.Forms.Button
        CType(Me.TXTConnDaysAhead, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TxtConnPinNo
        '
        Me.TxtConnPinNo.Location = New System.Drawing.Point(176, 24)
        Me.TxtConnPinNo.Name = "TxtConnPinNo"
        Me.TxtConnPinNo.Size = New System.Drawing.Size(56, 20)
        Me.TxtConnPinNo.TabIndex = 0
        '
        'TXTConnFrom
        '
        Me.TXTConnFrom.Enabled = False
        Me.TXTConnFrom.Location = New System.Drawing.Point(176, 142)
        Me.TXTConnFrom.Name = "TXTConnFrom"
        Me.TXTConnFrom.Size = New System.Drawing.Size(104, 20)
        Me.TXTConnFrom.TabIndex = 1
        '
        'TXTConnAccountID
        '
        Me.TXTConnAccountID.Location = New System.Drawing.Point(176, 50)
        Me.TXTConnAccountID.Name = "TXTConnAccountID"
        Me.TXTConnAccountID.Size = New System.Drawing.Size(240, 20)
        Me.TXTConnAccountID.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(42, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 16)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Pin Number"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(40, 146)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(128, 16)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "From Name"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(42, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 16)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Email Address"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(42, 78)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(128, 31)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Send Working Days Ahead"
        '
        'Button1
        '
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.Location = New System.Drawing.Point(340, 530)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 14
        Me.Button1.Text = "Save"
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Location = New System.Drawing.Point(417, 530)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 15
        Me.Button2.Text = "Cancel"
        '
        'txtPhoneNumber
        '
        Me.txtPhoneNumber.Location = New System.Drawing.Point(176, 168)
        Me.txtPhoneNumber.Name = "txtPhoneNumber"
        Me.txtPhoneNumber.Size = New System.Drawing.Size(128, 20)
        Me.txtPhoneNumber.TabIndex = 4
        '
        'txtPracticeName
        '
        Me.txtPracticeName.Location = New System.Drawing.Point(176, 194)
        Me.txtPracticeName.Name = "txtPracticeName"
        Me.txtPracticeName.Size = New System.Drawing.Size(200, 20)
        Me.txtPracticeName.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(41, 175)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(128, 16)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Phone Number"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(41, 198)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(128, 16)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Practice Name"
        '
        'txtAreaCode
        '
        Me.txtAreaCode.Location = New System.Drawing.Point(176, 255)
        Me.txtAreaCode.Name = "txtAreaCode"
        Me.txtAreaCode.Size = New System.Drawing.Size(100, 20)
        Me.txtAreaCode.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(41, 255)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(74, 41)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Area Code (Don't include first 0)"
        '
        'TXTConnDaysAhead
        '
        Me.TXTConnDaysAhead.Location = New System.Drawing.Point(176, 76)
        Me.TXTConnDaysAhead.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.TXTConnDaysAhead.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.TXTConnDaysAhead.Name = "TXTConnDaysAhead"
        Me.TXTConnDaysAhead.Size = New System.Drawing.Size(42, 20)
        Me.TXTConnDaysAhead.TabIndex = 3
        Me.TXTConnDaysAhead.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'boolSendToLandline
        '
        Me.boolSendToLandline.AutoSize = True
        Me.boolSendToLandline.Location = New System.Drawing.Point(176, 395)
        Me.boolSendToLandline.Name = "boolSendToLandline"
        Me.boolSendToLandline.Size = New System.Drawing.Size(152, 17)
        Me.boolSendToLandline.TabIndex = 9
        Me.boolSendToLandline.Text = "Check to Send to Landline"
        Me.boolSendToLandline.UseVisualStyleBackColor = True
        '
        'database_location
        '
        Me.database_location.AutoSize = True
        Me.database_location.Location = New System.Drawing.Point(40, 307)
        Me.database_location.Name = "database_location"
        Me.database_location.Size = New System.Drawing.Size(97, 13)
        Me.database_location.TabIndex = 20
        Me.database_location.Text = "Database Location"
        '
        'dbLoc
        '
        Me.dbLoc.Location = New System.Drawing.Point(176, 304)
        Me.dbLoc.Multiline = True
        Me.dbLoc.Name = "dbLoc"
        Me.dbLoc.Size = New System.Drawing.Size(242, 85)
        Me.dbLoc.TabIndex = 8
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Priority1
        '
        Me.Priority1.FormattingEnabled = True
        Me.Priority1.Location = New System.Drawing.Point(176, 442)
        Me.Priority1.Name = "Priority1"
        Me.Priority1.Size = New System.Drawing.Size(121, 21)
        Me.Priority1.TabIndex = 11
        '
        'Priority2
        '
        Me.Priority2.FormattingEnabled = True
        Me.Priority2.Location = New System.Drawing.Point(176, 468)
        Me.Priority2.Name = "Priority2"
        Me.Priority2.Size = New System.Drawing.Size(121, 21)
        Me.Priority2.TabIndex = 12
        '
        'Priority3
        '
        Me.Priority3.FormattingEnabled = True
        Me.Priority3.Location = New System.Drawing.Point(176, 495)
        Me.Priority3.Name = "Priority3"
        Me.Priority3.Size = New System.Drawing.Size(121, 21)
        Me.Priority3.TabIndex = 13
        '
        'MobileOverride
        '
        Me.MobileOverride.AutoSize = True
        Me.MobileOverride.Location = New System.Drawing.Point(176, 418)
        Me.MobileOverride.Name = "MobileOverride"
        Me.MobileOverride.Size = New System.Drawing.Size(122, 17)
        Me.MobileOverride.TabIndex = 10
        Me.MobileOverride.Text = "Use Mobile Override"
        Me.MobileOverride.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(38, 445)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(95, 13)
        Me.Label7.TabIndex = 28
        Me.Label7.Text = "Priority Send (One)"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(38, 472)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(96, 13)
        Me.Label9.TabIndex = 29
        Me.Label9.Text = "Priority Send (Two)"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(38, 499)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(103, 13)
        Me.Label10.TabIndex = 30
        Me.Label10.Text = "Priority Send (Three)"
        '
        'txtCountryCode
        '
        Me.txtCountryCode.Location = New System.Drawing.Point(176, 229)
        Me.txtCountryCode.Name = "txtCountryCode"
        Me.txtCountryCode.Size = New System.Drawing.Size(100, 20)
        Me.txtCountryCode.TabIndex = 6
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(41, 229)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(128, 16)
        Me.Label11.TabIndex = 32
        Me.Label11.Text = "Country Code"
        '
        'chkadminconfig
        '
        Me.chkadminconfig.AutoSize = True
        Me.chkadminconfig.Location = New System.Drawing.Point(176, 119)
        Me.chkadminconfig.Name = "chkadminconfig"
        Me.chkadminconfig.Size = New System.Drawing.Size(182, 17)
        Me.chkadminconfig.TabIndex = 33
        Me.chkadminconfig.Text = "Check To Enable Admin Settings"
        Me.chkadminconfig.UseVisualStyleBackColor = True
        '
        'resetsavedBtn
        '
        Me.resetsavedBtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.resetsavedBtn.Location = New System.Drawing.Point(176, 522)
        Me.resetsavedBtn.Name = "resetsavedBtn"
        Me.resetsavedBtn.Size = New System.Drawing.Size(108, 23)
        Me.resetsavedBtn.TabIndex = 34
        Me.resetsavedBtn.Text = "Reset Saved Data"
        Me.resetsavedBtn.UseVisualStyleBackColor = False
        '
        'frmConfig
        '
        Me.AcceptButton = Me.Button1
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.Button2
        Me.ClientSize = New System.Drawing.Size(505, 562)
        Me.Controls.Add(Me.resetsavedBtn)
        Me.Controls.Add(Me.chkadminconfig)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtCountryCode)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.MobileOverride)
        Me.Controls.Add(Me.Priority3)
        Me.Controls.Add(Me.Priority2)
        Me.Controls.Add(Me.Priority1)
        Me.Controls.Add(Me.dbLoc)
        Me.Controls.Add(Me.database_location)
        Me.Controls.Add(Me.boolSendToLandline)
        Me.Controls.Add(Me.TXTConnDaysAhead)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtAreaCode)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtPracticeName)
        Me.Controls.Add(Me.txtPhoneNumber)
        Me.Controls.Add(Me.TXTConnAccountID)
        Me.Controls.Add(Me.TXTConnFrom)
        Me.Controls.Add(Me.TxtConnPinNo)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConfig"
        Me.ShowInTaskbar = False
        Me.Text = "Configuration"
        Me.TopMost = True
        CType(Me.TXTConnDaysAhead, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtConnPinNo As System.Windows.Forms.TextBox
    Friend WithEvents TXTConnFrom As System.Windows.Forms.TextBox
    Friend WithEvents TXTConnAccountID As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents txtPhoneNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtPracticeName As System.Windows.Forms.TextBox
    Friend WithEvents txtAreaCode As System.Windows.Forms.TextBox
    Friend WithEvents TXTConnDaysAhead As System.Windows.Forms.NumericUpDown
    Friend WithEvents boolSendToLandline As System.Windows.Forms.CheckBox
    Friend WithEvents database_location As System.Windows.Forms.Label
    Friend WithEvents dbLoc As System.Windows.Forms.TextBox
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Priority1 As System.Windows.Forms.ComboBox
    Friend WithEvents Priority2 As System.Windows.Forms.ComboBox
    Friend WithEvents Priority3 As System.Windows.Forms.ComboBox
    Friend WithEvents MobileOverride As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtCountryCode As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents chkadminconfig As System.Windows.Forms.CheckBox
    Friend WithEvents resetsavedBtn As System.Windows.Forms.Button
End Class
End Namespace
