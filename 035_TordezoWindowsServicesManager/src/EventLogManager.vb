' Each Refresh builds a snapshot of the "Tordezo" log entries whose source matches Source, that
' were generated after BaseTime, and whose type is enabled by the Show flags. Callers then walk
' that snapshot. The Move methods and the LogEntry, EntryCount and EntryIndex properties all share
' the snapshot and the index in m_Index. Changing Source, BaseTime, MachineName or the Show flags
' has no effect until the next Refresh.
Imports System.Diagnostics

''' <summary>
''' Browses one application's entries in the "Tordezo" log through a 1-based cursor over a filtered
''' snapshot. Refresh must run once before the cursor members are used, because it creates the
''' snapshot.
''' </summary>
<System.Runtime.InteropServices.ProgId("Tordezo.Windows.Services.Manager.EventLogManager.11"), Microsoft.VisualBasic.ComClass("73D6E250-F13D-4BEE-AA28-C7CCF3008EBC")> Public Class EventLogManager

  Private m_EventLog As EventLog
  Private m_Source As String
  ''' <summary>
  ''' Entries must be strictly later than this; the default Date value lets every entry through.
  ''' </summary>
  Private m_BaseTime As Date
  Private m_ShowInformation As Boolean = True
  Private m_ShowWarning As Boolean = True
  Private m_ShowError As Boolean = True
  ''' <summary>
  ''' A value of 1..Count points at an entry, 0 is set by a Move on an empty snapshot, and -1 is
  ''' left by Refresh when the previous entry is not found again.
  ''' </summary>
  Private m_Index As Integer
  Private m_LogEntries As Collection

  Public Property MachineName() As String
    Get
      MachineName = m_EventLog.MachineName
    End Get
    Set(ByVal Value As String)
      m_EventLog.MachineName = Value
    End Set
  End Property

  Public Property Source() As String
    Get
      Source = m_Source
    End Get
    Set(ByVal Value As String)
      m_Source = Value
    End Set
  End Property

  Public Property BaseTime() As Date
    Get
      BaseTime = m_BaseTime
    End Get
    Set(ByVal Value As Date)
      m_BaseTime = Value
    End Set
  End Property

  Public Property ShowInformation() As Boolean
    Get
      ShowInformation = m_ShowInformation
    End Get
    Set(ByVal Value As Boolean)
      m_ShowInformation = Value
    End Set
  End Property

  Public Property ShowError() As Boolean
    Get
      ShowError = m_ShowError
    End Get
    Set(ByVal Value As Boolean)
      m_ShowError = Value
    End Set
  End Property

  Public Property ShowWarning() As Boolean
    Get
      ShowWarning = m_ShowWarning
    End Get
    Set(ByVal Value As Boolean)
      m_ShowWarning = Value
    End Set
  End Property

  Public Property LogEntry() As LogEntry
    Get
      ' Any index outside 1..Count, such as 0 or the -1 left by Refresh, returns Nothing; each
      ' successful read builds a new LogEntry wrapper.
      If m_LogEntries.Count = 0 Then
        LogEntry = Nothing
      ElseIf m_Index > 0 And m_Index <= m_LogEntries.Count Then
        LogEntry = New LogEntry(CType(m_LogEntries.Item(m_Index), EventLogEntry))
      Else
        LogEntry = Nothing
      End If
    End Get
    Set(ByVal Value As LogEntry)
    End Set

  End Property

  Public Property EntryCount() As Integer
    Get
      EntryCount = m_LogEntries.Count
    End Get
    Set(ByVal Value As Integer)
    End Set

  End Property

  Public Property EntryIndex() As Integer
    Get
      EntryIndex = m_Index
    End Get
    Set(ByVal Value As Integer)
    End Set

  End Property

  Public Sub Refresh()

    Dim objEntry As EventLogEntry, CurrentObject As EventLogEntry = Nothing
    ' Keeps the entry under the cursor so the position can survive the rebuild; on the first
    ' Refresh there is no snapshot and this is skipped.
    If Not (m_LogEntries Is Nothing) Then
      If m_LogEntries.Count > 0 Then
        If m_Index > 0 And m_Index <= m_LogEntries.Count Then
          CurrentObject = CType(m_LogEntries.Item(m_Index), EventLogEntry)
        End If
      End If
    End If

    m_LogEntries = New Collection
    ' Stays -1 unless the remembered entry passes the filters again, for example when it has been
    ' filtered out or the log has been cleared.
    m_Index = -1

    For Each objEntry In m_EventLog.Entries
      ' String.Equals is an ordinal, case-sensitive match, so a Source left as Nothing matches no
      ' entry.
      If objEntry.Source.Equals(m_Source) Then
        If objEntry.TimeGenerated > m_BaseTime Then
          If (m_ShowInformation And (objEntry.EntryType = EventLogEntryType.Information)) _
                  Or (m_ShowWarning And (objEntry.EntryType = EventLogEntryType.Warning)) _
                  Or (m_ShowError And (objEntry.EntryType = EventLogEntryType.Error)) Then
            m_LogEntries.Add(objEntry)
            ' Index is taken from Count right after Add, so it equals the entry's 1-based
            ' position.
            ' Matched by the entry's Index: Mono's EventLogEntry.Equals compares its arrays by reference,
            ' and throws on Nothing where .NET's returns False.
            If CurrentObject IsNot Nothing AndAlso objEntry.Index = CurrentObject.Index Then
              m_Index = m_LogEntries.Count
            End If
          End If
        End If
      End If
    Next

  End Sub

  Public Sub MoveFirst()
    If m_LogEntries.Count = 0 Then
      m_Index = 0
    Else
      m_Index = 1
    End If
  End Sub

  Public Sub MovePrevious()
    If m_LogEntries.Count = 0 Then
      m_Index = 0
    ElseIf m_Index > 1 Then
      m_Index -= 1
    Else
      m_Index = 1
    End If

  End Sub

  Public Sub MoveNext()
    If m_LogEntries.Count = 0 Then
      m_Index = 0
    ElseIf m_Index < m_LogEntries.Count Then
      ' Math.Max lifts -1 to 0 so the next entry is 1; from 3 of 5 the cursor moves to 4, and at 5
      ' of 5 the Else branch keeps it at 5.
      m_Index = Math.Max(m_Index, 0) + 1
    Else
      m_Index = m_LogEntries.Count
    End If

  End Sub

  Public Sub MoveLast()
    If m_LogEntries.Count = 0 Then
      m_Index = 0
    Else
      m_Index = m_LogEntries.Count
    End If
  End Sub

  Public Sub New()
    ' Entries are read from the local machine until MachineName is set.
    m_EventLog = New EventLog
    m_EventLog.Log = "Tordezo"
  End Sub

End Class
