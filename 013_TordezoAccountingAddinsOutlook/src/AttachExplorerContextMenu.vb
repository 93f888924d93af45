' Puts attach commands on the explorer context menu. The base class looks for that menu on each
' command bar update and asks this class to build or remove the entries. Popup entries pass the
' chosen button and the explorer to AttachCommon. The main button passes the popup and the
' connection manager.
Imports Tordezo.Accounting.Foundation.Addins.Outlook

Partial Friend Class AttachExplorerContextMenu
  Inherits ExplorerContextMenuHandler

  Private m_TordezoButton As Microsoft.Office.Core.CommandBarPopup
  Private m_AttachPopup As Microsoft.Office.Core.CommandBarPopup
  Private m_AttachButton As Microsoft.Office.Core.CommandBarButton
  Private m_AttachButtons As ArrayList

  Public Sub New(ByVal explorer As Microsoft.Office.Interop.Outlook.Explorer, ByVal connectionManager As ConnectionManager)
    MyBase.New(explorer, connectionManager)
  End Sub

  Private Sub AttachPopupClick( _
    ByVal ctrl As Microsoft.Office.Core.CommandBarButton, _
    ByRef CancelDefault As Boolean)

    AttachCommon.HandleAttachButtonClick(ActiveExplorer, ctrl)
  End Sub

  Private Sub m_AttachButton_Click( _
    ByVal Ctrl As Microsoft.Office.Core.CommandBarButton, _
    ByRef CancelDefault As Boolean)

    Try
      AttachCommon.HandleMainAttachButtonClick( _
        ConnectionManager, _
        m_AttachPopup, _
        Ctrl, _
        False)
    Catch e As Exception
      MsgBox(e.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
    End Try
  End Sub

  Public Overrides Sub Dispose()
    ' Removes the menu entries first, while the base still holds the explorer and command bars
    ' that it releases next.
    OnDeleteToolbar()
    MyBase.Dispose()
  End Sub
End Class
