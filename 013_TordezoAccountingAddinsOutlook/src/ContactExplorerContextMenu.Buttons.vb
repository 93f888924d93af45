Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop.Outlook

Partial Friend Class ContactExplorerContextMenu

    ''' <summary>
    ''' On a contact or mail folder, adds to the context menu a Tordezo popup holding the export,
    ''' the actions of the selected contact (or of the mail's sender) and the association (the
    ''' database is connected, or this is not called).
    ''' </summary>
    Protected Overrides Sub OnInitialize(ByVal contextMenu As CommandBar)
        Dim folder As MAPIFolder = Nothing
        Dim contact As ContactItem

        Try
            ' Outlook shows a new context menu each time: the items of the last one are let go.
            OnDeleteToolbar()

            folder = ActiveExplorer.CurrentFolder
            If folder Is Nothing Then Exit Sub
            If folder.DefaultItemType <> OlItemType.olContactItem And folder.DefaultItemType <> OlItemType.olMailItem Then Exit Sub

            contact = GetSelectedContact(False)
            If contact Is Nothing Then Exit Sub

            ChangingBar(contextMenu, False)

            m_TordezoButton = AddInCommon.CreateTordezoPopupButton(contextMenu, AddInCommon.TordezoContextMenuTag)

            If folder.DefaultItemType = OlItemType.olContactItem Then
                m_ExportButtons = ContactCommon.CreateExportButtons(m_TordezoButton.Controls, ContactCommon.ContactWindowType.ContactExplorer, m_ExportButton, m_ExportPopup, AddressOf ExportMainButtonClick)
                ContactCommon.SetContactButtonsState(ConnectionManager.Connected, Nothing, m_ExportPopup, Nothing, m_ExportButton)
            End If

            m_ActionButtons = ContactCommon.CreateActionsButton(m_TordezoButton.Controls, ContactCommon.GetTypesFromUserProperty(contact), m_ContactButtonAction, m_ContactPopupAction, True, AddressOf ContactButtonActionClick, AddressOf ActionButtonClick)
            ContactCommon.SetActionButtonsState(ConnectionManager.Connected, m_ContactButtonAction, m_ContactPopupAction)

            m_AssociateButtons = ContactCommon.CreateAssociateButtons(m_TordezoButton.Controls, m_AssociateButton, m_AssociatePopup, AddressOf AssociateMainButtonClick, AddressOf AssociateButtonClick)
            ContactCommon.SetAssociateButtonsState(ConnectionManager.Connected, m_AssociateButton, m_AssociatePopup)

            ChangingBar(contextMenu, True)
        Catch ex As System.Exception
            MsgBox(ex.ToString, MsgBoxStyle.ApplicationModal Or MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
        Finally
            AddInCommon.DisposeObject(folder)
        End Try
    End Sub

End Class
