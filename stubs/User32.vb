' Stand-in for the caret functions of the Windows DLL user32 (CreateCaret, ShowCaret), which Mono
' does not have: each hands on to the caret of Mono's own Windows Forms driver (XplatUI).
Imports System.Reflection

Module User32
    ReadOnly XplatUI As Type = GetType(Control).Assembly.GetType("System.Windows.Forms.XplatUI")

    Function CreateCaret(ByVal hWnd As IntPtr, ByVal hBitmap As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer) As Integer
        XplatUI.GetMethod("CreateCaret", BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, New Object() {hWnd, nWidth, nHeight})
        Return 1
    End Function

    Function ShowCaret(ByVal hWnd As IntPtr) As Integer
        XplatUI.GetMethod("CaretVisible", BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, New Object() {hWnd, True})
        Return 1
    End Function
End Module
