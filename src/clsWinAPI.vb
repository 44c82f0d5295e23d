' Holds shared Win32 declarations and message constants: avicap32 calls to list video-capture
' drivers and create a capture window, and user32 calls to send messages to, position, find and
' destroy windows. Callers combine these, for example sending the WM_CAP messages below through
' SendMessage to a window handle returned by capCreateCaptureWindow.
Imports System.Text
Imports System.IO.Ports


Public Class clsWinAPI

    ''' <summary>
    ''' The index picks a driver slot, and the name and description are written into the caller's
    ''' StringBuilders, whose capacities must not exceed their real sizes.
    ''' </summary>
    Public Declare Function capGetDriverDescription Lib "avicap32.dll" Alias "capGetDriverDescription" (ByVal index As UShort, ByVal name As StringBuilder, ByVal nameCapacity As Integer, ByVal description As StringBuilder, ByVal descriptionCapacity As Integer) As IntPtr
    Public Declare Function capCreateCaptureWindow Lib "avicap32.dll" Alias "capCreateCaptureWindow" (ByVal title As String, ByVal style As UInt32, ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer, ByVal window As IntPtr, ByVal id As Integer) As IntPtr
    Public Declare Function SendMessage Lib "user32.dll" Alias "SendMessage" (ByVal hWnd As IntPtr, ByVal Msg As UInt32, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
    Public Declare Function SetWindowPos Lib "user32.dll" Alias "SetWindowPos" (ByVal hWnd As IntPtr, ByVal hWndInsertAfter As IntPtr, ByVal X As Integer, ByVal Y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal uFlags As UInt32) As IntPtr
    Public Declare Function DestroyWindow Lib "user32" (ByVal hWnd As IntPtr) As IntPtr

    Public Declare Auto Function FindWindow Lib "USER32.DLL" Alias "FindWindow" (ByVal lpClassName As String, ByVal lpWindowName As String) As IntPtr

    Public Declare Auto Function FindWindowEx Lib "USER32.DLL" Alias "FindWindowEx" (ByVal parentHandle As IntPtr, ByVal childAfter As IntPtr, ByVal lclassName As String, ByVal windowTitle As String) As IntPtr

    ''' <summary>
    ''' Capture messages are offsets from &amp;H400 (1024), so WM_CAP_DRIVER_CONNECT is 1034 and
    ''' WM_CAP_SET_PREVIEW is 1074.
    ''' </summary>
    Public Const WM_CAP As UInt32 = &H400
    Public Const WM_CAP_DRIVER_CONNECT As UInt32 = WM_CAP + 10
    Public Const WM_CAP_DRIVER_DISCONNECT As UInt32 = WM_CAP + 11
    Public Const WM_CAP_EDIT_COPY As UInt32 = WM_CAP + 30
    Public Const WM_CAP_SET_PREVIEW As UInt32 = WM_CAP + 50
    Public Const WM_CAP_SET_OVERLAY As UInt32 = WM_CAP + 51
    Public Const WM_CAP_SET_PREVIEWRATE As UInt32 = WM_CAP + 52
    Public Const WM_CAP_SET_SCALE As UInt32 = WM_CAP + 53
    Public Const WM_LBUTTONDBLCLK = &H203
    Public Const WM_LBUTTONUP = &H202
    Public Const WS_CHILD As UInt32 = &H40000000
    Public Const WS_VISIBLE As UInt32 = &H10000000
    ''' <summary>
    ''' SetWindowPos flags combine with Or, so SWP_NOMOVE Or SWP_NOSIZE is 3, which keeps position
    ''' and size and changes only z-order.
    ''' </summary>
    Public Const SWP_NOMOVE = &H2S
    Public Const SWP_NOSIZE As Short = 1
    Public Const SWP_NOZORDER = &H4S
    Public Const HWND_BOTTOM As Short = 1
    ''' <summary>
    ''' Button-click and combo-box selection messages, both sent through SendMessage.
    ''' </summary>
    Public Const BM_CLICK As Int32 = &HF5
    Public Const CB_SETCURSEL = &H14E

End Class
