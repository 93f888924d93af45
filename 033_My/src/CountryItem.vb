''' <summary>
''' Pairs display text with an integer code for one combo box entry; ToString returns the text so
''' the list shows it, while Value carries the code that SelectCountry casts to DynaCountries.
''' </summary>
Friend Class CountryItem

#Region " Construction "

  Public Sub New(ByVal Text As String, ByVal Value As Integer)
    Me._text = Text
    Me._value = Value
  End Sub

#End Region

#Region " Public Properties "

  Private _text As String
  Public Property Text() As String
    Get
      Return Me._text
    End Get
    Set(ByVal Value As String)
      Me._text = Value
    End Set
  End Property

  Private _value As Integer
  Public Property Value() As Integer
    Get
      Return Me._value
    End Get
    Set(ByVal Value As Integer)
      Me._value = Value
    End Set
  End Property

#End Region

#Region " Overloads Overrides "

  Public Overrides Function ToString() As String
    Return Me._text
  End Function

#End Region

End Class
