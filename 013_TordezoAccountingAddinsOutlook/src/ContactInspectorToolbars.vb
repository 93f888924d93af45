' Contact inspector toolbar that offers export, action and associate popups for the open contact.
' Each top-level button connects through the ConnectionManager, refreshes its own popup and button
' from the Connected flag, then opens the popup with Execute; nothing opens if Connect returns
' False. Item clicks hand the inspector's current item to ContactCommon. Once the toolbar is
' built, connection changes refresh all three groups, and a toolbar refresh is passed to
' ReinitializeActionButtons.
Imports Microsoft.Office.Core
Imports System.Windows.Forms

Partial Friend Class ContactInspectorToolbar

    Inherits ContactInspectorToolbarHandler

    Private m_ExportPopup As CommandBarPopup

    'Action Buttons
    Private m_ContactButtonAction As CommandBarButton
    Private m_ContactPopupAction As CommandBarPopup

    'Export Buttons
    Private m_ExportButton As CommandBarButton

    'Associate Buttons
    Private m_AssociatePopup As CommandBarPopup
    Private m_AssociateButton As CommandBarButton


    Private m_ExportButtons As ArrayList
    Private m_ActionButtons As ArrayList
    Private m_AssociateButtons As ArrayList

    Public Sub New(ByVal inspector As Microsoft.Office.Interop.Outlook.Inspector, ByVal connectionManager As ConnectionManager)
        MyBase.New(inspector, connectionManager)
    End Sub


    ''' <summary>
    ''' All three top-level buttons follow the same steps: connect, refresh this group's state, then
    ''' open its popup.
    ''' </summary>
    Private Sub AssociateMainButtonClick(ByVal ctrl As Microsoft.Office.Core.CommandBarButton, ByRef CancelDefault As Boolean)
        Try
            If Me.ConnectionManager.Connect(False, True) Then
                ContactCommon.SetAssociateButtonsState(Me.ConnectionManager.Connected, m_AssociateButton, m_AssociatePopup)
                m_AssociatePopup.Execute()
            End If
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.ApplicationModal Or MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
        End Try
    End Sub

    Private Sub AssociateButtonClick(ByVal ctrl As Microsoft.Office.Core.CommandBarButton, ByRef CancelDefault As Boolean)
        Try
            ' Passes ActiveInspector.CurrentItem rather than ActiveContact, so the item is read
            ' from the inspector at click time. Unlike the explorer menu, no check of the
            ' contact's user-property types is made here.
            ContactCommon.HandleAssociateButtonClick(ctrl, ActiveInspector.CurrentItem)
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.ApplicationModal Or MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
        End Try
    End Sub


    Private Sub ActionButtonClick(ByVal ctrl As Microsoft.Office.Core.CommandBarButton, ByRef CancelDefault As Boolean)
        Try
            ContactCommon.HandleActionButtonClick(ctrl, ActiveInspector.CurrentItem)
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.ApplicationModal Or MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
        End Try
    End Sub

    Private Sub ExportMainButtonClick(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean)
        Try
            If Me.ConnectionManager.Connect(False, True) Then
                ' Nothing is passed for the import controls because this toolbar has no import
                ' popup or button.
                ContactCommon.SetContactButtonsState(Me.ConnectionManager.Connected, Nothing, m_ExportPopup, Nothing, m_ExportButton)
                m_ExportPopup.Execute()
            End If
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.ApplicationModal Or MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
        End Try
    End Sub

    Private Sub ContactButtonActionClick(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean)
        Try
            If Me.ConnectionManager.Connect(False, True) Then
                ContactCommon.SetActionButtonsState(Me.ConnectionManager.Connected, m_ContactButtonAction, m_ContactPopupAction)
                m_ContactPopupAction.Execute()
            End If
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.ApplicationModal Or MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
        End Try
    End Sub

    ''' <summary>
    ''' Skipped until the toolbar is initialized; after that, all three groups take the same
    ''' Connected flag before the base handler runs.
    ''' </summary>
    Protected Overrides Sub OnDatabaseStateChange()
        Try
            If Me.ToolbarInitialized Then
                ContactCommon.SetContactButtonsState(Me.ConnectionManager.Connected, Nothing, m_ExportPopup, Nothing, m_ExportButton)
                ContactCommon.SetActionButtonsState(Me.ConnectionManager.Connected, m_ContactButtonAction, m_ContactPopupAction)
                ContactCommon.SetAssociateButtonsState(Me.ConnectionManager.Connected, m_AssociateButton, m_AssociatePopup)
                MyBase.OnDatabaseStateChange()
            End If
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.ApplicationModal Or MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
        End Try
    End Sub

    ''' <summary>
    ''' Controls are created by InitContactButtons on the bar passed in by the base class.
    ''' </summary>
    Protected Overrides Sub OnInitializeToolbar(ByVal commandbar As Microsoft.Office.Core.CommandBar)
        InitContactButtons(commandbar)
    End Sub

    ''' <summary>
    ''' A toolbar refresh here is handled entirely by ReinitializeActionButtons.
    ''' </summary>
    Protected Overrides Sub OnRefreshToolbar()
        ReinitializeActionButtons()
    End Sub

End Class
