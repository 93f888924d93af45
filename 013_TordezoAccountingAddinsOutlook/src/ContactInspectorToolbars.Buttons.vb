Imports Microsoft.Office.Core

Partial Friend Class ContactInspectorToolbar

    ''' <summary>
    ''' Export of the open contact, its actions (by the records it is linked to) and its
    ''' association with a record: each a plain button that connects, and a popup shown once
    ''' connected.
    ''' </summary>
    Private Sub InitContactButtons(ByVal commandBar As CommandBar)
        ' The groups are added in the order export, actions, association; an exception in one
        ' skips the later groups and is shown in a modal dialog.
        Try
            m_ExportButtons = ContactCommon.CreateExportButtons(commandBar.Controls, ContactCommon.ContactWindowType.ContactInspector, m_ExportButton, m_ExportPopup, AddressOf ExportMainButtonClick)
            ' The action items follow the types stored in the open contact's user property, so
            ' they go stale when its links change, and ReinitializeActionButtons then rebuilds
            ' them.
            m_ActionButtons = ContactCommon.CreateActionsButton(commandBar.Controls, ContactCommon.GetTypesFromUserProperty(ActiveContact), m_ContactButtonAction, m_ContactPopupAction, False, AddressOf ContactButtonActionClick, AddressOf ActionButtonClick)
            m_AssociateButtons = ContactCommon.CreateAssociateButtons(commandBar.Controls, m_AssociateButton, m_AssociatePopup, AddressOf AssociateMainButtonClick, AddressOf AssociateButtonClick)
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.ApplicationModal Or MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
        End Try
    End Sub

    ''' <summary>
    ''' The contact's links may have changed (export, association): its actions are built again.
    ''' </summary>
    Private Sub ReinitializeActionButtons()
        Try
            ' Before the bar is built, the action button and popup are not there to rebuild.
            If Not ToolbarInitialized Then Exit Sub

            ContactCommon.ReleaseButtons(m_ActionButtons)
            ' Controls is 1-based and shrinks on each Delete, so the loop counts down: with 3
            ' items it deletes 3, 2, 1, whereas counting up would delete items 1 and 2 and then
            ' ask for item 3 when only one is left.
            For i As Integer = m_ContactPopupAction.Controls.Count To 1 Step -1
                m_ContactPopupAction.Controls(i).Delete()
            Next

            ' The same action button and popup are passed back, with the popup now empty, and
            ' their state is set from the connection as on the first build.
            m_ActionButtons = ContactCommon.CreateActionsButton(CommandBar.Controls, ContactCommon.GetTypesFromUserProperty(ActiveContact), m_ContactButtonAction, m_ContactPopupAction, False, AddressOf ContactButtonActionClick, AddressOf ActionButtonClick)
            ContactCommon.SetActionButtonsState(Me.ConnectionManager.Connected, m_ContactButtonAction, m_ContactPopupAction)
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.ApplicationModal Or MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
        End Try
    End Sub

    Protected Overrides Sub OnDeleteToolbar()
        If m_ExportButton IsNot Nothing Then RemoveHandler m_ExportButton.Click, AddressOf ExportMainButtonClick
        If m_ContactButtonAction IsNot Nothing Then RemoveHandler m_ContactButtonAction.Click, AddressOf ContactButtonActionClick
        If m_AssociateButton IsNot Nothing Then RemoveHandler m_AssociateButton.Click, AddressOf AssociateMainButtonClick

        ' The release order matches the explorer toolbar: the collections first, then the main
        ' buttons and popups, then the fields are cleared so the guards above skip a repeated
        ' call.
        ContactCommon.ReleaseButtons(m_ExportButtons)
        ContactCommon.ReleaseButtons(m_ActionButtons)
        ContactCommon.ReleaseButtons(m_AssociateButtons)
        m_ExportButtons = Nothing
        m_ActionButtons = Nothing
        m_AssociateButtons = Nothing

        AddInCommon.DisposeObject(m_ExportButton)
        AddInCommon.DisposeObject(m_ExportPopup)
        AddInCommon.DisposeObject(m_ContactButtonAction)
        AddInCommon.DisposeObject(m_ContactPopupAction)
        AddInCommon.DisposeObject(m_AssociateButton)
        AddInCommon.DisposeObject(m_AssociatePopup)
        m_ExportButton = Nothing
        m_ExportPopup = Nothing
        m_ContactButtonAction = Nothing
        m_ContactPopupAction = Nothing
        m_AssociateButton = Nothing
        m_AssociatePopup = Nothing
    End Sub

End Class
