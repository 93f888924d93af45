Imports Microsoft.Office.Core

Partial Friend Class AttachExplorerToolbar

  ''' <summary>
  ''' "Add as attachment" (connects) and its popup "Add as attachment to" of the sections.
  ''' </summary>
  Protected Overrides Sub OnInitializeToolbar(ByVal commandBar As CommandBar)
    m_AttachButton = AttachCommon.CreateAttachButton(commandBar.Controls)
    If m_AttachButton IsNot Nothing Then AddHandler m_AttachButton.Click, AddressOf m_AttachButton_Click
    m_AttachPopup = AttachCommon.CreateAttachPopup(commandBar.Controls)
  End Sub

  ''' <summary>
  ''' The popup is shown, filled with the sections, while a company is open. Hiding it first
  ''' empties it, so a refresh (Attachment options' OK) rebuilds it from the current list.
  ''' </summary>
  Protected Overrides Sub OnRefreshToolbar()
    AttachCommon.SetAttachButtonsState(ConnectionManager, Nothing, False, m_AttachButton, m_AttachPopup, m_AttachButtons, Nothing)
    AttachCommon.SetAttachButtonsState(ConnectionManager, ActiveExplorer.CurrentFolder, ConnectionManager.Connected, _
      m_AttachButton, m_AttachPopup, m_AttachButtons, AddressOf AttachPopupClick)
  End Sub

  Protected Overrides Sub OnDatabaseStateChange()
    If ToolbarInitialized Then OnRefreshToolbar()
    MyBase.OnDatabaseStateChange()
  End Sub

  Protected Overrides Sub OnDeleteToolbar()
    AttachCommon.DeleteAttachButtons(m_AttachButton, m_AttachPopup, m_AttachButtons, AddressOf m_AttachButton_Click, AddressOf AttachPopupClick)
  End Sub

End Class
