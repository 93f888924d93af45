Imports Tordezo.Windows.Services.Manager
Imports Xunit

Public Class ServiceManagerTests
    ''' <summary>
    ''' There is no Service Control Manager here: connecting fails the way Mono fails, and the
    ''' manager answers as when a service cannot be reached.
    ''' </summary>
    <Fact>
    Public Sub AnUnreachableServiceIsNotConnected()
        Dim manager As New ServiceManager()
        Assert.False(manager.Connect(".", "TordezoAutomationManager"))
        Dim started As Boolean = False
        manager.StartService(True, started)
        Assert.False(started)
        Dim ex = Assert.Throws(Of Exception)(Sub() manager.SendCommand(128))
        Assert.Contains("not currently connected", ex.Message)
    End Sub
End Class
