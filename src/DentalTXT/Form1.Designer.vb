Namespace DentalTXT
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.mnuSend = New System.Windows.Forms.MenuItem
        Me.mnuSendReminders = New System.Windows.Forms.MenuItem
        Me.mnuManualSend = New System.Windows.Forms.MenuItem
        Me.mnuSettings = New System.Windows.Forms.MenuItem
        Me.mnuConfig = New System.Windows.Forms.MenuItem
        Me.mnuTemplates = New System.Windows.Forms.MenuItem
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.smsTemplate = New System.Windows.Forms.StatusBarPanel
        Me.lstResults = New System.Windows.Forms.ListBox
        CType(Me.smsTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuSend, Me.mnuSettings})
        '
        'mnuSend
        '
        Me.mnuSend.Index = 0
        Me.mnuSend.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuSendReminders, Me.mnuManualSend})
        Me.mnuSend.Text = "S&end"
        '
        'mnuSendReminders
        '
        Me.mnuSendReminders.Index = 0
        Me.mnuSendReminders.Text = "Send &Reminders"
        '
        'mnuManualSend
        '
        Me.mnuManualSend.Index = 1
        Me.mnuManualSend.Text = "&Manual Send"
        '
        'mnuSettings
        '
        Me.mnuSettings.Index = 1
        Me.mnuSettings.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuConfig, Me.mnuTemplates})
        Me.mnuSettings.Text = "&Settings"
        '
        'mnuConfig
        '
        Me.mnuConfig.Index = 0
        Me.mnuConfig.Text = "&Configuration"
        '
        'mnuTemplates
        '
        Me.mnuTemplates.Index = 1
        Me.mnuTemplates.Text = "Message &Templates"
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 339)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.smsTemplate})
        Me.StatusBar1.ShowPanels = True
        Me.StatusBar1.Size = New System.Drawing.Size(480, 22)
        Me.StatusBar1.TabIndex = 0
        '
        'smsTemplate
        '
        Me.smsTemplate.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.smsTemplate.Name = "smsTemplate"
        '
        'lstResults
        '
        Me.lstResults.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstResults.IntegralHeight = False
        Me.lstResults.Name = "lstResults"
        Me.lstResults.TabIndex = 1
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(480, 361)
        Me.Controls.Add(Me.lstResults)
        Me.Controls.Add(Me.StatusBar1)
        Me.Menu = Me.MainMenu1
        Me.Name = "Form1"
        Me.Text = "DentalTXT"
        CType(Me.smsTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents mnuSend As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSendReminders As System.Windows.Forms.MenuItem
    Friend WithEvents mnuManualSend As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSettings As System.Windows.Forms.MenuItem
    Friend WithEvents mnuConfig As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTemplates As System.Windows.Forms.MenuItem
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents smsTemplate As System.Windows.Forms.StatusBarPanel
    Friend WithEvents lstResults As System.Windows.Forms.ListBox
End Class
End Namespace
