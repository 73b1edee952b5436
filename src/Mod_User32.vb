Imports System.Runtime.InteropServices.Marshal

''' <summary>
''' UnregisterHotKey needs the same window handle and id that RegisterHotKey was given.
''' </summary>
Module Mod_User32
    ' P/Invokes to user32
    '==============================================================================
    ' 或者，您也可以使用 Declare 语句对 Windows 的 API 进行声明。在 Visual Basic
    ' 中使用 Declare 关键字正式声明(引入) 非托管 DLL 函数时，应指定 DLL 模块 
    ' 和 DLL 函数。
    '==============================================================================

    Public Const MOD_ALT As Short = &H1S

    ''' <summary>
    ''' Modifier flags are bits combined with Or, e.g. MOD_CONTROL Or MOD_SHIFT = 6.
    ''' </summary>
    Public Const MOD_CONTROL As Short = &H2S
    Public Const MOD_SHIFT As Short = &H4S
    ''' <summary>
    ''' Sent to the registering window when its hotkey is pressed; wParam carries the hotkey id.
    ''' </summary>
    Public Const WM_HOTKEY As Short = &H312S
    Public preWinProc As Integer
    ' long pointer to original windows procedure
    Public uVirtKey1 As Integer
    ' key you want to set hotkey
    Public Modifiers As Integer
    ' modifier of hotkey (Win,Ctrl,Shift,Alt)
    Public idHotKey As Integer
    ' hotkey ID number you wish to register
    ' APIs
    Structure T2Int
        Public lowWord As Short
        Public highWord As Short
    End Structure

    Structure TaLong
        Public ll As Integer
    End Structure

    '设置热键
    Declare Function RegisterHotKey Lib "user32" (ByVal hWnd As Integer, ByVal id As Integer, ByVal fsModifiers As Integer, ByVal vk As Integer) As Integer

    '消除热键
    Declare Function UnregisterHotKey Lib "user32" (ByVal hWnd As Integer, ByVal id As Integer) As Integer
End Module
