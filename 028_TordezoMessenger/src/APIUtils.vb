' Reports how many milliseconds have passed since the last keyboard or mouse input in the current
' session, using the Windows GetLastInputInfo call. The class has only shared members and a
' private constructor, so it is never instantiated.
Imports System.Runtime.InteropServices
Imports System.Security
Imports System.Security.Permissions

Public NotInheritable Class APIUtils

#Region "API Definitions"

    Public Const WM_KEYDOWN As Integer = &H100

    <SuppressUnmanagedCodeSecurity()> _
    <SecurityPermission(SecurityAction.LinkDemand, Flags:=SecurityPermissionFlag.UnmanagedCode)> _
    Private Declare Function GetLastInputInfo Lib "User32.dll" (ByRef plii As LASTINPUTINFO) As <MarshalAs(UnmanagedType.U1)> Boolean

#End Region

#Region "API Structures"

    Private Structure LASTINPUTINFO
        Public cbSize As UInteger
        Public dwTime As UInteger
    End Structure

#End Region

#Region "Constructors"

    Private Sub New()
        MyBase.New()
    End Sub

#End Region

#Region "Properties"

    Public Shared ReadOnly Property IdleTime() As Integer
        Get
            Try
                Dim liInfo As New LASTINPUTINFO
                ' GetLastInputInfo requires cbSize to hold the structure's size before the call,
                ' or it fails.
                liInfo.cbSize = Marshal.SizeOf(liInfo)
                If GetLastInputInfo(liInfo) Then
                    ' TickCount is a signed 32-bit value that wraps, so masking it puts it in the
                    ' same unsigned range as dwTime. Masking the difference again keeps the result
                    ' right across a wrap: tick 5 and dwTime 4294967291 give 10.
                    Dim tick As Long = Environment.TickCount And &HFFFFFFFFL
                    Return CInt((tick - liInfo.dwTime) And &HFFFFFFFFL)
                Else
                    ' A failed call, like an exception below, yields 0, so callers see no idle
                    ' time instead of an error.
                    Return 0
                End If
            Catch ex As Exception
                Return 0
            End Try
        End Get
    End Property

#End Region

End Class
