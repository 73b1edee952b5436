<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmScreenCapture
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmScreenCapture))
        Me.btn_Start = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.btn_Stop = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Panel_Screen = New System.Windows.Forms.Panel()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.btn_Open = New System.Windows.Forms.Button()
        Me.lab_SavePath = New System.Windows.Forms.Label()
        Me.btn_Browse = New System.Windows.Forms.Button()
        Me.lab_FilePath = New System.Windows.Forms.Label()
        Me.CB_Key2 = New System.Windows.Forms.ComboBox()
        Me.CB_Key1 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lab_Note_TimeLimit = New System.Windows.Forms.Label()
        Me.lab_Capture_TimeLimit = New System.Windows.Forms.Label()
        Me.NUD_Timer_TimeLimit = New System.Windows.Forms.NumericUpDown()
        Me.lab_Capture_Interval = New System.Windows.Forms.Label()
        Me.NUD_Timer_Capture = New System.Windows.Forms.NumericUpDown()
        Me.CB_AutoCapture = New System.Windows.Forms.CheckBox()
        Me.Timer_Count = New System.Windows.Forms.Timer(Me.components)
        Me.FBD_SavePath = New System.Windows.Forms.FolderBrowserDialog()
        Me.lab_Status = New System.Windows.Forms.Label()
        Me.CB_Preview = New System.Windows.Forms.CheckBox()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.NUD_Timer_TimeLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Timer_Capture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_Start
        '
        Me.btn_Start.Location = New System.Drawing.Point(6, 10)
        Me.btn_Start.Name = "btn_Start"
        Me.btn_Start.Size = New System.Drawing.Size(75, 25)
        Me.btn_Start.TabIndex = 0
        Me.btn_Start.Text = "启动(&S)"
        Me.btn_Start.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 200
        '
        'btn_Stop
        '
        Me.btn_Stop.Enabled = False
        Me.btn_Stop.Location = New System.Drawing.Point(87, 10)
        Me.btn_Stop.Name = "btn_Stop"
        Me.btn_Stop.Size = New System.Drawing.Size(75, 25)
        Me.btn_Stop.TabIndex = 2
        Me.btn_Stop.Text = "停止(&E)"
        Me.btn_Stop.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(13, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(759, 417)
        Me.TabControl1.TabIndex = 3
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Panel_Screen)
        Me.TabPage1.Location = New System.Drawing.Point(4, 26)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(751, 387)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "预览"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Panel_Screen
        '
        Me.Panel_Screen.BackColor = System.Drawing.SystemColors.Window
        Me.Panel_Screen.Location = New System.Drawing.Point(-4, 0)
        Me.Panel_Screen.Name = "Panel_Screen"
        Me.Panel_Screen.Size = New System.Drawing.Size(759, 386)
        Me.Panel_Screen.TabIndex = 2
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.CB_Preview)
        Me.TabPage2.Controls.Add(Me.btn_Open)
        Me.TabPage2.Controls.Add(Me.lab_SavePath)
        Me.TabPage2.Controls.Add(Me.btn_Browse)
        Me.TabPage2.Controls.Add(Me.lab_FilePath)
        Me.TabPage2.Controls.Add(Me.CB_Key2)
        Me.TabPage2.Controls.Add(Me.CB_Key1)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.lab_Note_TimeLimit)
        Me.TabPage2.Controls.Add(Me.lab_Capture_TimeLimit)
        Me.TabPage2.Controls.Add(Me.NUD_Timer_TimeLimit)
        Me.TabPage2.Controls.Add(Me.lab_Capture_Interval)
        Me.TabPage2.Controls.Add(Me.NUD_Timer_Capture)
        Me.TabPage2.Controls.Add(Me.CB_AutoCapture)
        Me.TabPage2.Controls.Add(Me.btn_Stop)
        Me.TabPage2.Controls.Add(Me.btn_Start)
        Me.TabPage2.Location = New System.Drawing.Point(4, 26)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(751, 387)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "设置"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'btn_Open
        '
        Me.btn_Open.Location = New System.Drawing.Point(541, 206)
        Me.btn_Open.Name = "btn_Open"
        Me.btn_Open.Size = New System.Drawing.Size(75, 25)
        Me.btn_Open.TabIndex = 16
        Me.btn_Open.Text = "打开(&O)"
        Me.btn_Open.UseVisualStyleBackColor = True
        '
        'lab_SavePath
        '
        Me.lab_SavePath.AutoSize = True
        Me.lab_SavePath.Location = New System.Drawing.Point(127, 210)
        Me.lab_SavePath.MaximumSize = New System.Drawing.Size(300, 17)
        Me.lab_SavePath.Name = "lab_SavePath"
        Me.lab_SavePath.Size = New System.Drawing.Size(186, 17)
        Me.lab_SavePath.TabIndex = 15
        Me.lab_SavePath.Text = "点击""浏览""按钮指定图片保存路径"
        '
        'btn_Browse
        '
        Me.btn_Browse.Location = New System.Drawing.Point(460, 206)
        Me.btn_Browse.Name = "btn_Browse"
        Me.btn_Browse.Size = New System.Drawing.Size(75, 25)
        Me.btn_Browse.TabIndex = 14
        Me.btn_Browse.Text = "浏览(&B)"
        Me.btn_Browse.UseVisualStyleBackColor = True
        '
        'lab_FilePath
        '
        Me.lab_FilePath.AutoSize = True
        Me.lab_FilePath.Location = New System.Drawing.Point(6, 210)
        Me.lab_FilePath.Name = "lab_FilePath"
        Me.lab_FilePath.Size = New System.Drawing.Size(56, 17)
        Me.lab_FilePath.TabIndex = 13
        Me.lab_FilePath.Text = "保存路径"
        '
        'CB_Key2
        '
        Me.CB_Key2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Key2.FormattingEnabled = True
        Me.CB_Key2.Items.AddRange(New Object() {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z"})
        Me.CB_Key2.Location = New System.Drawing.Point(229, 168)
        Me.CB_Key2.Name = "CB_Key2"
        Me.CB_Key2.Size = New System.Drawing.Size(85, 25)
        Me.CB_Key2.TabIndex = 12
        '
        'CB_Key1
        '
        Me.CB_Key1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Key1.FormattingEnabled = True
        Me.CB_Key1.Items.AddRange(New Object() {"Ctrl", "Alt"})
        Me.CB_Key1.Location = New System.Drawing.Point(127, 168)
        Me.CB_Key1.Name = "CB_Key1"
        Me.CB_Key1.Size = New System.Drawing.Size(85, 25)
        Me.CB_Key1.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 170)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 17)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "快捷键"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(229, 90)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(214, 17)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "最小值为100 ms，最大值为10000 ms"
        '
        'lab_Note_TimeLimit
        '
        Me.lab_Note_TimeLimit.AutoSize = True
        Me.lab_Note_TimeLimit.Location = New System.Drawing.Point(229, 130)
        Me.lab_Note_TimeLimit.Name = "lab_Note_TimeLimit"
        Me.lab_Note_TimeLimit.Size = New System.Drawing.Size(94, 17)
        Me.lab_Note_TimeLimit.TabIndex = 8
        Me.lab_Note_TimeLimit.Text = "最大值为3600 s"
        '
        'lab_Capture_TimeLimit
        '
        Me.lab_Capture_TimeLimit.AutoSize = True
        Me.lab_Capture_TimeLimit.Location = New System.Drawing.Point(6, 130)
        Me.lab_Capture_TimeLimit.Name = "lab_Capture_TimeLimit"
        Me.lab_Capture_TimeLimit.Size = New System.Drawing.Size(98, 17)
        Me.lab_Capture_TimeLimit.TabIndex = 7
        Me.lab_Capture_TimeLimit.Text = "最长捕获时间 (s)"
        '
        'NUD_Timer_TimeLimit
        '
        Me.NUD_Timer_TimeLimit.Location = New System.Drawing.Point(127, 128)
        Me.NUD_Timer_TimeLimit.Maximum = New Decimal(New Integer() {3600, 0, 0, 0})
        Me.NUD_Timer_TimeLimit.Name = "NUD_Timer_TimeLimit"
        Me.NUD_Timer_TimeLimit.Size = New System.Drawing.Size(85, 23)
        Me.NUD_Timer_TimeLimit.TabIndex = 6
        Me.NUD_Timer_TimeLimit.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'lab_Capture_Interval
        '
        Me.lab_Capture_Interval.AutoSize = True
        Me.lab_Capture_Interval.Location = New System.Drawing.Point(6, 90)
        Me.lab_Capture_Interval.Name = "lab_Capture_Interval"
        Me.lab_Capture_Interval.Size = New System.Drawing.Size(109, 17)
        Me.lab_Capture_Interval.TabIndex = 5
        Me.lab_Capture_Interval.Text = "单次捕获间隔 (ms)"
        '
        'NUD_Timer_Capture
        '
        Me.NUD_Timer_Capture.Location = New System.Drawing.Point(127, 88)
        Me.NUD_Timer_Capture.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_Timer_Capture.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NUD_Timer_Capture.Name = "NUD_Timer_Capture"
        Me.NUD_Timer_Capture.Size = New System.Drawing.Size(85, 23)
        Me.NUD_Timer_Capture.TabIndex = 4
        Me.NUD_Timer_Capture.Value = New Decimal(New Integer() {500, 0, 0, 0})
        '
        'CB_AutoCapture
        '
        Me.CB_AutoCapture.AutoSize = True
        Me.CB_AutoCapture.Checked = True
        Me.CB_AutoCapture.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_AutoCapture.Location = New System.Drawing.Point(6, 50)
        Me.CB_AutoCapture.Name = "CB_AutoCapture"
        Me.CB_AutoCapture.Size = New System.Drawing.Size(75, 21)
        Me.CB_AutoCapture.TabIndex = 3
        Me.CB_AutoCapture.Text = "自动捕获"
        Me.CB_AutoCapture.UseVisualStyleBackColor = True
        '
        'Timer_Count
        '
        Me.Timer_Count.Interval = 1000
        '
        'FBD_SavePath
        '
        Me.FBD_SavePath.Description = "选择保存路径"
        '
        'lab_Status
        '
        Me.lab_Status.AutoSize = True
        Me.lab_Status.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lab_Status.Font = New System.Drawing.Font("等线", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point)
        Me.lab_Status.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lab_Status.Location = New System.Drawing.Point(339, 9)
        Me.lab_Status.Name = "lab_Status"
        Me.lab_Status.Size = New System.Drawing.Size(100, 25)
        Me.lab_Status.TabIndex = 20
        Me.lab_Status.Text = "正在捕获"
        Me.lab_Status.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lab_Status.Visible = False
        '
        'CB_Preview
        '
        Me.CB_Preview.AutoSize = True
        Me.CB_Preview.Location = New System.Drawing.Point(87, 50)
        Me.CB_Preview.Name = "CB_Preview"
        Me.CB_Preview.Size = New System.Drawing.Size(75, 21)
        Me.CB_Preview.TabIndex = 17
        Me.CB_Preview.Text = "实时预览"
        Me.CB_Preview.UseVisualStyleBackColor = True
        '
        'FrmScreenCapture
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 441)
        Me.Controls.Add(Me.lab_Status)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmScreenCapture"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "屏幕捕获 - ScreenCapture"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.NUD_Timer_TimeLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Timer_Capture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btn_Start As Button
    Friend WithEvents Timer1 As Timer
    Friend WithEvents btn_Stop As Button
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents Panel_Screen As Panel
    Friend WithEvents CB_AutoCapture As CheckBox
    Friend WithEvents lab_Capture_Interval As Label
    Friend WithEvents NUD_Timer_Capture As NumericUpDown
    Friend WithEvents NUD_Timer_TimeLimit As NumericUpDown
    Friend WithEvents Label1 As Label
    Friend WithEvents lab_Note_TimeLimit As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents lab_Capture_TimeLimit As Label
    Friend WithEvents CB_Key1 As ComboBox
    Friend WithEvents CB_Key2 As ComboBox
    Friend WithEvents Timer_Count As Timer
    Friend WithEvents lab_FilePath As Label
    Friend WithEvents lab_SavePath As Label
    Friend WithEvents btn_Browse As Button
    Friend WithEvents FBD_SavePath As FolderBrowserDialog
    Friend WithEvents btn_Open As Button
    Friend WithEvents lab_Status As Label
    Friend WithEvents CB_Preview As CheckBox
End Class
