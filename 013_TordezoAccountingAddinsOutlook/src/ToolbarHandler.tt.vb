' Shared base for explorer and inspector toolbars. Each instance gets a GUID used in trace lines
' and listens to the connection manager's open and close events. It forwards those events to its
' CompanyToolBarHandler only once ToolbarInitialized is set. OnClose deletes the toolbar and then
' raises Close for the owner. Dispose unhooks the connection events and disposes the company
' toolbar, and the derived Dispose overrides call it before releasing their own Outlook objects.
' Helpers find the add-in's bar by name and strip a bar's controls.
Imports System.Runtime.InteropServices.Marshal
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop.Outlook
Imports Tordezo.Accounting.Foundation.Addins.Outlook
Imports Tordezo.Accounting.Foundation

Partial Friend MustInherit Class ToolbarHandler
  Implements IDisposable

  ''' <summary>
  ''' Raised from OnClose after the toolbar is deleted.
  ''' </summary>
  Public Event Close As EventHandler

#Region " DataMembers "

  Private m_InstanceGuid As Guid

  Private m_ConnectionManager As ConnectionManager
  Private m_CompanyToolBar As CompanyToolBarHandler
  Private m_OpenTordezoButton As CommandBarButton

  ''' <summary>
  ''' Changed only through the protected setter; ShowCommandBar builds buttons only while it is
  ''' False.
  ''' </summary>
  Private m_ToolbarInitialized As Boolean
  Private m_CommandBar As CommandBar

#End Region

#Region " Abstract methods "

  Protected MustOverride Sub OnInitializeToolbar(ByVal commandBar As CommandBar)
  Protected MustOverride Sub OnRefreshToolbar()
  Protected MustOverride Sub OnDeleteToolbar()

#End Region

#Region " Properties "

  Protected ReadOnly Property CompanyToolBar() As CompanyToolBarHandler
    Get
      Return m_CompanyToolBar
    End Get
  End Property

#End Region

#Region " Public interface "

  Protected Sub New( _
    ByVal connectionManager As ConnectionManager)

    Try
      m_InstanceGuid = System.Guid.NewGuid()

      m_ConnectionManager = connectionManager
      ' Handlers are attached only when a manager is present; Dispose checks the same condition
      ' before removing them.
      If Not m_ConnectionManager Is Nothing Then
        AddHandler m_ConnectionManager.ConnectionClosed, _
          AddressOf m_ConnectionManager_ConnectionClosed
        AddHandler m_ConnectionManager.ConnectionOpened, _
          AddressOf m_ConnectionManager_ConnectionOpened
      End If

      ' Created even when no connection manager was given.
      m_CompanyToolBar = New CompanyToolBarHandler(connectionManager)

    Catch e As Exception
      MsgBox(e.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
    End Try
  End Sub

  Public ReadOnly Property InstanceGuid() As Guid
    Get
      Return m_InstanceGuid
    End Get
  End Property

  Protected ReadOnly Property ConnectionManager() As ConnectionManager
    Get
      Return m_ConnectionManager
    End Get
  End Property

  Public Property ToolbarInitialized() As Boolean
    Get
      Return m_ToolbarInitialized
    End Get
    Protected Set(ByVal Value As Boolean)
      m_ToolbarInitialized = Value
    End Set
  End Property

  Protected ReadOnly Property CommandBar() As CommandBar
    Get
      Return m_CommandBar
    End Get
  End Property

#End Region

#Region " Event handlers "

  Private Sub m_ConnectionManager_ConnectionClosed( _
    ByVal sender As Object, _
    ByVal e As System.EventArgs)

    WriteToTrace( _
      "ToolbarHandler::m_ConnectionManager_ConnectionClosed", _
      InstanceGuid.ToString)

    OnDatabaseStateChange()
  End Sub

  Private Sub m_ConnectionManager_ConnectionOpened( _
    ByVal sender As Object, _
    ByVal e As System.EventArgs)

    WriteToTrace( _
      "ToolbarHandler::m_ConnectionManager_ConnectionOpened", _
      InstanceGuid.ToString)

    OnDatabaseStateChange()
  End Sub

  Private Sub m_OpenTordezoButton_Click( _
    ByVal Ctrl As Microsoft.Office.Core.CommandBarButton, _
    ByRef CancelDefault As Boolean)

    Dim tordezoHandler As New TordezoHandler

    tordezoHandler.OpenTordezoAccounting()
  End Sub

#End Region


#Region " Public interface "

  Public Sub RefreshToolbar()
    OnRefreshToolbar()
  End Sub

#End Region

#Region " Helper functions "

  ''' <summary>
  ''' Returns the first bar whose name equals the text from AppObject.GetText, or Nothing when none
  ''' matches or enumeration fails.
  ''' </summary>
  Private Function GetCreatedToolbar( _
    ByVal commandBars As CommandBars) As CommandBar

    Dim commandBar As CommandBar
    Dim foundCommandBar As CommandBar = Nothing

    Try
      For Each commandBar In commandBars
        If commandBar.Name = Tordezo.Accounting.Foundation.Application.AppObject.GetText(1561, Nothing) Then
          foundCommandBar = commandBar
          Exit For
        End If
      Next
    Catch e As Exception
      MsgBox(e.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
    End Try

    Return foundCommandBar
  End Function

  Private Sub DeleteButtons(ByVal newCommandbar As CommandBar)
    Dim ctrl As CommandBarControl
    Try
      ' Runs from Count down to 1 because control indexes are 1-based and deleting one shifts
      ' those after it. With three controls it deletes 3, 2, then 1, while a forward loop would
      ' skip entries.
      For i As Integer = newCommandbar.Controls.Count To 1 Step -1
        ctrl = newCommandbar.Controls(i)
        ctrl.Delete()
      Next
    Catch e As Exception
      MsgBox(e.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
    End Try

  End Sub

#End Region

#Region " Virtuals "

  ''' <summary>
  ''' Connection changes that arrive before the toolbar is initialized are ignored.
  ''' </summary>
  Protected Overridable Sub OnDatabaseStateChange()
    If ToolbarInitialized Then
      m_CompanyToolBar.OnDatabaseStateChange()

    End If
  End Sub

  ''' <summary>
  ''' The toolbar is removed before listeners are told about the close.
  ''' </summary>
  Protected Overridable Sub OnClose()
    DeleteToolbar(False)

    RaiseEvent Close(Me, System.EventArgs.Empty)
  End Sub

#End Region

#Region " IDisposable Members "

  Public Overridable Sub Dispose() Implements System.IDisposable.Dispose
    WriteToTrace("ToolbarHandler::Dispose", InstanceGuid.ToString)

    ' unregister events related to Tordezo toolbar
    If m_ConnectionManager IsNot Nothing Then
      RemoveHandler m_ConnectionManager.ConnectionClosed, _
        AddressOf m_ConnectionManager_ConnectionClosed
      RemoveHandler m_ConnectionManager.ConnectionOpened, _
        AddressOf m_ConnectionManager_ConnectionOpened
    End If

    ' Cleared after unhooking, so the handler no longer reaches the manager.
    m_ConnectionManager = Nothing

    m_CompanyToolBar.Dispose()
    m_CompanyToolBar = Nothing
  End Sub

#End Region

End Class
