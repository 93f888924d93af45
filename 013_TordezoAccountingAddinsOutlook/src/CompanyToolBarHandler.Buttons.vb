Imports Microsoft.Office.Core

Partial Friend Class CompanyToolBarHandler

    ' Adds the company buttons (open, close, attachment options, action wizard, about) to the
    ' toolbar and wires their clicks; SetCompanyButtonsState then enables them by connection.
    Private Sub InitCompanyButtons(ByVal commandBar As CommandBar)
        ' If adding any button throws, the message box shows the error and the remaining buttons
        ' are not created, while those already added keep their Click handlers; the Nothing checks
        ' in OnDeleteToolbar cover this partial state.
        Try
            ' The last argument sets BeginGroup, so a separator comes before Open, Attachment
            ' options and About, which gives three groups: Open with Close, Options with the
            ' action wizard, and About alone.
            m_OpenCompany = AddCompanyButton(commandBar, Tordezo.Accounting.Foundation.Application.AppObject.GetText(AddInCommon.LanguageConstant.OpenCompany, Nothing), True)
            AddHandler m_OpenCompany.Click, AddressOf m_OpenCompany_Click

            m_CloseCompany = AddCompanyButton(commandBar, Tordezo.Accounting.Foundation.Application.AppObject.GetText(AddInCommon.LanguageConstant.CloseCompany, Nothing), False)
            AddHandler m_CloseCompany.Click, AddressOf m_CloseCompany_Click

            m_AttachOptionButton = AddCompanyButton(commandBar, Tordezo.Accounting.Foundation.Application.AppObject.GetText(AddInCommon.LanguageConstant.OptionsCaption, Nothing), True)
            AddHandler m_AttachOptionButton.Click, AddressOf m_AttachOptionButton_Click

            m_ActionWizardButton = AddCompanyButton(commandBar, Tordezo.Accounting.Foundation.Application.AppObject.GetText(6931, Nothing), False)
            AddHandler m_ActionWizardButton.Click, AddressOf m_ActionWizardButton_Click

            m_AboutButton = AddCompanyButton(commandBar, Tordezo.Accounting.Foundation.Application.AppObject.GetText(3371, Nothing), True)
            AddHandler m_AboutButton.Click, AddressOf m_AboutButton_Click

            ' Runs only when all five buttons were created without an exception.
            SetCompanyButtonsState()
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
        End Try
    End Sub

    Private Function AddCompanyButton(ByVal commandBar As CommandBar, ByVal caption As String, ByVal beginGroup As Boolean) As CommandBarButton
        ' The fifth argument of Controls.Add is Temporary, so Office does not keep these buttons
        ' after it closes, and because Before is omitted each button is appended after the
        ' previous one. Assigning to the function name sets the return value.
        AddCompanyButton = CType(commandBar.Controls.Add(MsoControlType.msoControlButton, , , , True), CommandBarButton)
        With AddCompanyButton
            .Style = MsoButtonStyle.msoButtonCaption
            .Caption = caption
            .BeginGroup = beginGroup
            ' A tag of its own, since Office raises Click on every control sharing a tag.
            .Tag = System.Guid.NewGuid().ToString
            .Visible = True
        End With
    End Function

    ' The toolbar's buttons are gone: unwire and release them.
    Public Sub OnDeleteToolbar()
        Try
            ' Handlers are removed before the buttons are released, and a button that a failed
            ' InitCompanyButtons left as Nothing is skipped.
            If m_OpenCompany IsNot Nothing Then RemoveHandler m_OpenCompany.Click, AddressOf m_OpenCompany_Click
            If m_CloseCompany IsNot Nothing Then RemoveHandler m_CloseCompany.Click, AddressOf m_CloseCompany_Click
            If m_AttachOptionButton IsNot Nothing Then RemoveHandler m_AttachOptionButton.Click, AddressOf m_AttachOptionButton_Click
            If m_ActionWizardButton IsNot Nothing Then RemoveHandler m_ActionWizardButton.Click, AddressOf m_ActionWizardButton_Click
            If m_AboutButton IsNot Nothing Then RemoveHandler m_AboutButton.Click, AddressOf m_AboutButton_Click

            AddInCommon.DisposeObject(m_OpenCompany)
            AddInCommon.DisposeObject(m_CloseCompany)
            AddInCommon.DisposeObject(m_AttachOptionButton)
            AddInCommon.DisposeObject(m_ActionWizardButton)
            AddInCommon.DisposeObject(m_AboutButton)

            ' Clearing the fields makes a second call skip every RemoveHandler and pass Nothing to
            ' DisposeObject.
            m_OpenCompany = Nothing
            m_CloseCompany = Nothing
            m_AttachOptionButton = Nothing
            m_ActionWizardButton = Nothing
            m_AboutButton = Nothing
        Catch ex As Exception
            ' Errors are shown to the user rather than rethrown, so the caller goes on after a
            ' failure.
            MsgBox(ex.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
        End Try
    End Sub

End Class
