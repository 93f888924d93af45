' Extends ServiceController to connect to a named service on a given machine, read its state, and
' start it, stop it or send it commands. The status checks go through DoAutoRefresh, which reloads
' the cached status only when AutoRefresh is on or Refresh has set m_RefreshNeeded. IsConnected
' probes the service by reading Status, and StartService, StopService and SendCommand call it
' before acting.
Imports System.ServiceProcess

<System.Runtime.InteropServices.ProgId("Tordezo.Windows.Services.Manager.ServiceManager.11"), Microsoft.VisualBasic.ComClass("07554123-B3CB-458F-80F3-4438A547E814")> Public Class ServiceManager : Inherits ServiceController

	Private m_AutoRefresh As Boolean
  ''' <summary>
  ''' Set by Refresh and cleared after the next reload, so a single Refresh causes one reload even
  ''' when AutoRefresh is off.
  ''' </summary>
  Private m_RefreshNeeded As Boolean

	Public Property AutoRefresh() As Boolean
	Get
		AutoRefresh = m_AutoRefresh
	End Get
	Set(ByVal Value As Boolean)
		m_AutoRefresh = Value
	End Set
	End Property

  Private Sub DoAutoRefresh()
    ' When the service cannot be reached, the reload is skipped and the flag stays set, so a later
    ' check tries again.
    If IsConnected() And (AutoRefresh Or m_RefreshNeeded) Then
      MyBase.Refresh()
      m_RefreshNeeded = False
    End If
  End Sub

  Public Function IsConnected() As Boolean
    Try
      ' Reading Status throws when the machine or service cannot be found; the value itself is
      ' discarded.
      Dim value As ServiceControllerStatus = Status
      IsConnected = True
    Catch ex As Exception
      IsConnected = False
    End Try
  End Function

  Public Function IsRunning() As Boolean
    DoAutoRefresh()
    Return Status = ServiceControllerStatus.Running
  End Function

  Public Function IsPaused() As Boolean
    DoAutoRefresh()
    Return Status = ServiceControllerStatus.Paused
  End Function

  Public Function IsStopped() As Boolean
    DoAutoRefresh()
    Return Status = ServiceControllerStatus.Stopped
  End Function

  Public Function QueryStatus() As Integer
    DoAutoRefresh()
    ' Returns the enum's number, for example 4 for Running, 1 for Stopped or 7 for Paused.
    Return Status
  End Function

  ''' <summary>
  ''' Hides the base Refresh and only defers the reload until the next IsRunning, IsPaused,
  ''' IsStopped or QueryStatus call.
  ''' </summary>
  Public Sub Refresh()
    m_RefreshNeeded = True
  End Sub

  Public Function Connect(ByVal server As String, ByVal service As String) As Boolean
    Try
      MyBase.MachineName = server
      ServiceName = service
      ' An exception from either setter, or a failed probe, makes Connect return False.
      Connect = IsConnected()
    Catch ex As Exception
      Connect = False
    End Try
  End Function

  Public Overloads Sub StartService(ByVal wait As Boolean, Optional ByRef bReturn As Boolean = False)
    If IsConnected() Then
      ' Status here is the value last loaded; this method does not call DoAutoRefresh first.
      If Status = ServiceControllerStatus.Stopped Then
        Start()
        If wait Then
          Try
            ' Waits up to 30 seconds. bReturn becomes True only when Running is reached, and is
            ' left unchanged when wait is False, on timeout, or when not connected.
            WaitForStatus(ServiceControllerStatus.Running, New System.TimeSpan(0, 0, 30))
            bReturn = True
          Catch ex As System.ServiceProcess.TimeoutException
            Exit Sub
          End Try
        End If
      Else
        Throw New Exception("The service cannot be started unless its status is set to stopped.")
      End If
    End If
  End Sub

  Public Overloads Sub StopService(ByVal wait As Boolean, Optional ByRef bReturn As Boolean = False)
    If IsConnected() Then
      If Status = ServiceControllerStatus.Running Then
        [Stop]()
        If wait Then
          Try
            ' As in StartService, bReturn becomes True only when Stopped is reached within 30
            ' seconds.
            WaitForStatus(ServiceControllerStatus.Stopped, New System.TimeSpan(0, 0, 30))
            bReturn = True
          Catch ex As System.ServiceProcess.TimeoutException
            Exit Sub
          End Try
        End If
      Else
        Throw New Exception("The service cannot be started unless its status is set to running.")
      End If
    End If
  End Sub

  Public Sub SendCommand(ByVal command As Integer)
    If IsConnected() Then
      ' Unlike StartService and StopService, which return quietly when not connected, this method
      ' raises an exception.
      ExecuteCommand(command)
    Else
      Throw New Exception("The command could not be sent since the Service Manager is not currently connected to the service.")
    End If
  End Sub

End Class
