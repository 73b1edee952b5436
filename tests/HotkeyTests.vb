''' <summary>
''' Drives the global hotkey through real key presses sent with xdotool and checks their effect on
''' the capture timer. A second X client, opened through libX11, grabs Alt+D on the root window to
''' see who holds the key. If that grab comes before the program starts, the program must report a
''' failure. After the hotkey changes, an Alt+D press must reach that client. With auto capture off,
''' one press takes a single shot per screen and leaves the timer off.
''' </summary>
Public Class HotkeyTests
    Private Declare Function XOpenDisplay Lib "libX11.so.6" (name As IntPtr) As IntPtr
    Private Declare Function XKeysymToKeycode Lib "libX11.so.6" (display As IntPtr, keysym As IntPtr) As Byte
    Private Declare Function XDefaultRootWindow Lib "libX11.so.6" (display As IntPtr) As IntPtr
    Private Declare Function XGrabKey Lib "libX11.so.6" (display As IntPtr, keycode As Integer, modifiers As Integer, window As IntPtr, ownerEvents As Integer, pointerMode As Integer, keyboardMode As Integer) As Integer
    Private Declare Function XSync Lib "libX11.so.6" (display As IntPtr, discard As Integer) As Integer
    Private Declare Function XCloseDisplay Lib "libX11.so.6" (display As IntPtr) As Integer
    Private Declare Function XPending Lib "libX11.so.6" (display As IntPtr) As Integer

    <Fact>
    Public Sub Hotkey_TogglesAutoCapture_AndSavesOnePngPerScreenWhenManual()
        Using p As New Program()
            p.Show()
            p.Press("alt+d")
            Assert.True(p.Pump(Function() p.Window.Timer1.Enabled), "capture not started")
            Assert.True(p.Window.lab_Status.Visible)
            p.Press("alt+d")
            Assert.True(p.Pump(Function() Not p.Window.Timer1.Enabled), "capture not stopped")

            p.Window.CB_AutoCapture.Checked = False
            Dim before = p.Pngs().Length
            p.Press("alt+d")
            ' 1.5 seconds is enough for a running timer to add more files, so exactly one new file
            ' per screen shows a single shot.
            p.Pump(Function() False, 1.5)
            Assert.Equal(before + Screen.AllScreens.Length, p.Pngs().Length)
            Assert.False(p.Window.Timer1.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Hotkey_ChangedInSettings_TakesTheNewKey_AndLetsGoOfTheOld()
        Using p As New Program()
            p.Show()
            p.Window.CB_Key2.Focus()
            ' Index 4 of the second key box is expected to be E, as the Alt+E press below checks.
            p.Window.CB_Key2.SelectedIndex = 4
            p.Press("alt+e")
            Assert.True(p.Pump(Function() p.Window.Timer1.Enabled), "capture not started by Alt+E")
            Dim other = XOpenDisplay(IntPtr.Zero)
            Try
                ' Same Alt+D grab as in the refusal test; XSync sends it to the server before the
                ' press.
                XGrabKey(other, XKeysymToKeycode(other, New IntPtr(&H64)), 8, XDefaultRootWindow(other), 1, 1, 1)
                XSync(other, 0)
                p.Press("alt+d")
                ' The press reaches this second client only if the program let go of Alt+D.
                Assert.True(p.Pump(Function() XPending(other) > 0, 2), "Alt+D still held")
            Finally
                XCloseDisplay(other)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Hotkey_HeldByAnotherClient_IsRefused()
        Dim other = XOpenDisplay(IntPtr.Zero)
        Try
            ' Alt (Mod1) + D, grabbed by this second X client before the program starts.
            XGrabKey(other, XKeysymToKeycode(other, New IntPtr(&H64)), 8, XDefaultRootWindow(other), 1, 1, 1)
            XSync(other, 0)
            Using p As New Program()
                p.Show()
                Assert.True(p.Pump(Function() p.Messages.Contains("注册热键失败,请使用其它热键!")))
            End Using
        Finally
            XCloseDisplay(other)
        End Try
    End Sub
End Class
