' Exposes one stored window handle as an Int32 for COM callers and as an IntPtr, letting Windows
' Forms use this object as an owner window.
Imports System.Runtime.InteropServices
Imports System.Windows.Forms

<ProgId("Tordezo.Common.WindowWrapper")>
<ComClass("7362BA61-9EE2-4D3E-B415-6CD5A9B24EE0", "495172FB-7E84-482C-B1DD-576D44C6CFF5", "99769A0B-0532-42D6-AAB0-AAB4F8898E3C")>
Partial Public Class WindowWrapper
    Implements IWin32Window

    Public ReadOnly Property Hwnd As Integer
        Get
            ' On a 64-bit process, ToInt32 throws OverflowException if the handle value lies
            ' outside the Int32 range.
            Return _hwnd.ToInt32
        End Get
    End Property

    Public ReadOnly Property Handle As IntPtr Implements IWin32Window.Handle
        Get
            Return _hwnd
        End Get
    End Property

End Class
