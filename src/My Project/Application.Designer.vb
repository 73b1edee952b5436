Namespace My
    ' The application framework starts the program: the splash screen first, then the main window.
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.ScreenCapture.FrmScreenCapture
        End Sub

        Protected Overrides Sub OnCreateSplashScreen()
            Me.SplashScreen = Global.ScreenCapture.Splash
        End Sub
    End Class
End Namespace
