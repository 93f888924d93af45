Imports Microsoft.Office.Core

Partial Friend NotInheritable Class ContactCommon

#Region "Import and Export Buttons"

    ''' <summary>
    ''' Builds the plain "Import contact" button (it connects) and the popup "Import contact from"
    ''' with one button per record type, which search the records and import them. Returns the
    ''' popup's buttons.
    ''' </summary>
    Friend Shared Function CreateImportButtons(ByVal controls As CommandBarControls, _
                                               ByRef importButton As CommandBarButton, _
                                               ByRef importPopup As CommandBarPopup, _
                                               ByVal importMainButtonClick As _CommandBarButtonEvents_ClickEventHandler) As ArrayList
        Try
            importButton = CType(controls.Add(MsoControlType.msoControlButton, , , , True), CommandBarButton)
            With importButton
                .Caption = Tordezo.Accounting.Foundation.Application.AppObject.GetText(AddInCommon.LanguageConstant.ImportContact, Nothing)
                .Tag = Guid.NewGuid().ToString
                .Visible = True
                .BeginGroup = True
            End With
            AddHandler importButton.Click, importMainButtonClick

            importPopup = CType(controls.Add(MsoControlType.msoControlPopup, , , , True), CommandBarPopup)
            With importPopup
                .Caption = Tordezo.Accounting.Foundation.Application.AppObject.GetText(AddInCommon.LanguageConstant.ImportContactFrom, Nothing)
                .Visible = False
                .BeginGroup = True
            End With

            Return CreateSubButtons(importPopup, ContactWindowType.ContactExplorer, AddressOf ImportSearchButtonClick, False)
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, AddInCommon.GetMessageTitle)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Builds the plain "Export contact" button (it connects) and the popup "Export contact to"
    ''' with one button per record type, which export the selected (explorer) or open
    ''' (inspector) contact as a new record. Returns the popup's buttons.
    ''' </summary>
    Friend Shared Function CreateExportButtons(ByVal controls As CommandBarControls, _
                                               ByVal windowType As ContactWindowType, _
                                               ByRef exportButton As CommandBarButton, _
                                               ByRef exportPopup As CommandBarPopup, _
                                               ByVal exportMainButtonClick As _CommandBarButtonEvents_ClickEventHandler) As ArrayList
        Try
            exportButton = CType(controls.Add(MsoControlType.msoControlButton, , , , True), CommandBarButton)
            With exportButton
                .Caption = Tordezo.Accounting.Foundation.Application.AppObject.GetText(AddInCommon.LanguageConstant.ExportContact, Nothing)
                .Tag = Guid.NewGuid().ToString
                .Visible = True
                .BeginGroup = True
            End With
            AddHandler exportButton.Click, exportMainButtonClick

            exportPopup = CType(controls.Add(MsoControlType.msoControlPopup, , , , True), CommandBarPopup)
            With exportPopup
                .Caption = Tordezo.Accounting.Foundation.Application.AppObject.GetText(AddInCommon.LanguageConstant.ExportContactTo, Nothing)
                .Visible = False
                .BeginGroup = True
            End With

            Return CreateSubButtons(exportPopup, windowType, AddressOf ExportButtonClick, True)
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, AddInCommon.GetMessageTitle)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Unwires and releases the buttons that CreateSubButtons, CreateActionsButton or
    ''' CreateAssociateButtons returned, and empties the list.
    ''' </summary>
    Friend Shared Sub ReleaseButtons(ByVal buttons As ArrayList)
        If buttons Is Nothing Then Exit Sub
        For Each button As CommandBarButton In buttons
            AddInCommon.DisposeObject(button)
        Next
        buttons.Clear()
    End Sub

#End Region

End Class
