''' <summary>
''' Localized yes/no prompt: when the form loads, its title comes from the cached GetMessageTitle,
''' and the question label, the "don't ask again" check box and both buttons get their captions from
''' GetText using the ImportTask text IDs.
''' </summary>
Class AskQuestion

    #Region "Form Control's Caption"
    Private Sub InitFormControlsCaptions()
        Me.Text = GetMessageTitle()    
        Me.lblQuestion.Text = Tordezo.Accounting.Foundation.Application.AppObject.GetText(LanguageConstant.ImportTaskQuestion)
        Me.chkDontAskAgain.Text = Tordezo.Accounting.Foundation.Application.AppObject.GetText(LanguageConstant.ImportTaskDontAsk)
        Me.cmdYes.Text = Tordezo.Accounting.Foundation.Application.AppObject.GetText(LanguageConstant.ImportTaskYes)
        Me.cmdNo.Text = Tordezo.Accounting.Foundation.Application.AppObject.GetText(LanguageConstant.ImportTaskNo)
    End Sub
    #End Region

    Private Sub AskQuestion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitFormControlsCaptions()
    End Sub


End Class
