Namespace DentalTXT
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMessageTemplate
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
        Me.rbReminder1 = New System.Windows.Forms.RadioButton
        Me.txtReminder1 = New System.Windows.Forms.TextBox
        Me.rbReminder2 = New System.Windows.Forms.RadioButton
        Me.txtReminder2 = New System.Windows.Forms.TextBox
        Me.rbCustom = New System.Windows.Forms.RadioButton
        Me.txtReminderCustom = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'rbReminder1
        '
        Me.rbReminder1.AutoSize = True
        Me.rbReminder1.Location = New System.Drawing.Point(12, 12)
        Me.rbReminder1.Name = "rbReminder1"
        Me.rbReminder1.TabIndex = 0
        Me.rbReminder1.Text = "Reminder 1"
        '
        'txtReminder1
        '
        Me.txtReminder1.Location = New System.Drawing.Point(12, 36)
        Me.txtReminder1.Multiline = True
        Me.txtReminder1.Name = "txtReminder1"
        Me.txtReminder1.Size = New System.Drawing.Size(456, 60)
        Me.txtReminder1.TabIndex = 1
        '
        'rbReminder2
        '
        Me.rbReminder2.AutoSize = True
        Me.rbReminder2.Location = New System.Drawing.Point(12, 108)
        Me.rbReminder2.Name = "rbReminder2"
        Me.rbReminder2.TabIndex = 2
        Me.rbReminder2.Text = "Reminder 2"
        '
        'txtReminder2
        '
        Me.txtReminder2.Location = New System.Drawing.Point(12, 132)
        Me.txtReminder2.Multiline = True
        Me.txtReminder2.Name = "txtReminder2"
        Me.txtReminder2.Size = New System.Drawing.Size(456, 60)
        Me.txtReminder2.TabIndex = 3
        '
        'rbCustom
        '
        Me.rbCustom.AutoSize = True
        Me.rbCustom.Location = New System.Drawing.Point(12, 204)
        Me.rbCustom.Name = "rbCustom"
        Me.rbCustom.TabIndex = 4
        Me.rbCustom.Text = "Custom"
        '
        'txtReminderCustom
        '
        Me.txtReminderCustom.Location = New System.Drawing.Point(12, 228)
        Me.txtReminderCustom.Multiline = True
        Me.txtReminderCustom.Name = "txtReminderCustom"
        Me.txtReminderCustom.Size = New System.Drawing.Size(456, 60)
        Me.txtReminderCustom.TabIndex = 5
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(312, 300)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "Save"
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Location = New System.Drawing.Point(393, 300)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 7
        Me.Button2.Text = "Cancel"
        '
        'frmMessageTemplate
        '
        Me.AcceptButton = Me.Button1
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.Button2
        Me.ClientSize = New System.Drawing.Size(480, 335)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.txtReminderCustom)
        Me.Controls.Add(Me.rbCustom)
        Me.Controls.Add(Me.txtReminder2)
        Me.Controls.Add(Me.rbReminder2)
        Me.Controls.Add(Me.txtReminder1)
        Me.Controls.Add(Me.rbReminder1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMessageTemplate"
        Me.ShowInTaskbar = False
        Me.Text = "Message Templates"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents rbReminder1 As System.Windows.Forms.RadioButton
    Friend WithEvents txtReminder1 As System.Windows.Forms.TextBox
    Friend WithEvents rbReminder2 As System.Windows.Forms.RadioButton
    Friend WithEvents txtReminder2 As System.Windows.Forms.TextBox
    Friend WithEvents rbCustom As System.Windows.Forms.RadioButton
    Friend WithEvents txtReminderCustom As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
End Namespace
