' Wraps one ICulture, shows its display name through ToString, and releases the underlying COM
' object on Dispose.
Imports System.Runtime.InteropServices
Imports Tordezo.Core

Namespace Tordezo.Translator
Public Class CultureWrapper
    Implements IDisposable

    Private _culture As LormeVio.ICulture

    Public Sub New(ByVal culture As LormeVio.ICulture)
        _culture = culture
    End Sub

    Public ReadOnly Property Culture() As LormeVio.ICulture
        Get
            Return Me._culture
        End Get
    End Property

    Public Overrides Function ToString() As String
        If Me.Culture.DisplayName Is Nothing Then
            Return String.Empty
        Else
            Return Me.Culture.DisplayName
        End If
    End Function
#Region "IDisposable Members"

    Public Sub Dispose() Implements System.IDisposable.Dispose
        Try
            If Me.Culture IsNot Nothing Then
                ' Releasing and then clearing the field makes a second Dispose do nothing. After
                ' Dispose, Culture is Nothing and ToString throws. Errors from the release are
                ' swallowed.
                Marshal.ReleaseComObject(Me.Culture)
                Me._culture = Nothing
            End If
        Catch ex As Exception
        End Try
    End Sub

#End Region
End Class
End Namespace
