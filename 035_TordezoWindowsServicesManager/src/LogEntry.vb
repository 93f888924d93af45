' Wraps one EventLogEntry from EventLogManager's snapshot and exposes its fields as properties,
' reading each value from the entry when the property is read. The setters keep nothing, so every
' getter always reports the wrapped entry.
Imports System.Diagnostics

<System.Runtime.InteropServices.ProgId("Tordezo.Windows.Services.Manager.LogEntry.11"), Microsoft.VisualBasic.ComClass("86D63692-0D1F-4741-B764-BE48EE26E01A")> Public Class LogEntry

  Private m_EventLogEntry As EventLogEntry

  Public Property Category() As String
    Get
      Category = m_EventLogEntry.Category
    End Get
    Set(ByVal Value As String)
    End Set
  End Property

  Public Property EventID() As Integer
    Get
      ' CInt narrows the 64-bit InstanceId, and a value outside the Int32 range raises
      ' OverflowException instead of being truncated.
      EventID = CInt(m_EventLogEntry.InstanceId)
    End Get
    Set(ByVal Value As Integer)
    End Set
  End Property

  Public Property IsError() As Boolean
    Get
      ' The three Is properties test the same EntryType, so at most one is True; other types, such
      ' as audit entries, leave all three False.
      IsError = m_EventLogEntry.EntryType = EventLogEntryType.Error
    End Get
    Set(ByVal Value As Boolean)
    End Set
  End Property

  Public Property IsInformation() As Boolean
    Get
      IsInformation = m_EventLogEntry.EntryType = EventLogEntryType.Information
    End Get
    Set(ByVal Value As Boolean)
    End Set
  End Property

  Public Property IsWarning() As Boolean
    Get
      IsWarning = m_EventLogEntry.EntryType = EventLogEntryType.Warning
    End Get
    Set(ByVal Value As Boolean)
    End Set
  End Property

  Public Property MachineName() As String
    Get
      MachineName = m_EventLogEntry.MachineName
    End Get
    Set(ByVal Value As String)
    End Set
  End Property

  Public Property Message() As String
    Get
      Message = m_EventLogEntry.Message
    End Get
    Set(ByVal Value As String)
    End Set
  End Property

  Public Property Source() As String
    Get
      Source = m_EventLogEntry.Source
    End Get
    Set(ByVal Value As String)
    End Set
  End Property

  Public Property TimeGenerated() As Date
    Get
      TimeGenerated = m_EventLogEntry.TimeGenerated
    End Get
    Set(ByVal Value As Date)
    End Set
  End Property

  Public Property TimeWritten() As Date
    Get
      TimeWritten = m_EventLogEntry.TimeWritten
    End Get
    Set(ByVal Value As Date)
    End Set
  End Property

  Public Property UserName() As String
    Get
      UserName = m_EventLogEntry.UserName
    End Get
    Set(ByVal Value As String)
    End Set
  End Property

  Public Sub New(ByVal entry As EventLogEntry)
    m_EventLogEntry = entry
  End Sub

End Class
