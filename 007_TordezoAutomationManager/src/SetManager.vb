' Runs the automation tasks assigned to the server row whose Name matches this machine's name.
' RetrieveTasks loads that server's tasks, and StartTimer arms a periodic timer whose callback,
' ProcessTasks, runs the tasks that are due. m_Monitor serializes these passes and is also taken
' by StopTimer and KillTimer. Each pass disarms the timer, then re-arms it at one second after
' success, or at a growing delay when the pass is cancelled or fails. Events let the host veto a
' pass or handle a flagged server update. ProcessTasks iterates m_AutoTasks, so RetrieveTasks
' needs to succeed first; otherwise each pass fails into the back-off path.
Imports System.Threading
Imports Tordezo.Foundation
Imports EvmeVio
Imports BelraRen
Imports GarreZo
Imports SysaFen
Imports RalleRix

Friend Class SetManager
  Private m_AutoTasks As CAutoTasksClass
  Private m_EventLog As System.Diagnostics.EventLog
  Private m_EmailAddress As String
  Private m_EmailFromAddress As String
  ''' <summary>
  ''' The lock object: ProcessTasks takes it with TryEnter, and StopTimer and KillTimer take it with
  ''' SyncLock.
  ''' </summary>
  Private m_Monitor As Object = New Object
  ''' <summary>
  ''' The current timer period in milliseconds, reset to 1000 after a successful pass and stepped up
  ''' by SetNewTimerDelay.
  ''' </summary>
  Private m_TimerDelay As Long = 1000
  ''' <summary>
  ''' Created disarmed, with Infinite due time and period. The callback runs on thread-pool threads,
  ''' so ticks can overlap, which the TryEnter in ProcessTasks guards against.
  ''' </summary>
  Private m_Timer As New Threading.Timer(AddressOf ProcessTasks, Nothing, Threading.Timeout.Infinite, Threading.Timeout.Infinite)

  ''' <summary>
  ''' Raised on the timer thread. A handler that sets Cancel to True skips the current pass and
  ''' starts the back-off.
  ''' </summary>
  Public Event WillProcessTask(ByRef Cancel As Boolean)
  Public Event TaskProcessed()
  Public Event ServerUpdateRequired(ByVal ServerID As Integer, ByRef Cancel As Boolean)


  Public Property EmailAddress() As String
    Get
      Return m_EmailAddress
    End Get
    Set(ByVal value As String)
      m_EmailAddress = value
    End Set
  End Property

  Public Property EmailFromAddress() As String
    Get
      Return m_EmailFromAddress
    End Get
    Set(ByVal value As String)
      m_EmailFromAddress = value
    End Set
  End Property

  Public Property EventLog() As System.Diagnostics.EventLog
    Get
      Return m_EventLog
    End Get
    Set(ByVal value As System.Diagnostics.EventLog)
      m_EventLog = value
    End Set
  End Property

  ''' <summary>
  ''' The connection of the framework's database, the one GetServerID queries.
  ''' </summary>
  Public ReadOnly Property Connection() As CConnection
    Get
      Return Tordezo.Foundation.Instances.Application.Database.DatabaseObject.Connection
    End Get
  End Property


  ''' <summary>
  ''' Returns False when the machine has no server row (ID 0), when loading fails, or when the
  ''' server has no tasks. Each call replaces m_AutoTasks.
  ''' </summary>
  Public Function RetrieveTasks() As Boolean
    Dim ServerID As Integer = GetServerID()
    If ServerID <= 0 Then
      Return False
    End If

    m_AutoTasks = New CAutoTasksClass()

    m_EventLog.WriteEntry(Tordezo.Foundation.Instances.Resources.GetText(317, "Common"), EventLogEntryType.Information)

    If m_AutoTasks.LoadServerTasks(ServerID) = False Then
      Return False
    End If

    If m_AutoTasks.Count <= 0 Then
      m_EventLog.WriteEntry(String.Format(Tordezo.Foundation.Instances.Resources.GetText(324, "Common"), ServerID), EventLogEntryType.Warning)
      Return False
    End If

    LogNextRun()

    Return True
  End Function

  ''' <summary>
  ''' Waits for a running pass to end. After disposal, StartTimer and StopTimer throw
  ''' ObjectDisposedException.
  ''' </summary>
  Public Sub KillTimer()
    SyncLock m_Monitor
      m_Timer.Dispose()
    End SyncLock
  End Sub

  Private Sub ExecuteTask(ByVal Task As CAutoTask)
    Dim Callback As New AutoTaskErrorCallBack(m_EventLog, m_EmailAddress)

    m_EventLog.WriteEntry(String.Format(Tordezo.Foundation.Instances.Resources.GetText(321, "Common"), Task.ParsedName), EventLogEntryType.Information)

    ' Tasks that implement IContext get a fresh logging context on every execution.
    If TypeOf Task Is IContext Then
      Dim Context As EvmeVio.IContext = DirectCast(Task, EvmeVio.IContext)
      Context.Context = Tordezo.Foundation.Instances.Application.AppObject.LogManager.CreateContext()
    End If

    Task.Execute(Nothing, Callback, False)

    ' The next-run time logged here was already advanced by ProcessTasks before this task ran.
    m_EventLog.WriteEntry(
        String.Format(
            Tordezo.Foundation.Instances.Resources.GetText(322, "Common"),
            Task.ParsedName,
            Task.RecurrenceManager.NextRun.ToShortDateString,
            Task.RecurrenceManager.NextRun.TimeOfDay),
        EventLogEntryType.Information)
  End Sub

  Private Function GetServerID() As Integer
    Dim SQL As String
    Dim RS As CRecordset
    Dim ServerID As Integer

    ' Single quotes in the machine name are doubled, so O'HARA becomes 'O''HARA' in the SQL.
    SQL = "SELECT ID FROM EltaTixServers WHERE Name = '" & Replace(System.Environment.MachineName, "'", "''") & "'"

    RS = Tordezo.Foundation.Instances.Application.Database.DatabaseObject.Connection.OpenRS(SQL, OpenModeEnum.omForwardOnly)

    Try
      ' No matching row logs a warning and returns 0, which RetrieveTasks treats as failure.
      If RS.BOF Or RS.EOF Then
        m_EventLog.WriteEntry(String.Format(Tordezo.Foundation.Instances.Resources.GetText(323, "Common"), System.Environment.MachineName), EventLogEntryType.Warning)
        Return 0
      End If
      ServerID = CInt(RS.Fields("ID").Value)

    Finally
      ' Runs on both paths, including the early Return 0, so the recordset is closed whenever it
      ' is open.
      If RS.State = DatasetStateEnum.dsStateOpen Then
        RS.CloseRecordset()
      End If

    End Try

    Return ServerID

  End Function

  Private Sub LogNextRun()
    For Each Task As CAutoTask In m_AutoTasks
      m_EventLog.WriteEntry(
          String.Format(
              Tordezo.Foundation.Instances.Resources.GetText(322, "Common"),
              Task.ParsedName,
              Task.RecurrenceManager.NextRun.ToShortDateString,
              Task.RecurrenceManager.NextRun.TimeOfDay),
          EventLogEntryType.Information)
    Next
  End Sub

  Private Sub ProcessTasks(ByVal state As Object)
    Dim ServerID As Integer
    Dim Utils As GarreZo.CUtils
    Dim Cancel As Boolean

    ' A tick that arrives while another pass holds the lock returns at once instead of queuing
    ' behind it.
    If Monitor.TryEnter(m_Monitor) = False Then
      Return
    End If


    Try
      ' Disarms the timer for the length of the pass. Every exit re-arms it: the success path at 1
      ' s, and the cancel and error paths through SetNewTimerDelay.
      m_Timer.Change(Threading.Timeout.Infinite, Threading.Timeout.Infinite)

      ServerID = GetServerID()

      Utils = New GarreZo.CUtilsClass()
      If Utils.IsServerUpdateRequired(ServerID) Then
        RaiseEvent ServerUpdateRequired(ServerID, Cancel)
        ' The flag is cleared even when a handler cancels, so the event is raised once for each
        ' flagged update.
        Utils.SetServerUpdateRequired(ServerID, False)

        If Cancel = True Then
          'The server update could not be performed yet, see you soon
          SetNewTimerDelay()
          Return
        End If
      End If

      If Runtime.InteropServices.Marshal.IsComObject(Utils) Then
        Runtime.InteropServices.Marshal.ReleaseComObject(Utils)
      End If

      RaiseEvent WillProcessTask(Cancel)
      If Cancel = True Then
        'We will not process any task at the moment, see you soon
        SetNewTimerDelay()
        Return
      End If

      For Each AutoTask As CAutoTask In m_AutoTasks
        ' The next run is computed before execution, so a task that throws is not retried until
        ' its next scheduled time. The exception also skips the remaining tasks for this pass.
        If Now >= AutoTask.RecurrenceManager.NextRun Then
          AutoTask.UpdateLastRun()
          AutoTask.RecurrenceManager.CalculateNextRun()
          ExecuteTask(AutoTask)
        End If
      Next

      ' A successful pass resets the back-off to one second.
      m_TimerDelay = 1000
      m_Timer.Change(m_TimerDelay, m_TimerDelay)
      RaiseEvent TaskProcessed()

    Catch ex As Exception
      ' Backs off and logs the error, so the timer stays armed and the service keeps running.
      ' Finally still releases the lock.
      SetNewTimerDelay()
      m_EventLog.WriteEntry(ex.ToString, EventLogEntryType.Error)

    Finally
      Monitor.Exit(m_Monitor)
    End Try
  End Sub

  Private Sub SetNewTimerDelay()
    ' Steps the delay through 1 s, 30 s, 1 min, 2 min, 5 min, 10 min, 20 min and 30 min to 1 h,
    ' which Case Else then keeps. For example, three failed passes after a success give 30 s, 60 s
    ' and 120 s.
    Select Case m_TimerDelay
      Case 1000
        m_TimerDelay = 30000

      Case 30000
        m_TimerDelay = 60000

      Case 60000
        m_TimerDelay = 120000

      Case 120000
        m_TimerDelay = 300000

      Case 300000
        m_TimerDelay = 600000

      Case 600000
        m_TimerDelay = 1200000

      Case 1200000
        m_TimerDelay = 1800000

      Case Else
        m_TimerDelay = 3600000
    End Select

    ' Sets both the due time and the period, so the timer keeps ticking at this interval until the
    ' next pass changes it.
    m_Timer.Change(m_TimerDelay, m_TimerDelay)
  End Sub

  Public Sub StartTimer()
    m_EventLog.WriteEntry(Tordezo.Foundation.Instances.Resources.GetText(319, "Common"), EventLogEntryType.Information)
    ' Arms the timer at 1 s without resetting m_TimerDelay, so a failing first pass continues the
    ' back-off from the delay left by an earlier run.
    m_Timer.Change(1000, 1000)
  End Sub

  Public Sub StopTimer()
    m_EventLog.WriteEntry(Tordezo.Foundation.Instances.Resources.GetText(320, "Common"), EventLogEntryType.Information)
    ' A running pass re-arms the timer when it ends, so the timer is disarmed after it.
    SyncLock m_Monitor
      m_Timer.Change(System.Threading.Timeout.Infinite, System.Threading.Timeout.Infinite)
    End SyncLock
  End Sub

End Class
