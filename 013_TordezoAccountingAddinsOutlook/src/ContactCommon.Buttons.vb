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
        Return CreateMainButtonAndPopup(controls, ContactWindowType.ContactExplorer, AddInCommon.LanguageConstant.ImportContact, _
                                        AddInCommon.LanguageConstant.ImportContactFrom, importButton, importPopup, _
                                        importMainButtonClick, AddressOf ImportSearchButtonClick, False)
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
        Return CreateMainButtonAndPopup(controls, windowType, AddInCommon.LanguageConstant.ExportContact, _
                                        AddInCommon.LanguageConstant.ExportContactTo, exportButton, exportPopup, _
                                        exportMainButtonClick, AddressOf ExportButtonClick, True)
    End Function

    ''' <summary>
    ''' The main button, wired to mainButtonClick, and the hidden popup whose sub-buttons
    ''' (CreateSubButtons with subButtonClick) it returns.
    ''' </summary>
    Private Shared Function CreateMainButtonAndPopup(ByVal controls As CommandBarControls, _
                                                     ByVal windowType As ContactWindowType, _
                                                     ByVal buttonCaption As AddInCommon.LanguageConstant, _
                                                     ByVal popupCaption As AddInCommon.LanguageConstant, _
                                                     ByRef mainButton As CommandBarButton, _
                                                     ByRef popup As CommandBarPopup, _
                                                     ByVal mainButtonClick As _CommandBarButtonEvents_ClickEventHandler, _
                                                     ByVal subButtonClick As _CommandBarButtonEvents_ClickEventHandler, _
                                                     ByVal singular As Boolean) As ArrayList
        Try
            mainButton = CType(controls.Add(MsoControlType.msoControlButton, , , , True), CommandBarButton)
            With mainButton
                .Caption = Tordezo.Accounting.Foundation.Application.AppObject.GetText(buttonCaption, Nothing)
                .Tag = Guid.NewGuid().ToString
                .Visible = True
                .BeginGroup = True
            End With
            AddHandler mainButton.Click, mainButtonClick

            popup = CType(controls.Add(MsoControlType.msoControlPopup, , , , True), CommandBarPopup)
            With popup
                .Caption = Tordezo.Accounting.Foundation.Application.AppObject.GetText(popupCaption, Nothing)
                .Visible = False
                .BeginGroup = True
            End With

            Return CreateSubButtons(popup, windowType, subButtonClick, singular)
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
