' Base for toolbars on an inspector showing a mail item. The constructor stores the item to hook
' its Open and Close events, then builds the command bar on the inspector's CommandBars. The
' item's Close runs the base OnClose, which deletes the toolbar and raises Close, and refresh does
' nothing.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Outlook

Friend MustInherit Class AttachInspectorToolbarHandler
  Inherits InspectorToolbarHandler

  Private WithEvents m_MailItem As Microsoft.Office.Interop.Outlook.MailItem

#Region " Public interface "

  Protected Sub New( _
    ByVal inspector As Microsoft.Office.Interop.Outlook.Inspector, _
    ByVal connectionManager As ConnectionManager)

    MyBase.New(inspector, connectionManager)

    Try
      ' If the current item is not a mail item, the conversion throws, the error is shown, and no
      ' command bar is built.
      m_MailItem = inspector.CurrentItem
      InitializeCommandBar(ActiveInspector.CommandBars)
    Catch e As Exception
      MsgBox(e.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
    End Try
  End Sub

#End Region

#Region " Event handlers "

  Private Sub m_MailItem_Open(ByRef Cancel As Boolean) Handles m_MailItem.Open
    WriteToTrace("AttachInspectorToolbarHandler::m_MailItem_Open", InstanceGuid.ToString)

  End Sub

#End Region

#Region " ToolbarButtons sub-class "

  Protected Overrides Sub OnRefreshToolbar()

  End Sub

#End Region

#Region " IDisposable Members "

  Public Overrides Sub Dispose()
    MyBase.Dispose()

    DisposeObject(m_MailItem)

    GC.SuppressFinalize(Me)
  End Sub

#End Region

  Private Sub m_MailItem_Close(ByRef Cancel As Boolean) Handles m_MailItem.Close
    WriteToTrace("AttachInspectorToolbarHandler::m_ContactItem_Close", InstanceGuid.ToString)
    MyBase.OnClose()
  End Sub
End Class
