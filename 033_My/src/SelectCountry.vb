' Dialog that lets the user pick a country, then runs the caller's Translator for that country
' against the stored connection string and reports whether it succeeded. The constructor resolves
' the country and preselects it. Display attaches the Translator only while the modal dialog is
' open, so its events can drive the progress bars and lock the inputs.
Imports Tordezo.Foundation
Imports RalleRix

Public Class SelectCountry

#Region " Fields "
  Private _result As Boolean
  Private _connectionString As String
  Private _country As DynaCountries
  Private WithEvents _translator As Translator
#End Region

  ''' <summary>
  ''' Returns False unless the OK handler's Translate call returned True.
  ''' </summary>
  Public Function Display(ByVal OwnerTranslator As Translator, ByVal Owner As System.Windows.Forms.IWin32Window) As Boolean

    Me._translator = OwnerTranslator

    If Owner Is Nothing Then
      Me.ShowDialog()
    Else
      Me.ShowDialog(Owner)
    End If

    ' Clearing the WithEvents field detaches its handlers from the caller's Translator.
    Me._translator = Nothing
    Return Me._result

  End Function

#Region " Private Methods "

  Private Sub SetDefaultCountry()

    Dim ComboItem As CountryItem

    ' Zero clears the selection; with no matching Value, the selection is left as it was.
    If Me._country = 0 Then
      Me.CountryComboBox.SelectedItem = Nothing
      Exit Sub
    End If

    For Each ComboItem In Me.CountryComboBox.Items
      If ComboItem.Value = Me._country Then
        Me.CountryComboBox.SelectedItem = ComboItem
        Exit For
      End If
    Next ComboItem

  End Sub

  Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click

    System.Windows.Forms.Application.DoEvents()
    ' The item's integer Value is cast back to DynaCountries, and Close waits until Translate
    ' returns.
    Me._result = Me._translator.Translate(Me._connectionString, CType(CType(Me.CountryComboBox.SelectedItem, CountryItem).Value, DynaCountries))
    Me.Close()
  End Sub

  Private Sub CancelCmdButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelCmdButton.Click
    Me._result = False
    Me.Close()
  End Sub

  Private Sub _translator_ProcessStart() Handles _translator.ProcessStart
    Me.ProgressMajor.Value = 0
    Me.ProgressMinor.Value = 0
    Me.ProgressLabel.Visible = True
    Me.ProgressMajor.Visible = True
    Me.ProgressMinor.Visible = True

    ' Disabling every input, Cancel included, blocks changes during the run; a disabled combo also
    ' stops SelectedIndexChanged from re-enabling OK.
    Me.CountryComboBox.Enabled = False
    Me.CountryLabel.Enabled = False
    Me.OKButton.Enabled = False
    Me.CancelCmdButton.Enabled = False

  End Sub

  Private Sub _translator_ProgressMajor(ByVal Percentage As Integer, ByVal CurrentTable As String, ByVal CurrentField As String) Handles _translator.ProgressMajor

    Me.ProgressMajor.Value = Percentage
    ' DoEvents handles pending messages so the bar repaints while the UI thread is busy.
    System.Windows.Forms.Application.DoEvents()

  End Sub

  Private Sub _translator_ProgressMinor(ByVal Percentage As Integer) Handles _translator.ProgressMinor

    Me.ProgressMinor.Value = Percentage
    System.Windows.Forms.Application.DoEvents()

  End Sub

  Private Sub SelectCountry_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Instances.Application.Utils.InitializeForm(Me, "Common")
    Me.Icon = My.Resources.AppIcon
  End Sub

  Private Sub SelectCountry_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
    ' Separator runs 20 pixels above the OK button, from x 12 to 20 pixels short of the form
    ' width.
    e.Graphics.DrawLine(Pens.DarkGray, 12, Me.OKButton.Top - 20, Me.Width - 20, Me.OKButton.Top - 20)

  End Sub

  Private Sub CountryComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CountryComboBox.SelectedIndexChanged
    If Me.CountryComboBox.Enabled AndAlso Not Me.OKButton.Enabled Then
      Me.OKButton.Enabled = True
    End If
  End Sub

#End Region

#Region "Construction"

  Public Sub New( _
    ByVal ConnectionString As String, _
    ByVal Country As DynaCountries)

    ' This call is required by the Windows Form Designer.
    Me.InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
    Me._result = False
    Me._connectionString = ConnectionString

    ' Zero means no country was given, so the current user's default is used.
    If Country = 0 Then
      Me._country = Utils.GetCurrentUserDefaultCountry
    Else
      Me._country = Country
    End If

    ' SetDefaultCountry searches the combo box items, so it runs after LoadCountries.
    Me.LoadCountries()
    Me.SetDefaultCountry()

  End Sub

#End Region

End Class
