Imports Microsoft.Office.Core

Partial Friend Class TaskExplorerToolbar

    ''' <summary>
    ''' The button that imports the open to-dos into the Tasks folder (after the question form).
    ''' </summary>
    Protected Overrides Sub OnInitializeToolbar(ByVal commandBar As CommandBar)
        m_ImportButton = CType(commandBar.Controls.Add(MsoControlType.msoControlButton, , , , True), CommandBarButton)
        With m_ImportButton
            .Style = MsoButtonStyle.msoButtonCaption
            .Caption = Tordezo.Accounting.Foundation.Application.AppObject.GetText(AddInCommon.LanguageConstant.ImportTaskCaption, Nothing)
            .Tag = System.Guid.NewGuid().ToString
            .BeginGroup = True
            .Visible = True
        End With
        AddHandler m_ImportButton.Click, AddressOf m_ImportButton_Click
    End Sub

End Class
