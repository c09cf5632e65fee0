Namespace DentalTXT
Public Class Form1
    ''' <summary>
    ''' Wires the settings menu to Module1 and loads the saved settings, which asks for the
    ''' configuration while the pin or the database location is empty.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddHandler mnuConfig.Click, AddressOf Config
        AddHandler mnuTemplates.Click, AddressOf Config_Templates
        load_config()
    End Sub
End Class
End Namespace
