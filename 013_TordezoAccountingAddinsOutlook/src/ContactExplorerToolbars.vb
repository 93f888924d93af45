' Keeps the import and export popups on the contacts explorer toolbar in step with the database
' connection. Once the toolbar is built, connection changes re-enable or disable its four
' controls. Each top-level button click connects first, refreshes the controls and then opens its
' popup.
Imports Microsoft.Office.Core
Imports System.Windows.Forms

Partial Friend Class ContactExplorerToolbar
    Inherits ExplorerToolbarHandler

    Private m_ImportPopup As CommandBarPopup
    Private m_ExportPopup As CommandBarPopup
    Private m_ImportButton As CommandBarButton
    Private m_ExportButton As CommandBarButton

    Private m_ExportButtons As ArrayList
    Private m_ImportButtons As ArrayList

    Public Sub New(ByVal explorer As Microsoft.Office.Interop.Outlook.Explorer, ByVal connectionManager As ConnectionManager)
        MyBase.New(explorer, connectionManager, ExplorerToolbarHandler.ExplorerType.Contacts)
    End Sub

    Protected Overrides Sub OnDatabaseStateChange()
        Try
            If Me.ToolbarInitialized Then
                ' State is set only when all four controls exist, because SetContactButtonsState
                ' receives all of them. The base handler still runs either way once the toolbar is
                ' initialized.
                If (Not (m_ImportPopup Is Nothing) And Not (m_ExportPopup Is Nothing) And Not (m_ImportButton Is Nothing) And Not (m_ExportButton Is Nothing)) Then
                    ContactCommon.SetContactButtonsState(Me.ConnectionManager.Connected, m_ImportPopup, m_ExportPopup, m_ImportButton, m_ExportButton)
                End If
                MyBase.OnDatabaseStateChange()
            End If

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.ApplicationModal Or MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
        End Try
    End Sub

    ''' <summary>
    ''' Building the controls is handed to InitContactButtons, using the bar supplied by the base
    ''' class.
    ''' </summary>
    Protected Overrides Sub OnInitializeToolbar(ByVal CommandBar As Microsoft.Office.Core.CommandBar)
        InitContactButtons(CommandBar)
    End Sub

    Private Sub m_ExportButton_Click(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean)
        Try
            If Me.ConnectionManager.Connect(False, True) Then
                ContactCommon.SetContactButtonsState(Me.ConnectionManager.Connected, m_ImportPopup, m_ExportPopup, m_ImportButton, m_ExportButton)
                ' Execute opens the popup's menu; it is reached only when Connect returns True.
                m_ExportPopup.Execute()
            End If

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.ApplicationModal Or MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
        End Try
    End Sub

    Private Sub m_ImportButton_Click(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean)
        Try
            If Me.ConnectionManager.Connect(False, True) Then
                ContactCommon.SetContactButtonsState(Me.ConnectionManager.Connected, m_ImportPopup, m_ExportPopup, m_ImportButton, m_ExportButton)
                m_ImportPopup.Execute()
            End If

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.ApplicationModal Or MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
        End Try
    End Sub


    ''' <summary>
    ''' Left empty; in this class, button state is set only by OnDatabaseStateChange and the click
    ''' handlers.
    ''' </summary>
    Protected Overrides Sub OnRefreshToolbar()
        'Nothing to do.
    End Sub

End Class
