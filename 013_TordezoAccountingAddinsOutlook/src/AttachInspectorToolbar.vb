' Attach toolbar for a mail inspector window; the base captures the mail item and builds the
' command bar while it is constructed. Popup clicks use the application's active explorer, and the
' main button passes the popup and connection manager to AttachCommon. Errors in either handler
' are reported in a message box.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Outlook
Imports Tordezo.Accounting.Foundation.Addins.Outlook
Imports Tordezo.Accounting.Foundation

Partial Friend Class AttachInspectorToolbar
  Inherits AttachInspectorToolbarHandler

  Private m_AttachButtons As ArrayList
  Private m_AttachPopup As Microsoft.Office.Core.CommandBarPopup
  Private WithEvents m_AttachButton As Microsoft.Office.Core.CommandBarButton

#Region " Public interface "

  Public Sub New( _
    ByVal inspector As Inspector, _
    ByVal connectionManager As ConnectionManager)

    MyBase.New(inspector, connectionManager)

    ' The base constructor has already built the command bar by this point, so this list only
    ' exists after that build.
    m_AttachButtons = New ArrayList
  End Sub

#End Region

#Region " Event handlers "

  Private Sub AttachPopupClick( _
    ByVal ctrl As Microsoft.Office.Core.CommandBarButton, _
    ByRef CancelDefault As Boolean)

    Try
      ' An inspector has no explorer of its own, so the explorer is taken from the Outlook
      ' application.
      AttachCommon.HandleAttachButtonClick(ActiveInspector.Application.ActiveExplorer, ctrl)
    Catch e As Exception
      MsgBox(e.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
    End Try
  End Sub

  Private Sub m_AttachButton_Click( _
    ByVal Ctrl As Microsoft.Office.Core.CommandBarButton, _
    ByRef CancelDefault As Boolean)

    Try
      AttachCommon.HandleMainAttachButtonClick( _
        ConnectionManager, _
        m_AttachPopup, _
        Ctrl, _
        True)
    Catch e As Exception
      MsgBox(e.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
    End Try
  End Sub

#End Region

End Class
