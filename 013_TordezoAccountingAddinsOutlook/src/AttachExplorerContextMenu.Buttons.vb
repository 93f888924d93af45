Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop.Outlook

Partial Friend Class AttachExplorerContextMenu

  ''' <summary>
  ''' On a mail folder, adds to the context menu a Tordezo popup holding "Add as attachment to"
  ''' and its sections (the database is connected, or this is not called).
  ''' </summary>
  Protected Overrides Sub OnInitialize(ByVal contextMenu As CommandBar)
    Dim folder As MAPIFolder = Nothing

    Try
      ' Outlook shows a new context menu each time: the items of the last one are let go.
      OnDeleteToolbar()

      folder = ActiveExplorer.CurrentFolder
      If folder Is Nothing OrElse folder.DefaultItemType <> OlItemType.olMailItem Then Exit Sub

      ChangingBar(contextMenu, False)

      m_TordezoButton = AddInCommon.CreateTordezoPopupButton(contextMenu, AddInCommon.TordezoContextMenuTag)
      m_AttachButton = AttachCommon.CreateAttachButton(m_TordezoButton.Controls)
      If m_AttachButton IsNot Nothing Then AddHandler m_AttachButton.Click, AddressOf m_AttachButton_Click
      m_AttachPopup = AttachCommon.CreateAttachPopup(m_TordezoButton.Controls)

      AttachCommon.SetAttachButtonsState(ConnectionManager, folder, ConnectionManager.Connected, _
        m_AttachButton, m_AttachPopup, m_AttachButtons, AddressOf AttachPopupClick)

      ChangingBar(contextMenu, True)
    Catch e As System.Exception
      MsgBox(e.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
    Finally
      AddInCommon.DisposeObject(folder)
    End Try
  End Sub

  Protected Overrides Sub OnDeleteToolbar()
    Try
      If m_AttachButton IsNot Nothing Then RemoveHandler m_AttachButton.Click, AddressOf m_AttachButton_Click
      If m_AttachButtons IsNot Nothing Then
        For Each button As CommandBarButton In m_AttachButtons
          RemoveHandler button.Click, AddressOf AttachPopupClick
          AddInCommon.DisposeObject(button)
        Next
        m_AttachButtons.Clear()
      End If
      If m_TordezoButton IsNot Nothing Then m_TordezoButton.Delete()

      AddInCommon.DisposeObject(m_AttachButton)
      AddInCommon.DisposeObject(m_AttachPopup)
      AddInCommon.DisposeObject(m_TordezoButton)
      m_AttachButton = Nothing
      m_AttachPopup = Nothing
      m_TordezoButton = Nothing
    Catch e As System.Exception
      MsgBox(e.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
    End Try
  End Sub

End Class
