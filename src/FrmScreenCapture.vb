' Shows a scaled layout of every attached monitor and saves full-resolution PNG captures of each
' monitor, either once per global hotkey press or repeatedly on a timer. A system-wide hotkey
' registered on the form's window handle arrives in WndProc, which either toggles the auto-capture
' timers or triggers a single capture. The Start and Stop buttons drive the same Timer_Status
' switch. Zoom finds the desktop extents and scale factor that UpdateScreen uses to size and
' centre one PictureBox per monitor inside Panel_Screen. The hotkey id, modifier and key live in
' idHotKey, Modifiers and uVirtKey1, which Form_Load sets before Update_RegistKey registers them.
Imports System.ComponentModel
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices.Marshal

Public Class FrmScreenCapture
    ''' <summary>
    ''' Result of the last RegisterHotKey call; zero means registration failed.
    ''' </summary>
    Private ret As Integer
    Private Ratio As Integer
    Private Ratio_wid As Integer
    Private Ratio_hei As Integer
    ''' <summary>
    ''' Union of all monitor bounds in desktop pixels, recomputed by each Zoom call; because they
    ''' start at 0 the union always includes the origin.
    ''' </summary>
    Private Bound_Left As Integer
    Private Bound_Top As Integer
    Private Bound_Right As Integer
    Private Bound_Bottom As Integer
    ''' <summary>
    ''' Ticks of Timer_Count since auto capture started, compared against NUD_Timer_TimeLimit.
    ''' </summary>
    Private time_count As Integer

    Public Sub New()
        InitializeComponent()
        Ratio = Zoom()   '判定整个屏幕的边界
        CB_Key1.SelectedIndex = 1   '默认ALT
        CB_Key2.SelectedIndex = 3   '默认D
        Timer1.Interval = CInt(NUD_Timer_Capture.Value)
        time_count = 0
    End Sub
    Protected Overrides Sub WndProc(ByRef m As Message)
        Dim ta As New TaLong
        Dim t2Int As New T2Int

        Select Case m.Msg
            Case WM_HOTKEY
                ' For WM_HOTKEY, lParam packs the modifier flags in the low word and the virtual
                ' key code in the high word, so both are split out and matched against the
                ' currently registered combination.
                If m.WParam.ToInt32 = idHotKey Then
                    ta.ll = m.LParam.ToInt32
                    t2Int.lowWord = CShort(ta.ll And 65535)
                    t2Int.highWord = CShort((ta.ll And -65536) >> 16)
                    If t2Int.lowWord = Modifiers And t2Int.highWord = uVirtKey1 Then
                        If CB_AutoCapture.Checked Then  '自动捕获模式
                            If Timer1.Enabled = False Then
                                Timer_Status(True)  '若未开始捕获，则启动截图timer
                            Else
                                Timer_Status(False)   '停止捕获
                                time_count = 0
                            End If
                        Else    '手动捕获模式
                            UpdateScreen("Timer")   'Timer为手动捕获，会额外保存一个文件
                        End If
                    End If
                End If
        End Select

        MyBase.WndProc(m)
    End Sub

    ''' <summary>
    ''' Keeps both timers and the Start/Stop buttons in step, so exactly one of the two buttons is
    ''' enabled.
    ''' </summary>
    Public Sub Timer_Status(inbln As Boolean)
        '捕获的启停（自动模式）
        If inbln Then
            Timer1.Enabled = True
            Timer_Count.Enabled = True
            btn_Start.Enabled = False
            btn_Stop.Enabled = True
            lab_Status.Visible = True
        Else
            Timer1.Enabled = False
            Timer_Count.Enabled = False
            btn_Start.Enabled = True
            btn_Stop.Enabled = False
            lab_Status.Visible = False
        End If
    End Sub

    Private Sub Btn_Start_Click(sender As Object, e As EventArgs) Handles btn_Start.Click
        Timer_Status(True)
    End Sub

    Private Sub Btn_Stop_Click(sender As Object, e As EventArgs) Handles btn_Stop.Click
        Timer_Status(False)
        ' The Stop button and the hotkey both clear the elapsed count.
        time_count = 0
    End Sub

    Public Function Zoom() As Integer
        '以下为判定主窗体所在屏幕大小，panel显示缩放及填充模式
        Dim i As Integer
        Dim tmp As Integer
        Bound_Left = 0
        Bound_Top = 0
        Bound_Right = 0
        Bound_Bottom = 0
        ' Example: two 1920x1080 monitors side by side give Left 0, Top 0, Right 3840, Bottom
        ' 1080.
        For i = 0 To Screen.AllScreens.Length - 1   '将多个显示屏幕组合判断，最大值赋予初值
            If Screen.AllScreens(i).Bounds.X < Bound_Left Then Bound_Left = Screen.AllScreens(i).Bounds.X
            If Screen.AllScreens(i).Bounds.Y < Bound_Top Then Bound_Top = Screen.AllScreens(i).Bounds.Y
            If Screen.AllScreens(i).Bounds.X + Screen.AllScreens(i).Bounds.Width > Bound_Right Then Bound_Right = Screen.AllScreens(i).Bounds.X + Screen.AllScreens(i).Bounds.Width
            If Screen.AllScreens(i).Bounds.Y + Screen.AllScreens(i).Bounds.Height > Bound_Bottom Then Bound_Bottom = Screen.AllScreens(i).Bounds.Y + Screen.AllScreens(i).Bounds.Height
        Next
        ' Fix truncates, so with a 760x400 panel the width ratio is 3840/760 = 5.05 → 5 and the
        ' height ratio is 1080/400 = 2.7 → 2; the larger one, 5, is returned so the whole desktop
        ' fits. A panel larger than the desktop yields 0.
        Ratio_wid = CInt(Fix((Bound_Right - Bound_Left) / Panel_Screen.Width))
        Ratio_hei = CInt(Fix((Bound_Bottom - Bound_Top) / Panel_Screen.Height))
        If Ratio_wid > Ratio_hei Then
            tmp = Ratio_wid
        Else
            tmp = Ratio_hei
        End If
        Return tmp
    End Function

    Public Sub UpdateScreen(typ As String)
        '截图，用主窗体位置截取整个屏幕，用主窗体大小截取Panel显示大小
        Ratio = Zoom() + 1
        Dim img As New Bitmap(Panel_Screen.Width, Panel_Screen.Height)
        Dim gr As Graphics = Graphics.FromImage(img)
        ' Only these two types copy the panel's own screen area into the background; other types
        ' leave a blank bitmap.
        If typ = "UPDATE" Or typ = "REPAINT" Then   '更新预览图或initial时才截屏
            gr.CopyFromScreen(Panel_Screen.PointToScreen(New Point(0, 0)).X, Panel_Screen.PointToScreen(New Point(0, 0)).Y, 0, 0, Panel_Screen.Bounds.Size)
        End If
        gr.Dispose()

        ' The old background and every PictureBox image are disposed before being replaced, so
        ' repeated captures don't hold GDI bitmaps.
        If Panel_Screen.BackgroundImage IsNot Nothing Then Panel_Screen.BackgroundImage.Dispose()
        Panel_Screen.BackgroundImage = img
        Panel_Screen.BackgroundImageLayout = ImageLayout.Zoom
        For Each old As PictureBox In Panel_Screen.Controls.OfType(Of PictureBox).ToArray()
            If old.Image IsNot Nothing Then old.Image.Dispose()
            old.Dispose()
        Next
        Panel_Screen.Controls.Clear()

        ' One PictureBox per monitor is placed at bounds divided by Ratio; with Ratio 6 a monitor
        ' at X 1920 lands at Left 320 and is 320x180.
        For i = 0 To Screen.AllScreens.Length - 1
            'PictureBox遍历创建
            Dim pic As New PictureBox With {
                .Left = Screen.AllScreens(i).Bounds.X / Ratio,
                .Top = Screen.AllScreens(i).Bounds.Y / Ratio,       '最近更新：修改为Bound的X和Y，或者屏幕的Bound宽度或高度减去最小的Bound_left(top)
                .Width = Screen.AllScreens(i).Bounds.Width / Ratio,   'Bound.width，并设置SizeMode，保证图片缩放在压缩后的Panel中显示完全
                .Height = Screen.AllScreens(i).Bounds.Height / Ratio,
                .Parent = Panel_Screen,
                .SizeMode = PictureBoxSizeMode.Zoom
            }

            '保存文件及Panel显示压缩
            Dim img2 As New Bitmap(Screen.AllScreens(i).Bounds.Width, Screen.AllScreens(i).Bounds.Height)
            Dim gr2 As Graphics = Graphics.FromImage(img2)
            gr2.CopyFromScreen(Screen.AllScreens(i).Bounds.X, Screen.AllScreens(i).Bounds.Y, 0, 0, Screen.AllScreens(i).Bounds.Size)
            gr2.Dispose()
            If CB_Preview.Checked Then pic.Image = img2

            ' Only the "Timer" type writes files; the name is the current time to the second plus
            ' a three-digit millisecond suffix.
            If typ = "Timer" Then img2.Save(FilePath & "/" & String.Format("{0:yyyyMMdd_HHmmss}", DateTime.Now) & String.Format("{0:000}", DateTime.Now.Millisecond) & ".png", Imaging.ImageFormat.Png)
            ' Without preview the full-size bitmap is not referenced by the PictureBox, so it is
            ' released immediately.
            If Not CB_Preview.Checked Then img2.Dispose()
        Next

        If CB_Preview.Checked Then  '实时预览
            For i = 0 To Panel_Screen.Controls.Count - 1
                ' Shifts every box so the desktop's centre meets the panel's centre: in the
                ' example Top += 200 − 1080/6/2 = 110 and Left += 380 − 3840/6/2 = 60.
                Panel_Screen.Controls(i).Top += (Panel_Screen.Height / 2 - (Bound_Bottom + Bound_Top) / Ratio / 2)
                '最近更新：修改为Bound的X和Y，或者屏幕的Bound宽度或高度减去最小的Bound_left(top)
                '修改上下左右坐标，保证所有Picturebox中图片连续，实现截取范围连续的效果
                Panel_Screen.Controls(i).Left += (Panel_Screen.Width / 2 - (Bound_Right + Bound_Left) / Ratio / 2)
            Next

            Panel_Screen.BackgroundImage = Nothing
            img.Dispose()
            ' The "UPDATE" pass recurses once as "REPAINT", which cannot recurse again.
            If typ = "UPDATE" Then UpdateScreen("REPAINT")
        End If
        GC.Collect()
    End Sub

    Private Sub FrmScreenCapture_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        ' Clamping to 1 keeps Panel_Screen's width and height non-zero, so Zoom never divides by
        ' zero; the size change then fires Panel_Screen_SizeChanged.
        Panel_Screen.Width = Math.Max(Me.Width - 41, 1)
        Panel_Screen.Height = Math.Max(Me.Height - 94, 1)

        TabControl1.Width = Me.Width - 41
        TabControl1.Height = Me.Height - 63
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        UpdateScreen("Timer")
    End Sub

    Private Sub Timer_Count_Tick(sender As Object, e As EventArgs) Handles Timer_Count.Tick
        time_count += 1
        ' The stop happens on the tick after the limit is reached: with a limit of 10, the 11th
        ' tick stops capture.
        If time_count > NUD_Timer_TimeLimit.Value Then  '自动停止
            Timer_Status(False)
            time_count = 0
            MessageBox.Show("已到达设定的捕获时间上限，已自动停止捕获", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub Btn_Browse_Click(sender As Object, e As EventArgs) Handles btn_Browse.Click
        Set_Browser()
    End Sub

    Sub Set_Browser()
        ' Cancelling the dialog leaves FilePath and the label unchanged.
        If FBD_SavePath.ShowDialog = DialogResult.OK Then
            FilePath = FBD_SavePath.SelectedPath
            lab_SavePath.Text = FilePath
        End If
    End Sub

    Private Sub Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' These defaults match the combo selections made in the constructor, because the combo
        ' handlers skip registration while unfocused.
        idHotKey = 100
        ' Alt matches the default CB_Key1 index 1.
        Modifiers = MOD_ALT
        uVirtKey1 = Keys.D
        Update_RegistKey()
    End Sub

    Private Sub Btn_Open_Click(sender As Object, e As EventArgs) Handles btn_Open.Click
        ' Opens Explorer at the folder shown in the label, which Set_Browser keeps equal to
        ' FilePath.
        Process.Start("explorer.exe", lab_SavePath.Text)
    End Sub

    Private Sub FrmScreenCapture_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        MessageBox.Show("请先指定截图的保存路径。", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Set_Browser()
    End Sub

    Sub Update_RegistKey()
        '注册热键
        Dim hWnd As Integer = Me.Handle.ToInt32

        ' 尝试注册热键
        UnregisterHotKey(hWnd, idHotKey)
        ' Unregistering the same id first lets a new combination replace the old one. If this call
        ' fails, no hotkey stays registered until another combination succeeds.
        ret = RegisterHotKey(hWnd, idHotKey, Modifiers, uVirtKey1)
        If ret = 0 Then
            MessageBox.Show("注册热键失败,请使用其它热键!", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End If
    End Sub
    Private Sub FrmScreenCapture_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing
        ' Releases the system-wide hotkey so it no longer reaches this window.
        UnregisterHotKey(Me.Handle.ToInt32, idHotKey)
    End Sub

    Private Sub Panel_Screen_SizeChanged(sender As Object, e As EventArgs) Handles Panel_Screen.SizeChanged    '窗口大小改变自动更新

        ' Skips the rebuild while minimised, when the panel layout is not meaningful.
        If Not Me.WindowState = System.Windows.Forms.FormWindowState.Minimized And Panel_Screen.Height > 0 Then
            Ratio = Zoom()
            UpdateScreen("None")   '①窗体大小改变时需要重新确定缩放比例和值; ②通过判断需要更新预览图
        End If
    End Sub

    Private Sub CB_Key1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_Key1.SelectedIndexChanged
        Select Case CB_Key1.SelectedIndex
            Case 0
                Modifiers = MOD_CONTROL
            Case 1
                Modifiers = MOD_ALT
        End Select
        ' Selections made in code, such as the constructor's defaults, change Modifiers without
        ' re-registering; only a user pick on the focused combo does.
        If CB_Key1.Focused Then Update_RegistKey()   '只在combobox具有焦点的时候才更新热键
    End Sub

    Private Sub CB_Key2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_Key2.SelectedIndexChanged
        ' Index n maps to the letter n places after A, so the default index 3 is D.
        Select Case CB_Key2.SelectedIndex
            Case 0
                uVirtKey1 = Keys.A
            Case 1
                uVirtKey1 = Keys.B
            Case 2
                uVirtKey1 = Keys.C
            Case 3
                uVirtKey1 = Keys.D
            Case 4
                uVirtKey1 = Keys.E
            Case 5
                uVirtKey1 = Keys.F
            Case 6
                uVirtKey1 = Keys.G
            Case 7
                uVirtKey1 = Keys.H
            Case 8
                uVirtKey1 = Keys.I
            Case 9
                uVirtKey1 = Keys.J
            Case 10
                uVirtKey1 = Keys.K
            Case 11
                uVirtKey1 = Keys.L
            Case 12
                uVirtKey1 = Keys.M
            Case 13
                uVirtKey1 = Keys.N
            Case 14
                uVirtKey1 = Keys.O
            Case 15
                uVirtKey1 = Keys.P
            Case 16
                uVirtKey1 = Keys.Q
            Case 17
                uVirtKey1 = Keys.R
            Case 18
                uVirtKey1 = Keys.S
            Case 19
                uVirtKey1 = Keys.T
            Case 20
                uVirtKey1 = Keys.U
            Case 21
                uVirtKey1 = Keys.V
            Case 22
                uVirtKey1 = Keys.W
            Case 23
                uVirtKey1 = Keys.X
            Case 24
                uVirtKey1 = Keys.Y
            Case 25
                uVirtKey1 = Keys.Z
        End Select
        If CB_Key2.Focused Then Update_RegistKey()   '只在combobox具有焦点的时候才更新热键
    End Sub

    Private Sub NUD_Timer_Capture_TextChanged(sender As Object, e As EventArgs) Handles NUD_Timer_Capture.TextChanged
        ' Timer.Interval is in milliseconds, and CInt rounds the Decimal value from the numeric
        ' box.
        Timer1.Interval = CInt(NUD_Timer_Capture.Value)
    End Sub
End Class
