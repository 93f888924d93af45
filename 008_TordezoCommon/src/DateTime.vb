''' <summary>
''' Exposes one shared format string giving dates as year-month-day.
''' </summary>
Public Class [DateTime]

    Public Shared ReadOnly Property UniversalDateFormat() As String
        Get
            Return "yyyy-MM-dd"
        End Get
    End Property

End Class
