' Adds contact popups to an Outlook explorer's context menu and sends their clicks to
' ContactCommon, which acts on the selected contact. Each top-level click first asks the
' ConnectionManager to connect. Only if that succeeds does it refresh the enabled state of the
' matching popup and button from the Connected flag. Item clicks take the target contact from the
' selection: a selected contact is used directly, and a single selected mail is matched to a
' contact by its sender's full name. OnDeleteToolbar releases every CommandBar object the menu
' holds, and Dispose runs it before the base disposal.
Imports Microsoft.Office.Core

Partial Friend Class ContactExplorerContextMenu
    Inherits ExplorerContextMenuHandler

    Private m_TordezoButton As CommandBarPopup

    Private m_ExportButton As CommandBarButton
    Private m_ExportPopup As CommandBarPopup

    Private m_ContactButtonAction As CommandBarButton
    Private m_ContactPopupAction As CommandBarPopup

    Private m_AssociatePopup As CommandBarPopup
    Private m_AssociateButton As CommandBarButton

    Private m_ExportButtons As ArrayList
    Private m_ActionButtons As ArrayList
    Private m_AssociateButtons As ArrayList

    Public Sub New(ByVal explorer As Microsoft.Office.Interop.Outlook.Explorer, ByVal connectionManager As ConnectionManager)
        MyBase.New(explorer, connectionManager)
    End Sub

    ''' <summary>
    ''' Only the export pair is refreshed; Nothing is passed for the import popup and button, which
    ''' this menu has no fields for.
    ''' </summary>
    Private Sub ExportMainButtonClick(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean)
        Try
            If Me.ConnectionManager.Connect(False, True) Then
                ContactCommon.SetContactButtonsState(Me.ConnectionManager.Connected, Nothing, m_ExportPopup, Nothing, m_ExportButton)
            End If

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.ApplicationModal Or MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
        End Try
    End Sub

    Private Sub AssociateMainButtonClick(ByVal ctrl As Microsoft.Office.Core.CommandBarButton, ByRef CancelDefault As Boolean)
        Try
            If Me.ConnectionManager.Connect(False, True) Then
                ContactCommon.SetAssociateButtonsState(Me.ConnectionManager.Connected, m_AssociateButton, m_AssociatePopup)
            End If

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.ApplicationModal Or MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
        End Try
    End Sub

    ''' <summary>
    ''' Associate entries pass associate=False, so any selected contact qualifies, whether or not it
    ''' already has types in its user property.
    ''' </summary>
    Private Sub AssociateButtonClick(ByVal ctrl As Microsoft.Office.Core.CommandBarButton, ByRef CancelDefault As Boolean)
        Try
            ContactCommon.HandleAssociateButtonClick(ctrl, GetSelectedContact(False))

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.ApplicationModal Or MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
        End Try
    End Sub

    Private Sub ContactButtonActionClick(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean)
        Try

            If Me.ConnectionManager.Connect(False, True) Then
                ContactCommon.SetActionButtonsState(Me.ConnectionManager.Connected, m_ContactButtonAction, m_ContactPopupAction)
            End If

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.ApplicationModal Or MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
        End Try
    End Sub

    ''' <summary>
    ''' Action entries pass associate=True, so a selected contact reaches HandleActionButtonClick
    ''' only when GetTypesFromUserProperty finds at least one type; otherwise Nothing is passed.
    ''' </summary>
    Private Sub ActionButtonClick(ByVal ctrl As Microsoft.Office.Core.CommandBarButton, ByRef CancelDefault As Boolean)
        Try

            ContactCommon.HandleActionButtonClick(ctrl, GetSelectedContact(True))

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.ApplicationModal Or MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the default Contacts folder entry whose FullName equals the single selected mail's
    ''' sender name. It returns Nothing when the selection cannot be read, when it holds anything
    ''' other than exactly one mail, or when no contact matches.
    ''' </summary>
    Private Function GetContactFromMail() As Microsoft.Office.Interop.Outlook.ContactItem
        Dim contactItem As Microsoft.Office.Interop.Outlook.ContactItem = Nothing
        Try
            Dim senderCount As Integer
            Try
                ' This read only tests whether the selection is reachable; if it fails, Nothing is
                ' returned quietly, with no message box.
                senderCount = ActiveExplorer.Selection.Count
            Catch
                contactItem = Nothing
                'Something is wrong, the object may not exist
                Return contactItem
            End Try

            If ActiveExplorer.Selection.Count = 1 AndAlso TypeOf ActiveExplorer.Selection.Item(1) Is Microsoft.Office.Interop.Outlook.MailItem Then
                Dim mail As Microsoft.Office.Interop.Outlook.MailItem = ActiveExplorer.Selection.Item(1)

                Dim ofNameSpace As Microsoft.Office.Interop.Outlook.NameSpace = AddIn.OutlookApplication.GetNamespace("MAPI")
                If Not ofNameSpace Is Nothing Then
                    Dim ofContactFolder As Microsoft.Office.Interop.Outlook.MAPIFolder = ofNameSpace.GetDefaultFolder(Microsoft.Office.Interop.Outlook.OlDefaultFolders.olFolderContacts)
                    If Not ofContactFolder Is Nothing Then
                        ' Single quotes are doubled so they stay inside the quoted filter: a
                        ' sender named A'B gives [FullName]='A''B'. Find returns the first match,
                        ' so duplicate full names resolve to one contact.
                        contactItem = ofContactFolder.Items.Find("[FullName]='" & AddInCommon.GetSafeSenderName(mail).Replace("'", "''") & "'")
                    End If
                    ' The folder, namespace and mail are released here, but the found contact is
                    ' returned unreleased for the caller to use.
                    AddInCommon.DisposeObject(ofContactFolder)
                End If
                AddInCommon.DisposeObject(ofNameSpace)
                AddInCommon.DisposeObject(mail)
            End If

        Catch ex As System.Exception
            MsgBox(ex.ToString, MsgBoxStyle.ApplicationModal Or MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)

        End Try
        Return contactItem
    End Function


    ''' <summary>
    ''' With associate True, a selected contact is returned only if its user property holds at least
    ''' one type; with False, any selected contact is returned. A selected mail goes to
    ''' GetContactFromMail whatever the flag is.
    ''' </summary>
    Private Function GetSelectedContact(ByVal associate As Boolean) As Microsoft.Office.Interop.Outlook.ContactItem
        Dim contactItem As Microsoft.Office.Interop.Outlook.ContactItem = Nothing
        Dim currentContactItem As Microsoft.Office.Interop.Outlook.ContactItem
        Try
            Dim senderCount As Integer
            Try
                senderCount = ActiveExplorer.Selection.Count
            Catch
                contactItem = Nothing
                'Something is wrong, the object may not exist
                Return contactItem
            End Try

            If Not ActiveExplorer Is Nothing Then
                If ActiveExplorer.Selection.Count = 1 Then
                    If TypeOf ActiveExplorer.Selection.Item(1) Is Microsoft.Office.Interop.Outlook.ContactItem Then
                        currentContactItem = ActiveExplorer.Selection.Item(1)

                        If Not currentContactItem Is Nothing Then
                            If associate Then
                                Dim types As Collection = ContactCommon.GetTypesFromUserProperty(currentContactItem)
                                If types.Count > 0 Then
                                    contactItem = currentContactItem
                                End If
                            Else
                                contactItem = currentContactItem
                            End If

                        End If

                    ElseIf TypeOf ActiveExplorer.Selection.Item(1) Is Microsoft.Office.Interop.Outlook.MailItem Then
                        contactItem = GetContactFromMail()
                    End If

                End If

            End If

        Catch ex As System.Exception
            ' Any failure is reported and yields Nothing, so the click handlers then receive
            ' Nothing as the contact.
            MsgBox(ex.ToString, MsgBoxStyle.ApplicationModal Or MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
            contactItem = Nothing
        End Try
        Return contactItem
    End Function

    ''' <summary>
    ''' Releases the buttons in all three lists, clears the lists and drops them, then releases the
    ''' individual popups and buttons. Because the lists are set to Nothing, a repeated call skips
    ''' the loops.
    ''' </summary>
    Protected Overrides Sub OnDeleteToolbar()
        AddInCommon.WriteToTrace("ContactExplorerContextMenu::OnDeleteToolbar", Me.InstanceGuid)

        If Not m_ExportButtons Is Nothing Then
            Dim exportButton As CommandBarButton
            For Each exportButton In m_ExportButtons
                AddInCommon.DisposeObject(exportButton)
            Next
            m_ExportButtons.Clear()
        End If
        m_ExportButtons = Nothing

        If Not m_ActionButtons Is Nothing Then
            Dim actionButton As CommandBarButton
            For Each actionButton In m_ActionButtons
                AddInCommon.DisposeObject(actionButton)
            Next
            m_ActionButtons.Clear()
        End If
        m_ActionButtons = Nothing

        If Not m_AssociateButtons Is Nothing Then
            Dim associateButton As CommandBarButton
            For Each associateButton In m_AssociateButtons
                AddInCommon.DisposeObject(associateButton)
            Next
            m_AssociateButtons.Clear()
        End If
        m_AssociateButtons = Nothing

        AddInCommon.DisposeObject(m_TordezoButton)
        AddInCommon.DisposeObject(m_ExportPopup)
        AddInCommon.DisposeObject(m_ExportButton)

        AddInCommon.DisposeObject(m_ContactButtonAction)
        AddInCommon.DisposeObject(m_ContactPopupAction)

        AddInCommon.DisposeObject(m_AssociatePopup)
        AddInCommon.DisposeObject(m_AssociateButton)
    End Sub

    Public Overrides Sub Dispose()
        ' Toolbar objects are released before the base class disposes.
        OnDeleteToolbar()
        MyBase.Dispose()
    End Sub

End Class
