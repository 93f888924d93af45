' The ERP's part for the tests of the Visual Basic parts it loads (030, 023): the SQL Server
' stand-in on a free port of 127.0.0.1 with a new database, a working folder whose configuration
' (the one 017 ships) names it, and the framework started and the company opened on it, as
' ErpHost does.
Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

Public NotInheritable Class ErpFixture
    Implements IDisposable

    Private ReadOnly _standIns As New StandInServer()
    Public ReadOnly WorkFolder As String = _standIns.WorkFolder
    Public ReadOnly Application As RalleRix.CApplication

    Public Sub New()
        Application = New RalleRix.CAppObject().Application
        Application.InitFramework()
        Application.LoadConfig(WorkFolder)
        If Not Application.Database.OpenLastDatabase() Then
            Throw New InvalidOperationException("The test company could not be opened.")
        End If
    End Sub

    Public Function Scalar(ByVal sql As String) As Object
        Return Application.Database.Connection.ExecuteScalar(sql, Nothing)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Application.Database.CloseDatabase()
        _standIns.Dispose()
    End Sub
End Class
