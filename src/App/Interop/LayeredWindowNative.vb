' Win32 user32 and gdi32 entry points for borderless, shaped and per-pixel-alpha windows, gathered
' into one class. The calls cover window animation, message sending and mouse capture, region
' shaping and window styles. The device-context functions supply the handles that
' UpdateLayeredWindow takes, and the three structures mirror its native pointer parameters.
Imports System.Runtime.InteropServices

Namespace App.Interop
    Friend Class LayeredWindowNative
        Public Declare Sub AnimateWindow Lib "user32" (ByVal hwnd As IntPtr, ByVal dwTime As Integer, ByVal dwFlags As Integer)
        ''' <summary>
        ''' A Declare with no Ansi or Unicode modifier marshals strings as Ansi in VB, which fits
        ''' the ANSI "A" entry points named here.
        ''' </summary>
        Public Declare Function SendMessageA Lib "user32" (ByVal hwnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As IntPtr
        Public Declare Function ReleaseCapture Lib "user32" () As Integer
        Public Declare Sub mouse_event Lib "user32" (ByVal dwFlags As Integer, ByVal dx As Integer, ByVal dy As Integer, ByVal cButtons As Integer, ByVal dwExtraInfo As Integer)
        ''' <summary>
        ''' The region handle comes back as Integer, matching SetWindowRgn's hRgn parameter, so the
        ''' result can be passed straight through.
        ''' </summary>
        Public Declare Function CreateRoundRectRgn Lib "gdi32" (ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer, ByVal widthEllipse As Integer, ByVal heightEllipse As Integer) As Integer
        Public Declare Function SetWindowRgn Lib "user32" (ByVal hwnd As IntPtr, ByVal hRgn As Integer, ByVal bRedraw As Boolean) As Integer
        Public Declare Function GetWindowLongA Lib "user32" (ByVal hwnd As IntPtr, ByVal nIndex As Integer) As Integer
        Public Declare Function SetWindowLongA Lib "user32" (ByVal hwnd As IntPtr, ByVal nIndex As Integer, ByVal dwNewLong As Integer) As Integer
        ''' <summary>
        ''' A DC from GetDC is returned with ReleaseDC, and one from CreateCompatibleDC with
        ''' DeleteDC. SelectObject returns the previously selected object, which should be
        ''' reselected before the DC is deleted.
        ''' </summary>
        Public Declare Function CreateCompatibleDC Lib "gdi32" (ByVal hdc As IntPtr) As IntPtr
        Public Declare Function GetDC Lib "user32" (ByVal hwnd As IntPtr) As IntPtr
        Public Declare Function SelectObject Lib "gdi32" (ByVal hdc As IntPtr, ByVal hObject As IntPtr) As IntPtr
        Public Declare Function ReleaseDC Lib "user32" (ByVal hwnd As IntPtr, ByVal hdc As IntPtr) As Integer
        Public Declare Function DeleteDC Lib "gdi32" (ByVal hdc As IntPtr) As Integer
        Public Declare Function DeleteObject Lib "gdi32" (ByVal hObject As IntPtr) As Integer

        ''' <summary>
        ''' SetLastError lets Marshal.GetLastWin32Error report why a False result failed. The ByRef
        ''' structures are passed as pointers to their native counterparts.
        ''' </summary>
        <DllImport("user32.dll", EntryPoint:="UpdateLayeredWindow", CharSet:=CharSet.Auto, SetLastError:=True)>
        Public Shared Function UpdateLayeredWindow(ByVal hwnd As IntPtr, ByVal hdcDst As IntPtr, ByRef pptDst As NativePoint, ByRef psize As NativeSize, ByVal hdcSrc As IntPtr, ByRef pptSrc As NativePoint, ByVal crKey As Integer, ByRef pblend As NativeBlendFunction, ByVal dwFlags As Integer) As Boolean
        End Function

        ''' <summary>
        ''' lpRgnData points to an RGNDATA block of nCount bytes; passing IntPtr.Zero for lpXform
        ''' applies no transform.
        ''' </summary>
        Public Declare Function ExtCreateRegion Lib "gdi32" (ByVal lpXform As IntPtr, ByVal nCount As UInteger, ByVal lpRgnData As IntPtr) As IntPtr

        Friend Structure NativePoint
            Public X As Integer
            Public Y As Integer

            Public Sub New(ByVal x As Integer, ByVal y As Integer)
                Me.X = x
                Me.Y = y
            End Sub
        End Structure

        Friend Structure NativeSize
            Public Width As Integer
            Public Height As Integer

            Public Sub New(ByVal width As Integer, ByVal height As Integer)
                Me.Width = width
                Me.Height = height
            End Sub
        End Structure

        ''' <summary>
        ''' Pack 1 with four Byte fields gives the 4-byte native layout, so the field order must
        ''' stay as declared.
        ''' </summary>
        <StructLayout(LayoutKind.Sequential, Pack:=1)>
        Friend Structure NativeBlendFunction
            Public BlendOp As Byte
            Public BlendFlags As Byte
            Public SourceConstantAlpha As Byte
            Public AlphaFormat As Byte
        End Structure
    End Class
End Namespace
