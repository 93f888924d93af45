Imports Microsoft.Office.Core

Partial Friend Class ContactExplorerToolbar

    ''' <summary>
    ''' Import (from customers, suppliers, employees, contacts) and export (as a new record) of
    ''' contacts: each a plain button that connects, and a popup shown once connected.
    ''' </summary>
    Private Sub InitContactButtons(ByVal commandBar As CommandBar)
        ' Each Create call adds a group of controls to the bar and returns the collection that
        ' OnDeleteToolbar hands to ReleaseButtons; the AddressOf handler is the Click handler that
        ' OnDeleteToolbar removes again.
        Try
            m_ImportButtons = ContactCommon.CreateImportButtons(commandBar.Controls, m_ImportButton, m_ImportPopup, AddressOf m_ImportButton_Click)
            m_ExportButtons = ContactCommon.CreateExportButtons(commandBar.Controls, ContactCommon.ContactWindowType.ContactExplorer, m_ExportButton, m_ExportPopup, AddressOf m_ExportButton_Click)
        Catch ex As Exception
            ' A failure in the import group skips the export group; the error is shown in a modal
            ' dialog rather than passed to the caller.
            MsgBox(ex.ToString, MsgBoxStyle.ApplicationModal Or MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
        End Try
    End Sub

    Protected Overrides Sub OnDeleteToolbar()
        ' The handlers come off first, while the fields still hold the buttons; the fields are
        ' cleared after release, so a second call finds them Nothing and skips these guards.
        If m_ImportButton IsNot Nothing Then RemoveHandler m_ImportButton.Click, AddressOf m_ImportButton_Click
        If m_ExportButton IsNot Nothing Then RemoveHandler m_ExportButton.Click, AddressOf m_ExportButton_Click

        ContactCommon.ReleaseButtons(m_ImportButtons)
        ContactCommon.ReleaseButtons(m_ExportButtons)
        m_ImportButtons = Nothing
        m_ExportButtons = Nothing

        AddInCommon.DisposeObject(m_ImportButton)
        AddInCommon.DisposeObject(m_ImportPopup)
        AddInCommon.DisposeObject(m_ExportButton)
        AddInCommon.DisposeObject(m_ExportPopup)
        m_ImportButton = Nothing
        m_ImportPopup = Nothing
        m_ExportButton = Nothing
        m_ExportPopup = Nothing
    End Sub

End Class
