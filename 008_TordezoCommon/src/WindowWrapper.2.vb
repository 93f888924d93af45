' Exposes a native window handle through IWin32Window, registered for COM, so it can be passed
' where Windows Forms expects an owner window; Hwnd gives the same handle as an Integer.
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic

' Creates an IWin32Window wrapper object
' for a handle for user controls.
<ComClass("7362BA61-9EE2-4D3E-B415-6CD5A9B24EE0", "495172FB-7E84-482C-B1DD-576D44C6CFF5", "99769A0B-0532-42D6-AAB0-AAB4F8898E3C")> _
<ClassInterface(ClassInterfaceType.None)> _
<Guid("7362BA61-9EE2-4D3E-B415-6CD5A9B24EE0")> _
<ProgId("Tordezo.Common.WindowWrapper")>
Public Class WindowWrapper
    Implements IWin32Window


    Public ReadOnly Property Hwnd() As Integer
        Get
            ' ToInt32 throws OverflowException when a 64-bit handle value falls outside the Int32
            ' range.
            Dim temp_Hwnd As Integer = Handle.ToInt32()
            Return temp_Hwnd
        End Get
    End Property

    Private _hwnd As IntPtr

    Public ReadOnly Property Handle() As IntPtr Implements IWin32Window.Handle
        Get
            Return _hwnd
        End Get
    End Property

End Class
