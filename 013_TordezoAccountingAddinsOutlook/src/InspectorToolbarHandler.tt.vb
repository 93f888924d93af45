' Keeps the inspector that a toolbar belongs to, exposes it to subclasses, and releases it after
' the base cleanup in Dispose. When the inspector closes, the base OnClose deletes the toolbar and
' raises Close so the owner can drop this handler.
Imports Microsoft.Office.Interop.Outlook
Imports Tordezo.Accounting.Foundation.Addins.Outlook

Friend MustInherit Class InspectorToolbarHandler
  Inherits ToolbarHandler

#Region " Data Members "

  Private WithEvents m_ActiveInspector As Microsoft.Office.Interop.Outlook.Inspector

#End Region

#Region " Public interface "

  Protected Sub New( _
    ByVal inspector As Microsoft.Office.Interop.Outlook.Inspector, _
    ByVal connectionManager As ConnectionManager)

    MyBase.New(connectionManager)

    WriteToTrace("InspectorToolbarHandler::New", InstanceGuid.ToString)

    Try
      ' Assigning the WithEvents field hooks the inspector's Close event.
      m_ActiveInspector = inspector
    Catch e As Exception
      MsgBox(e.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
    End Try
  End Sub

  Public ReadOnly Property ActiveInspector() As Microsoft.Office.Interop.Outlook.Inspector
    Get
      Return m_ActiveInspector
    End Get
  End Property

#End Region

#Region " IDisposable Members "

  Public Overrides Sub Dispose()
    MyBase.Dispose()

    ' Released only after the base has unhooked the connection events and disposed the company
    ' toolbar.
    DisposeObject(m_ActiveInspector)
  End Sub

#End Region

#Region " Event handlers "

  Private Sub m_ActiveInspector_Close() Handles m_ActiveInspector.Close
    WriteToTrace("ContactToolbarHandler::m_ActiveInspector_Close", InstanceGuid.ToString)
    MyBase.OnClose()
  End Sub

#End Region

End Class
