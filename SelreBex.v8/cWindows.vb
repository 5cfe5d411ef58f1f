' Small Windows helpers: Windows virtual-key codes with a GetAsyncKeyState import for polling
' keys, a capture of a control's client area from the screen, and the OS bitness check the catalog
' reader uses to pick its native DLL. The classes share no state and need no call order.
Imports System.Runtime.InteropServices
Public Class cCaptureKey
    ''' <summary>
    ''' The fixed-array attribute declares 256 bytes (indexes 0–255), but the array stays Nothing
    ''' until Initialize runs, so call it before indexing kbByte.
    ''' </summary>
    Public Structure KeyboardBytes
        <VBFixedArray(255)> Dim kbByte() As Byte

        Public Sub Initialize()
            ReDim kbByte(255)

        End Sub
    End Structure


    ''' <summary>
    ''' Each cCaptureKey instance holds its own buffer; the constants and GetAsyncKeyState are
    ''' reached through the class.
    ''' </summary>
    Public kbArray As KeyboardBytes
    ''' <summary>
    ''' Values are the standard Windows virtual-key codes, so they can be passed straight to
    ''' GetAsyncKeyState; MENU is the Alt key.
    ''' </summary>
    Public Const KEY_MENU As Short = 18
    Public Const KEY_LMENU As Short = 164
    Public Const KEY_RMENU As Short = 165

    Public Const KEY_SHIFT As Short = 16
    Public Const KEY_LSHIFT As Short = 160
    Public Const KEY_RSHIFT As Short = 161

    Public Const KEY_CONTROL As Short = 17
    Public Const KEY_LCONTROL As Short = 162
    Public Const KEY_RCONTROL As Short = 163

    Public Const KEY_LBUTTON As Short = 1
    Public Const KEY_MBUTTON As Short = 4
    Public Const KEY_RBUTTON As Short = 2


    Public Const KEY_NUMPAD0 As Short = 96
    Public Const KEY_NUMPAD1 As Short = 97
    Public Const KEY_NUMPAD2 As Short = 98
    Public Const KEY_NUMPAD3 As Short = 99
    Public Const KEY_NUMPAD4 As Short = 100
    Public Const KEY_NUMPAD5 As Short = 101
    Public Const KEY_NUMPAD6 As Short = 102
    Public Const KEY_NUMPAD7 As Short = 103
    Public Const KEY_NUMPAD8 As Short = 104
    Public Const KEY_NUMPAD9 As Short = 105

    Public Const KEY_F1 As Short = 112
    Public Const KEY_F2 As Short = 113
    Public Const KEY_F3 As Short = 114
    Public Const KEY_F4 As Short = 115
    Public Const KEY_F5 As Short = 116
    Public Const KEY_F6 As Short = 117
    Public Const KEY_F7 As Short = 118
    Public Const KEY_F8 As Short = 119
    Public Const KEY_F9 As Short = 120
    Public Const KEY_F10 As Short = 121
    Public Const KEY_F11 As Short = 122
    Public Const KEY_F12 As Short = 123
    Public Const KEY_F13 As Short = 124
    Public Const KEY_F14 As Short = 125
    Public Const KEY_F15 As Short = 126
    Public Const KEY_F16 As Short = 127
    Public Const KEY_F17 As Short = 128
    Public Const KEY_F18 As Short = 129
    Public Const KEY_F19 As Short = 130
    Public Const KEY_F20 As Short = 131
    Public Const KEY_F21 As Short = 132
    Public Const KEY_F22 As Short = 133
    Public Const KEY_F23 As Short = 134
    Public Const KEY_F24 As Short = 135

    Public Const KEY_ADD As Short = 107
    Public Const KEY_ATTN As Short = 246
    Public Const KEY_BACK As Short = 8
    Public Const KEY_CANCEL As Short = 3
    Public Const KEY_CAPITAL As Short = 20
    Public Const KEY_CLEAR As Short = 12
    Public Const KEY_CRSEL As Short = 247
    Public Const KEY_DECIMAL As Short = 110
    Public Const KEY_DELETE As Short = 46
    Public Const KEY_DIVIDE As Short = 111
    Public Const KEY_DOWN As Short = 40
    Public Const KEY_END As Short = 35
    Public Const KEY_EREOF As Short = 249
    Public Const KEY_ESCAPE As Short = 27
    Public Const KEY_EXECUTE As Short = 43
    Public Const KEY_EXSEL As Short = 248
    Public Const KEY_HELP As Short = 47
    Public Const KEY_HOME As Short = 36
    Public Const KEY_INSERT As Short = 45
    Public Const KEY_LEFT As Short = 37
    Public Const KEY_MULTIPLY As Short = 106
    Public Const KEY_NEXT As Short = 34
    Public Const KEY_NONAME As Short = 252
    Public Const KEY_NUMLOCK As Short = 144
    Public Const KEY_OEM_CLEAR As Short = 254
    Public Const KEY_PA1 As Short = 253
    Public Const KEY_PAUSE As Short = 19
    Public Const KEY_PLAY As Short = 250
    Public Const KEY_PRINT As Short = 42
    Public Const KEY_PRIOR As Short = 33
    Public Const KEY_PROCESSKEY As Short = 229
    Public Const KEY_RETURN As Short = 13
    Public Const KEY_RIGHT As Short = 39
    Public Const KEY_SCROLL As Short = 145
    Public Const KEY_SELECT As Short = 41
    Public Const KEY_SEPARATOR As Short = 108
    Public Const KEY_SNAPSHOT As Short = 44
    Public Const KEY_SPACE As Short = 32
    Public Const KEY_SUBTRACT As Short = 109
    Public Const KEY_TAB As Short = 9
    Public Const KEY_UP As Short = 38
    Public Const KEY_ZOOM As Short = 251

    ''' <summary>
    ''' Returns the key's state at call time, independent of the message queue; a set high bit (a
    ''' negative Short) means the key is down.
    ''' </summary>
    <DllImport("user32", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)>
    Public Shared Function GetAsyncKeyState(ByVal vKey As Integer) As Short
    End Function


