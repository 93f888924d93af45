' Modal login form that takes a user name and password, checks them with an authenticated request
' to a configured web service, and keeps them once accepted. Display pre-fills the upper-cased
' user name, shows the dialog and reports whether OK stored credentials; Cancel closes without
' storing any. Captions come from the application text table on load.
Imports System.Net
Imports Tordezo.Foundation.Instances

Public Class Login

    Private _credentials As NetworkCredential
    Private _startUserName As String

    ''' <summary>
    ''' userName must not be Nothing, since ToUpper is called on it before the form opens.
    ''' </summary>
    Friend Function Display(ByVal userName As String) As Boolean
        Me._startUserName = userName.ToUpper
        Me.ShowDialog()

        Dim result As Boolean
        ' Credentials are set only after IsLoginValid succeeds, so closing any other way returns
        ' False.
        If Me._credentials IsNot Nothing Then
            result = True
        End If

        Return result
    End Function

#Region "Implementation"
    Private Sub Login_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadInfo()
        SetCaptions()
    End Sub

    Friend ReadOnly Property Authentification() As NetworkCredential
        Get
            Return Me._credentials
        End Get
    End Property

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        Try
            ' Blank fields are rejected before any web request is sent, and the form stays open.
            If String.IsNullOrEmpty(Me.UsernameTextBox.Text) Then
                MsgBox(Core.PhoenixApplication.GetText(Common.Lang.EmptyUserName, Nothing), MsgBoxStyle.Information, Application.Title)
            ElseIf String.IsNullOrEmpty(Me.PasswordTextBox.Text) Then
                MsgBox(Core.PhoenixApplication.GetText(Common.Lang.EmptyPassword, Nothing), MsgBoxStyle.Information, Application.Title)
            Else
                If IsLoginValid() Then
                    Me._credentials = New System.Net.NetworkCredential(Me.UsernameTextBox.Text, Me.PasswordTextBox.Text)
                    Me.Close()
                End If
            End If
        Catch ex As Exception
            Common.DisplayErrorMessage(ex.ToString(), MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub
#End Region

#Region "Methods"
    Private Sub SetCaptions()
        Me.Text = Core.PhoenixApplication.GetText(Common.Lang.LoginTitle, Nothing) 'Fenetre de login Livres 7a
        Me.UsernameLabel.Text = Core.PhoenixApplication.GetText(Common.Lang.UsernameCaption, Nothing) 'Nom d'utilisateur
        Me.PasswordLabel.Text = Core.PhoenixApplication.GetText(Common.Lang.PasswordCaption, Nothing) 'Mot de passe

    End Sub

    Private Sub LoadInfo()
        Me.UsernameTextBox.Text = Me._startUserName
    End Sub

    Private Function IsLoginValid() As Boolean
        Dim result As Boolean

        Try
            ' Success only means GetResponse did not throw; a rejected login or network error
            ' shows the exception and returns False.
            Dim request As System.Net.WebRequest = WebRequest.Create(My.Settings.Tordezo_Accounting_Payroll_WSObtainInfo_Annuaire)
            request.PreAuthenticate = True

            Dim response As WebResponse
            Dim myNetworkCredential As New NetworkCredential(Me.UsernameTextBox.Text, Me.PasswordTextBox.Text)
            request.Credentials = myNetworkCredential
            response = request.GetResponse()
            response.Close()

            result = True

        Catch ex As Exception
            Common.DisplayErrorMessage(ex.ToString)
            result = False

        End Try
        Return result
    End Function

#End Region

    Private Sub UsernameTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles UsernameTextBox.LostFocus
        ' Upper-cases the typed name to match the upper-cased start name.
        Me.UsernameTextBox.Text = Me.UsernameTextBox.Text.ToUpper
    End Sub
End Class
