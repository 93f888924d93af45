' Modal dialog for editing a panel's name. Display stores the panel and layout flag, shows the
' dialog, disposes it and reports whether OK saved. In the development environment or a system
' layout, the name is treated as a language tag, shown as resolved text and edited through the tag
' editor link; otherwise the raw name is edited directly.
Imports Tordezo.Foundation.Instances.Application

Public Class PanelProperties
    Inherits Tordezo.Core.TranslatableForm

#Region " Members "

    Private _panel As Panel
    Private _isSystemLayout As Boolean
    Private _langTag As String
    Private _saved As Boolean

#End Region

#Region " Methods "

    Friend Function Display(ByVal targetPanel As Panel, ByVal isSystemLayout As Boolean) As Boolean
        _panel = targetPanel
        _isSystemLayout = isSystemLayout
        ' Blocks until the dialog closes; _saved stays False unless OK saved the name.
        ShowDialog(Owner)
        Dispose()
        Return _saved
    End Function

    Public Function SaveInfo() As Boolean
        ' If the text still matches the tag's resolved text, the tag itself is kept; any other
        ' text replaces the name literally.
        If String.Compare(Foundation.Instances.Application.Languages.GetLangFromXML(_langTag, Nothing), NameTextBox.Text) = 0 Then
            '*** Name has not been changed ***
            _panel.Name = _langTag
        Else
            _panel.Name = NameTextBox.Text
        End If

        Return True
    End Function

#End Region

#Region " Method Utils "

    Private Sub PanelProperties_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Foundation.Instances.Application.Utils.InitializeForm(Me, "Common")

        NameLabel.Visible = Not (Foundation.Instances.Application.AppObject.IsDevEnv Or _isSystemLayout)
        NameLinkLabel.Visible = Not NameLabel.Visible

        If NameLabel.Visible Then
            '*** Set the name of the symbolic link ***
            NameTextBox.Text = _panel.Name
        Else
            '*** Retrieve the name from language DB ***
            _langTag = _panel.Name
            NameTextBox.Text = _panel.ParsedName
        End If
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        If SaveInfo() Then
            _saved = True
            Close()
        End If
    End Sub

    Private Sub NameLinkLabel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles NameLinkLabel.LinkClicked
        ' The text box is refreshed from the new tag, so SaveInfo sees a match and stores the tag
        ' rather than its text.
        _langTag = Foundation.Instances.Application.Languages.DisplayLangTagEditor(_langTag, Nothing)
        NameTextBox.Text = Foundation.Instances.Application.Languages.GetLangFromXML(_langTag, Nothing)
    End Sub

#End Region

End Class
