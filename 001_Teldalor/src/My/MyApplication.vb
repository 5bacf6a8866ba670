' Shows the splash screen in its own message loop on an STA thread. Only after that form closes
' does it start the main form's loop.
Namespace My
    Partial Friend Class MyApplication
        <STAThread()> _
        Private Shared Sub Main()
            System.Windows.Forms.Application.EnableVisualStyles()
            System.Windows.Forms.Application.Run(New Teldalor.SplashScreen1)
            System.Windows.Forms.Application.Run(New Teldalor.MainForm)

        End Sub

        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs)

        End Sub
    End Class
End Namespace
