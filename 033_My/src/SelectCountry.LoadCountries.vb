Imports RalleRix

Partial Class SelectCountry

  ''' <summary>
  ''' Fills the country list: every country the framework knows, by its name; the unknown country
  ''' (zero) is left out, since it stands for no selection.
  ''' </summary>
  Private Sub LoadCountries()
    Dim AppUtils As RalleRix.CUtils = Tordezo.Foundation.Application.AppObject.Utils
    For Each Country As DynaCountries In [Enum].GetValues(GetType(DynaCountries))
      If Country <> DynaCountries.dcUnknown Then
        Me.CountryComboBox.Items.Add(New CountryItem(AppUtils.GetCountryDesc(Country, Nothing), Country))
      End If
    Next
  End Sub

End Class
