' Watches an explorer's CommandBars for updates. While the connection manager reports a
' connection, it finds the bar named "Context Menu" and hands it to the subclass's OnInitialize,
' or calls OnDeleteToolbar when no such bar exists. The CommandBars object is captured in the
' constructor only for the first explorer window, and otherwise on a later folder switch.
' Subclasses wrap their own bar edits in ChangingBar, with restore False and then True, so updates
' raised by those edits are ignored and the no-customize protection is lifted meanwhile. Dispose
' releases the explorer and the command bars.
Imports System.Runtime.InteropServices.Marshal
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop.Outlook
Imports Tordezo.Accounting.Foundation.Addins.Outlook

Friend MustInherit Class ExplorerContextMenuHandler
  Implements IDisposable

#Region " Data Members "

  Private WithEvents m_ActiveExplorer As Microsoft.Office.Interop.Outlook.Explorer
  Private m_ConnectionManager As ConnectionManager

  ''' <summary>
  ''' Nothing until SetCommandBars captures it; its OnUpdate event drives all of the menu handling.
  ''' </summary>
  Private WithEvents m_ActiveExplorerCBars As Microsoft.Office.Core.CommandBars
  ''' <summary>
  ''' Set to True by ChangingBar with restore False and put back to its earlier value by the restore
  ''' call; while True, OnUpdate returns at once.
  ''' </summary>
  Private m_IgnoreCommandbarsChanges As Boolean

  Private m_InstanceGuid As System.Guid

#End Region

#Region " Constants "

  Private Const ContextMenuName As String = "Context Menu"

#End Region
#Region " Abstract Properties "

  Protected MustOverride Sub OnInitialize(ByVal contextMenu As CommandBar)
  Protected MustOverride Sub OnDeleteToolbar()

#End Region

#Region " Public interface "

  Protected Sub New(ByVal explorer As Microsoft.Office.Interop.Outlook.Explorer, ByVal connectionManager As ConnectionManager)

    Try
      m_InstanceGuid = System.Guid.NewGuid
      WriteToTrace("ExplorerToolbarHandler::New", m_InstanceGuid.ToString)
      m_ActiveExplorer = explorer
      m_ConnectionManager = connectionManager

      ' Only when this is the sole explorer; other windows capture their bars on their first
      ' folder switch.
      If explorer IsNot Nothing AndAlso explorer.Application.Explorers.Count = 1 Then
        SetCommandBars(explorer)

      End If

    Catch e As Exception
      MsgBox(e.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
    End Try
  End Sub

  Private Sub SetCommandBars(ByVal explorer As Microsoft.Office.Interop.Outlook.Explorer)
    Try

      ' Assigns only once, so later calls keep the first CommandBars; any error is ignored and
      ' leaves the field as it was.
      If m_ActiveExplorerCBars Is Nothing And explorer IsNot Nothing Then
        m_ActiveExplorerCBars = explorer.CommandBars

      End If
    Catch

    End Try
  End Sub

  Protected ReadOnly Property InstanceGuid() As String
    Get
      Return m_InstanceGuid.ToString
    End Get
  End Property

  Private ReadOnly Property IgnoreCommandbarsChanges() As Boolean
    Get
      Return m_IgnoreCommandbarsChanges
    End Get
  End Property

  Public ReadOnly Property ActiveExplorer() As Microsoft.Office.Interop.Outlook.Explorer
    Get
      Return m_ActiveExplorer
    End Get
  End Property

  Protected ReadOnly Property ConnectionManager() As ConnectionManager
    Get
      Return m_ConnectionManager
    End Get
  End Property

#End Region


#Region " CommandBars operations "

  ''' <summary>
  ''' Returns the first bar named exactly like the constant, or Nothing when there is none or
  ''' enumeration fails.
  ''' </summary>
  Private Function SearchContextMenuBar( _
    ByVal activeCommandBars As Microsoft.Office.Core.CommandBars) _
    As Microsoft.Office.Core.CommandBar

    Dim commandBar As Microsoft.Office.Core.CommandBar

    Try
      For Each commandBar In activeCommandBars
        If commandBar.Name = ContextMenuName Then
          ' found it
          Return commandBar
        End If
      Next
    Catch e As Exception
      MsgBox(e.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
    End Try
  End Function
#End Region

#Region " Event handlers "

  Private Sub m_ActiveExplorerCBars_OnUpdate() Handles m_ActiveExplorerCBars.OnUpdate
    Dim contextMenuBar As Microsoft.Office.Core.CommandBar
    Try
      ' A missing connection manager is treated like a closed connection.
      If ConnectionManager IsNot Nothing Then
        If Not ConnectionManager.Connected Then
          Exit Sub
        End If

      Else
        Exit Sub

      End If

      If IgnoreCommandbarsChanges Then
        Exit Sub
      End If

      ' get command bar
      contextMenuBar = SearchContextMenuBar(m_ActiveExplorerCBars)

      If contextMenuBar IsNot Nothing Then
        OnInitialize(contextMenuBar)

      Else
        OnDeleteToolbar()

      End If
      DisposeObject(contextMenuBar)
    Catch e As Exception
      MsgBox(e.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
    End Try

  End Sub

#End Region

#Region " Toolbar changes handling "

  Protected Sub ChangingBar( _
    ByVal bar As Microsoft.Office.Core.CommandBar, _
    ByVal restore As Boolean)

    ' Static locals are shared by every instance and every bar, so pairs must not overlap: a
    ' second False call before its True would overwrite the saved flag and protection state.
    Static attachToolbarToBase As Boolean
    Static ignoreCommandbarsChangesBackup As Boolean

    Try
      If restore Then
        m_IgnoreCommandbarsChanges = ignoreCommandbarsChangesBackup

        If attachToolbarToBase Then
          bar.Protection = _
            bar.Protection Or MsoBarProtection.msoBarNoCustomize
        End If

      Else
        ignoreCommandbarsChangesBackup = IgnoreCommandbarsChanges
        m_IgnoreCommandbarsChanges = True

        ' For example, a bar carrying msoBarNoCustomize has it cleared here and remembered, and
        ' the restore call sets it again; a bar without it is left unchanged both times.
        attachToolbarToBase = _
          (bar.Protection And MsoBarProtection.msoBarNoCustomize) <> 0

        If attachToolbarToBase Then
          bar.Protection = _
            bar.Protection And Not MsoBarProtection.msoBarNoCustomize
        End If
      End If
    Catch e As Exception
      MsgBox(e.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
    End Try
  End Sub

#End Region

#Region " IDisposable members "

  Public Overridable Sub Dispose() Implements System.IDisposable.Dispose
    DisposeObject(m_ActiveExplorer)

    m_ConnectionManager = Nothing

    DisposeObject(m_ActiveExplorerCBars)
  End Sub

#End Region

#Region " Event handlers "

  ''' <summary>
  ''' Retries the capture, which does nothing once the command bars are held.
  ''' </summary>
  Private Sub m_ActiveExplorer_FolderSwitch() Handles m_ActiveExplorer.FolderSwitch
    Try
      SetCommandBars(ActiveExplorer)

    Catch e As Exception
      MsgBox(e.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
    End Try
  End Sub

#End Region
End Class