End Class

Public Class cCaptureScreen
    <DllImport("gdi32.dll", CharSet:=CharSet.Auto, SetLastError:=True)>
    Private Shared Function BitBlt(ByVal hdcDest As IntPtr,
    ByVal nXDest As Integer, ByVal nYDest As Integer,
    ByVal nWidth As Integer, ByVal nHeight As Integer,
    ByVal hdcSrc As IntPtr, ByVal nXSrc As Integer,
    ByVal nYSrc As Integer, ByVal dwRop As Integer) _
As Boolean
    End Function

    Private Const SRCCOPY As Integer = &HCC0020


    ''' <summary>
    ''' Converts the client area's top-left to screen coordinates and copies that many pixels from
    ''' the screen, so any window covering the control appears in the image; the caller must dispose
    ''' the returned Bitmap.
    ''' </summary>
    Function GetFormImage(ByVal Ctrl As Control) As Bitmap
        Dim bm As New Bitmap(Ctrl.ClientSize.Width,
    Ctrl.ClientSize.Height)
        Dim g As Graphics = Graphics.FromImage(bm)
        g.CopyFromScreen(
    Ctrl.PointToScreen(New Point(Ctrl.ClientRectangle.X,
                                   Ctrl.ClientRectangle.Y)),
    New Point(0, 0), Ctrl.ClientSize)
        ' Only the Graphics is released here; the bitmap must outlive this method.
        g.Dispose()
        Return bm
    End Function
End Class

Public Class cWindows
    ''' <summary>
    ''' Reports the operating system's bitness, not the process's, so a 32-bit process on 64-bit
    ''' Windows still gets True and the catalog reader then calls the 64-bit DLL.
    ''' </summary>
    Public Shared ReadOnly Property Is64BitOperatingSystem As Boolean
        Get
            Return Environment.Is64BitOperatingSystem
        End Get
    End Property
End Class
