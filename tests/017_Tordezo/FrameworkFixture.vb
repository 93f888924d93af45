''' <summary>
''' The SQL Server stand-in with a new database, and a working folder whose configuration names it.
''' </summary>
Public NotInheritable Class FrameworkFixture
    Implements IDisposable

    Private ReadOnly _standIns As New StandInServer()
    Public ReadOnly WorkFolder As String = _standIns.WorkFolder

    Public Sub Dispose() Implements IDisposable.Dispose
        Tordezo.Foundation.Instances.Application.Database.CloseDatabase()
        _standIns.Dispose()
    End Sub
End Class
