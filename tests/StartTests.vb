''' <summary>
''' Starts the program, checks splash texts and main window defaults, then shows it and checks the
''' folder prompt and resulting path.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub Start_ShowsSplashThenMainWindowThatAsksForTheFolder()
        Using p As New Program()
            Dim splash = Assert.IsType(Of Splash)(p.SplashScreen)
            splash.Show()
            Assert.True(p.Pump(Function() splash.Copyright.Text.StartsWith("Copyright")))
            Assert.Equal("1.0.2", splash.Version.Text)

            Assert.Equal("Alt", p.Window.CB_Key1.Text)
            Assert.Equal("D", p.Window.CB_Key2.Text)
            Assert.Equal(500, p.Window.Timer1.Interval)
            p.Show()
            ' The Program's timer records this first modal box and answers it with OK.
            Assert.Equal("请先指定截图的保存路径。", p.Messages(0))
            Assert.Equal(p.Folder, FilePath)
        End Using
    End Sub
End Class
