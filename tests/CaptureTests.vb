Imports System.IO
Imports System.Reflection

Public Class CaptureTests
    ''' <summary>
    ''' dup and dup2 from libc let the explorer test point file descriptor 1, the process's standard
    ''' output, at a file and then put the original back.
    ''' </summary>
    Private Declare Function dup Lib "libc" (fd As Integer) As Integer
    Private Declare Function dup2 Lib "libc" (fd As Integer, target As Integer) As Integer

    ''' <summary>
    ''' Reads the form's non-public time_count field by reflection; the tests expect it to count up
    ''' while capturing and to read 0 after Stop or the time limit.
    ''' </summary>
    Private Shared Function Elapsed(window As FrmScreenCapture) As Integer
        Return GetType(FrmScreenCapture).GetField("time_count", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(window)
    End Function

    <Fact>
    Public Sub Start_SavesOnePngPerScreenEachTick_AndStopResetsTheCount()
        Using p As New Program()
            p.Show()
            p.Window.btn_Start.PerformClick()
            Assert.True(p.Window.lab_Status.Visible)
            Assert.True(p.Pump(Function() Elapsed(p.Window) >= 1), "no second counted")
            Assert.True(p.Pngs().Length >= Screen.AllScreens.Length)
            ' Checks that no PNG lands beside the folder with the folder's name as a prefix, so
            ' files are written inside it.
            Assert.Equal(0, Directory.GetFiles(Path.GetDirectoryName(p.Folder), Path.GetFileName(p.Folder) & "*.png").Length)
            p.Window.btn_Stop.PerformClick()
            Assert.Equal(0, Elapsed(p.Window))
            Assert.False(p.Window.lab_Status.Visible)
            Dim stopped = p.Pngs().Length
            ' Pumps one more second after Stop: an unchanged count proves the timer no longer
            ' saves.
            p.Pump(Function() False, 1)
            Assert.Equal(stopped, p.Pngs().Length)

            ' Shrunk to below the panel's margin, as a minimized window is, it still captures.
            p.Window.Height = 60
            p.Window.btn_Start.PerformClick()
            Assert.True(p.Pump(Function() p.Pngs().Length > stopped), "no capture in a shrunk window")
        End Using
    End Sub

    <Fact>
    Public Sub Interval_SetsTheCaptureTimer()
        Using p As New Program()
            p.Show()
            p.Window.NUD_Timer_Capture.Value = 1500
            ' The numeric box value passes to Timer1.Interval unchanged, in milliseconds.
            Assert.Equal(1500, p.Window.Timer1.Interval)
        End Using
    End Sub

    <Fact>
    Public Sub TimeLimit_StopsTheCaptureWhenPassed()
        Using p As New Program()
            p.Show()
            ' A limit of 0 is passed on the first counted tick, so capture should stop by itself;
            ' the program's answerer records and closes the notice box.
            p.Window.NUD_Timer_TimeLimit.Value = 0
            p.Window.btn_Start.PerformClick()
            Assert.True(p.Pump(Function() Not p.Window.Timer1.Enabled, 5), "capture not stopped")
            Assert.Contains("已到达设定的捕获时间上限，已自动停止捕获", p.Messages)
            Assert.Equal(0, Elapsed(p.Window))
        End Using
    End Sub

    <Fact>
    Public Sub Preview_ShowsEachScreen_AndFollowsTheWindowSize()
        Using p As New Program()
            p.Show()
            p.Window.CB_Preview.Checked = True
            p.Window.btn_Start.PerformClick()
            Dim panel = p.Window.Panel_Screen
            Assert.True(p.Pump(Function() panel.Controls.OfType(Of PictureBox).Count(Function(b) b.Image IsNot Nothing) = Screen.AllScreens.Length))
            Dim shown = panel.Controls(0)
            ' Later ticks replace each preview box, so the first one must end up disposed.
            Assert.True(p.Pump(Function() shown.IsDisposed), "replaced preview box not released")
            p.Window.btn_Stop.PerformClick()
            p.Window.Width += 100
            ' The panel keeps a width 41 pixels less than the window's after a resize.
            Assert.Equal(p.Window.Width - 41, panel.Width)
        End Using
    End Sub

    <Fact>
    Public Sub Open_ShowsTheFolderInExplorer()
        ' Putting the stubs folder first on PATH makes the explorer command the program runs
        ' resolve there.
        Dim stubs = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs"))
        Environment.SetEnvironmentVariable("PATH", stubs & ":" & Environment.GetEnvironmentVariable("PATH"))
        Dim listing = Path.GetTempFileName()
        Using p As New Program(), output As New FileStream(listing, FileMode.Open)
            p.Show()
            File.WriteAllText(Path.Combine(p.Folder, "shown.png"), "")
            ' The stand-in prints to the program's standard output, taken here into a file.
            Dim stdout = dup(1)
            ' From here on, anything the process writes to standard output goes into the listing
            ' file.
            dup2(output.SafeFileHandle.DangerousGetHandle().ToInt32(), 1)
            Try
                p.Window.btn_Open.PerformClick()
                p.Pump(Function() File.ReadAllText(listing).Contains("shown.png"), 5)
            Finally
                ' Restored in Finally so test output is not lost if the click throws.
                dup2(stdout, 1)
            End Try
            Assert.Contains("shown.png", File.ReadAllText(listing))
        End Using
        ' Deleted only after Using has closed the stream on it.
        File.Delete(listing)
    End Sub
End Class
