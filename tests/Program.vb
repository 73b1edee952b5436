Imports System.IO
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The program's start as the application framework makes it, run on the test's thread: it
''' creates the splash screen and the main window, pumps their messages, and answers each modal
''' box or folder dialog with OK, keeping its message.
''' </summary>
Friend Class Program
    Inherits Global.ScreenCapture.My.MyApplication
    Implements IDisposable

    Public ReadOnly Messages As New List(Of String)
    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "capture " & Guid.NewGuid().ToString("N"))
    Private WithEvents Answerer As New Timer With {.Interval = 100}

    Public Sub New()
        OnCreateSplashScreen()
        OnCreateMainForm()
        Directory.CreateDirectory(Folder)
        Window.FBD_SavePath.SelectedPath = Folder
        Answerer.Start()
    End Sub

    Public ReadOnly Property Window As FrmScreenCapture
        Get
            Return MainForm
        End Get
    End Property

    ''' <summary>
    ''' Shows the main window, waits until the folder has been chosen at its start, then opens the
    ''' settings tab, whose buttons only take clicks while it shows.
    ''' </summary>
    Public Sub Show()
        Window.Show()
        Assert.True(Pump(Function() Window.lab_SavePath.Text = Folder), "no folder chosen")
        Window.TabControl1.SelectedTab = Window.TabPage2
    End Sub

    Public Function Pump(done As Func(Of Boolean), Optional seconds As Double = 10) As Boolean
        Dim deadline = DateTime.Now.AddSeconds(seconds)
        Do Until done() OrElse DateTime.Now > deadline
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Return done()
    End Function

    Public Function Pngs() As String()
        Return Directory.GetFiles(Folder, "*.png")
    End Function

    Public Sub Press(keys As String)
        Process.Start("xdotool", "key " & keys).WaitForExit()
    End Sub

    Private Sub Answer(sender As Object, e As EventArgs) Handles Answerer.Tick
        For Each box In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToArray()
            Dim text = box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            Messages.Add(If(text Is Nothing, box.Text, text.GetValue(box)))
            box.AcceptButton.PerformClick()
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Window.Close()
        Window.Dispose()
        SplashScreen.Dispose()
        Answerer.Dispose()
        Directory.Delete(Folder, True)
    End Sub
End Class
