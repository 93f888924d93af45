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
  ''' The popup is shown, filled with the sections, while a company is open.
  ''' </summary>
  Protected Overrides Sub OnRefreshToolbar()
    AttachCommon.SetAttachButtonsState(ConnectionManager, ActiveExplorer.CurrentFolder, ConnectionManager.Connected, _
      m_AttachButton, m_AttachPopup, m_AttachButtons, AddressOf AttachPopupClick)
  End Sub

  Protected Overrides Sub OnDatabaseStateChange()
    If ToolbarInitialized Then OnRefreshToolbar()
    MyBase.OnDatabaseStateChange()
  End Sub

  Protected Overrides Sub OnDeleteToolbar()
    If m_AttachButton IsNot Nothing Then RemoveHandler m_AttachButton.Click, AddressOf m_AttachButton_Click
    If m_AttachButtons IsNot Nothing Then
      For Each button As CommandBarButton In m_AttachButtons
        RemoveHandler button.Click, AddressOf AttachPopupClick
        AddInCommon.DisposeObject(button)
      Next
      m_AttachButtons.Clear()
    End If
    AddInCommon.DisposeObject(m_AttachButton)
    AddInCommon.DisposeObject(m_AttachPopup)
    m_AttachButton = Nothing
    m_AttachPopup = Nothing
  End Sub

End Class
