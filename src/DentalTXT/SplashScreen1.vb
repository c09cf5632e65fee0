Namespace DentalTXT
Public NotInheritable Class SplashScreen1
    ''' <summary>
    ''' Shows the program's title and version while the application framework starts it.
    ''' </summary>
    Private Sub SplashScreen1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ApplicationTitle.Text = My.Application.Info.Title
        Version.Text = String.Format("Version {0}", My.Application.Info.Version.ToString(3))
    End Sub
End Class
End Namespace
