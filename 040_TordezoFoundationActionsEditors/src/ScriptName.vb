' Prompts the user for a name in a modal dialog and returns it to the caller. Display stores the
' caller's name, title, icon and resources, applies translated captions, then blocks in
' ShowDialog. OnLoad runs inside that call and copies the stored values into the text box and
' window. The OK handler rejects a blank entry; otherwise it records the entry and sets the flag
' that Display checks once the dialog closes.
Imports LormeVio.tagLanguage
Public Class ScriptName
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resource id for the blank-name warning, looked up under the "ScriptEditor" section.
    ''' </summary>
    Private Const LNG_YOU_MUST_ENTER_A_NAME = 308

    Private m_ok As Boolean
    Private m_name As String
    Private m_title As String
    Private m_clsResources As LormeVio.IResources
    Private m_appIcon As Icon

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub Translate()
        If Not m_clsResources Is Nothing Then
            Dim objLanguages As Languages = New Languages

            cmdOK.Text = objLanguages.GetText(1, m_clsResources)
            cmdCancel.Text = objLanguages.GetText(2, m_clsResources)
            Me.Text = objLanguages.GetText(315, m_clsResources)
            lblName.Text = objLanguages.GetText(315, m_clsResources)

            lblTitle.Text = objLanguages.GetText(313, m_clsResources)
            lblDescription.Text = objLanguages.GetText(314, m_clsResources)

        End If
    End Sub

    ''' <summary>
    ''' Returns True only when OK closes the dialog with a non-blank entry; after Cancel or closing
    ''' the window it returns False and Name keeps its value.
    ''' </summary>
    Public Function Display(ByRef Name As String, _
                            ByVal Resources As LormeVio.IResources, _
                            ByVal Title As String, _
                            ByVal AppIcon As Icon) As Boolean

        m_name = Name
        m_title = Title
        m_appIcon = AppIcon
        m_clsResources = Resources

        ' Runs before ShowDialog, so OnLoad later replaces the translated caption with Title.
        Translate()


        ShowDialog()

        If m_ok Then
            Name = m_name
            Display = True
        End If

    End Function

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' Only this check trims; the stored name keeps its spaces, so " a " comes back as typed.
        If Trim(txtName.Text) = vbNullString Then

            Dim strMessage As String = "You must enter a name."
            If Not m_clsResources Is Nothing Then
                strMessage = m_clsResources.GetString(LNG_YOU_MUST_ENTER_A_NAME, "ScriptEditor", Nothing)
            End If

            MessageBox.Show(strMessage, _
                            m_title, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Information)

        Else

            m_ok = True
            m_name = txtName.Text
            Close()

        End If

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Close()
    End Sub

    Protected Overloads Overrides Sub OnLoad(ByVal e As System.EventArgs)

        txtName.Text = m_name
        Icon = m_appIcon
        Me.Text = m_title

    End Sub

End Class
