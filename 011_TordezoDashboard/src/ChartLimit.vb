' Holds one chart limit, a start and end value with a level, and writes it to or reads it from the
' attributes of an XML element. Both directions switch the thread culture to invariant while
' converting, so the numbers are written and parsed the same way whatever culture the machine
' uses.
Imports System.Globalization
Imports System.Threading
Imports System.Xml

Public Class ChartLimit

#Region ". Fields .      "

	Private _start As Double
	Private _end As Double
	Private _level As LimitLevel

#End Region

#Region ". Construction . "

	Public Sub New()
	End Sub

#End Region

#Region ". Properties .   "

	Public Property LimitStart() As Double
		Get
			Return _start
		End Get
		Set(value As Double)
			_start = value
		End Set
	End Property

	Public Property LimitEnd() As Double
		Get
			Return _end
		End Get
		Set(value As Double)
			_end = value
		End Set
	End Property

	Public Property Level() As LimitLevel
		Get
			Return _level
		End Get
		Set(value As LimitLevel)
			_level = value
		End Set
	End Property

#End Region

#Region ". Public Methods    .  "

	''' <summary>
	''' Fills Start, End and Level on the given element and returns it; Level is written as the
	''' enum's integer value, and the caller's culture is put back afterwards.
	''' </summary>
	Public Function Serialize(ByVal element As XmlElement) As XmlElement
		Dim ci As CultureInfo = Thread.CurrentThread.CurrentCulture
		Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
		With element
			.SetAttribute("Start", CStr(_start))
			.SetAttribute("End", CStr(_end))
			.SetAttribute("Level", CStr(CInt(_level)))
		End With
		Thread.CurrentThread.CurrentCulture = ci
		Return element
	End Function

	''' <summary>
	''' Attributes other than Start, End and Level are ignored, and a missing one leaves its field
	''' unchanged; a value that fails to convert throws only after Finally has restored the culture.
	''' </summary>
	Public Function Deserialize(ByVal element As XmlElement) As Boolean
		Dim ci As CultureInfo = Thread.CurrentThread.CurrentCulture
		Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
		Try
			For Each attribute As XmlAttribute In element.Attributes
				Select Case attribute.Name
					Case "Start"
						_start = CDbl(attribute.Value)
					Case "End"
						_end = CDbl(attribute.Value)
					Case "Level"
						_level = CType(CInt(attribute.Value), LimitLevel)
				End Select
			Next
		Finally
			Thread.CurrentThread.CurrentCulture = ci
		End Try
		Return True
	End Function

#End Region

End Class
