' Supplies the attach toolbar for mail explorers: passing ExplorerType.Mail makes the base show it
' only in folders whose default item type is mail. Clicks go to AttachCommon, and the main button
' also passes the popup and the connection manager.
Imports Tordezo.Accounting.Foundation.Addins.Outlook

Partial Friend Class AttachExplorerToolbar
  Inherits ExplorerToolbarHandler

  Private m_AttachPopup As Microsoft.Office.Core.CommandBarPopup
  Private m_AttachButton As Microsoft.Office.Core.CommandBarButton
  Private m_AttachButtons As ArrayList

  Public Sub New(ByVal explorer As Microsoft.Office.Interop.Outlook.Explorer, ByVal connectionManager As ConnectionManager)
    MyBase.New(explorer, connectionManager, ExplorerType.Mail)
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
      ' True here, where the context-menu variant passes False to the same call.
      AttachCommon.HandleMainAttachButtonClick( _
        ConnectionManager, _
        m_AttachPopup, _
        Ctrl, _
        True)
    Catch e As Exception
      MsgBox(e.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
    End Try
  End Sub
End Class
