' Wraps a raw window handle so it can serve as an IWin32Window owner, and exposes it to COM
' clients as an integer.
Imports System.Runtime.InteropServices


<ComClass(WindowWrapper.ClassId), ProgId("Tordezo.Common.WindowWrapper.11")> Public Class WindowWrapper
	Implements IWin32Window

#Region "COM GUIDs"
	Public Const ClassId As String = "ACBAF497-91EE-4AC2-9F3E-7B9CEE9A34E3"
#End Region

	Private _hwnd As IntPtr = IntPtr.Zero
	Public ReadOnly Property Hwnd() As Integer
		Get
			' ToInt32 throws OverflowException when the handle value does not fit in 32 bits.
			Return (CType(Handle, IntPtr).ToInt32())
		End Get
	End Property

	''' <summary>
	''' COM creation needs this parameterless constructor; the handle then stays IntPtr.Zero.
	''' </summary>
	Public Sub New()
	End Sub
	Public Sub New(ByVal hwnd As IntPtr)
		_hwnd = hwnd
	End Sub

	Public ReadOnly Property Handle() As IntPtr Implements IWin32Window.Handle
		Get
			Return _hwnd
		End Get
	End Property
End Class
