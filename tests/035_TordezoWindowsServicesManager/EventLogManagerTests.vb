Imports System.Diagnostics
Imports System.IO
Imports System.Threading
Imports Tordezo.Windows.Services.Manager
Imports Xunit

''' <summary>
''' Mono keeps the "Tordezo" log as files in a folder (MONO_EVENTLOG_TYPE=local:folder).
''' </summary>
Public Class EventLogManagerTests
    ''' <summary>
    ''' The shared constructor runs once, before any test, and points Mono's log at a fresh
    ''' temporary folder. Two sources write to the same "Tordezo" log, so the manager's Source
    ''' filter has another source's entries to exclude.
    ''' </summary>
    Shared Sub New()
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Environment.SetEnvironmentVariable("MONO_EVENTLOG_TYPE", "local:" & folder)
        EventLog.CreateEventSource(New EventSourceCreationData("App", "Tordezo"))
        EventLog.CreateEventSource(New EventSourceCreationData("Other", "Tordezo"))
    End Sub

    Private Shared Sub Write(source As String, message As String, type As EventLogEntryType)
        Using log As New EventLog("Tordezo", ".", source)
            log.WriteEntry(message, type)
        End Using
    End Sub

    <Fact>
    Public Sub BrowsesTheApplicationsEntriesThroughItsFilters()
        Dim since As Date = Date.Now.AddSeconds(-1)
        Write("App", "started", EventLogEntryType.Information)
        Write("Other", "not mine", EventLogEntryType.Information)
        Write("App", "disk low", EventLogEntryType.Warning)
        Write("App", "failed", EventLogEntryType.Error)

        Dim manager As New EventLogManager()
        manager.Source = "App"
        manager.BaseTime = since
        ' Other's entry is removed by the source filter and the warning by this flag, which leaves
        ' two entries.
        manager.ShowWarning = False
        manager.Refresh()

        Assert.Equal(2, manager.EntryCount)
        manager.MoveFirst()
        Assert.Equal("started", manager.LogEntry.Message)
        Assert.True(manager.LogEntry.IsInformation)
        manager.MoveNext()
        manager.MoveNext()
        ' EntryIndex counts from 1, and a MoveNext on the last entry stays there, so two MoveNext
        ' calls after MoveFirst end at index 2.
        Assert.Equal(2, manager.EntryIndex)
        Assert.Equal("failed", manager.LogEntry.Message)
        Assert.True(manager.LogEntry.IsError)

        ' The cursor follows its entry across a Refresh that brings an earlier one in.
        manager.ShowWarning = True
        manager.Refresh()
        ' With warnings shown the list is started, disk low, failed, so the same entry is now at
        ' index 3.
        Assert.Equal(3, manager.EntryIndex)
        Assert.Equal("failed", manager.LogEntry.Message)
    End Sub

    <Fact>
    Public Sub MoveNextAfterTheFirstRefreshGoesToTheFirstEntry()
        Write("App", "first", EventLogEntryType.Information)
        Dim manager As New EventLogManager() With {.Source = "App"}
        manager.Refresh()
        ' Right after the first Refresh no entry is current yet, so MoveNext lands on index 1.
        manager.MoveNext()
        Assert.Equal(1, manager.EntryIndex)
        Assert.NotNull(manager.LogEntry)
    End Sub
End Class
