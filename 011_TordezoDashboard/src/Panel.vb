' Holds a panel's name, alarm level and indicators, and shows them through a hosting window that
' Attach sets up. A timer drives blinking: StartBlink creates it, each tick swaps the window icon
' between the flag for no level and the flag for the panel's level, and StopBlink drops the timer
' and restores the level flag. BlinkStatusChanged reports both changes. Serialize and Deserialize
' write and read the name, level and indicators as XML. Close stops blinking, detaches the
' indicators, disposes the window's controls and releases the window.
Imports System.Xml
Imports Tordezo.Foundation.Instances.Application

Public Class Panel

#Region " Constant Members "

    ''' <summary>
    ''' Timer interval in milliseconds. Each tick flips the icon, so one full blank-and-shown cycle
    ''' of the flag takes two intervals.
    ''' </summary>
    Private Const BlinkTimerInterval As Integer = 500

#End Region

#Region " Events Raised "

    ''' <summary>
    ''' Raised with True when blinking starts and False when it stops, and only on a real change,
    ''' because both methods first check whether a timer exists.
    ''' </summary>
    Public Event BlinkStatusChanged(ByVal blinking As Boolean)

#End Region

#Region " Members "

    Private _name As String             'Name of the panel
    Private _level As LimitLevel        'Indicate the alarm level of the panel

    Private WithEvents _container As ControlsContainer   'Reference to the hosting window of the panel
    Private WithEvents _timer As Timer

    Private _indicators As New Indicators()         'The indicators

#End Region

#Region " Properties "

    Public ReadOnly Property Indicators() As Indicators
        Get
            Return _indicators
        End Get
    End Property

    Public Property Name() As String
        Get
            Return _name
        End Get
        Set(ByVal Value As String)
            _name = Value
            ' Keeps the window title in step with the name; before Attach there is no window, and
            ' Attach sets the title itself.
            If Not _container Is Nothing Then _container.Text = ParsedName
        End Set
    End Property
    Public ReadOnly Property ParsedName() As String
        Get
            ' The stored name can hold a language tag; it is resolved through the language lookup
            ' and then through dynamic-string parsing, so this is the displayed text while Name
            ' keeps the raw value.
            Return Foundation.Instances.Application.Utils.ParseDynamicString(Foundation.Instances.Application.Languages.GetLangFromXML(_name, Nothing), 0)
        End Get
    End Property

    ''' <summary>
    ''' Setting the level does not change the icon at once; the new flag appears on the next blink
    ''' tick or when StopBlink runs.
    ''' </summary>
    Public Property Level() As LimitLevel
        Get
            Return _level
        End Get
        Set(ByVal Value As LimitLevel)
            '*** Set the new level ***
            _level = Value
        End Set
    End Property

    ''' <summary>
    ''' The timer's existence is the blinking state; StopBlink sets it back to Nothing.
    ''' </summary>
    Public ReadOnly Property IsBlinking() As Boolean
        Get
            Return Not _timer Is Nothing
        End Get
    End Property

    Public ReadOnly Property Container() As ControlsContainer
        Get
            Return _container
        End Get
    End Property

    <System.CLSCompliant(False)> _
    Public ReadOnly Property ActiveIndicator() As IIndicator
        Get
            ' Returns the first highlighted indicator in collection order, and Nothing whenever no
            ' window is attached, even if an indicator is highlighted.
            If Not _container Is Nothing Then
                For Each indicator As IIndicator In _indicators
                    If indicator.Highlighted Then
                        '*** Found an active indicator ***
                        Return indicator
                    End If
                Next
            End If
            '*** There is no active indicator ***
            Return Nothing
        End Get
    End Property

#End Region

#Region " Methods "

    Public Sub Show()
        _container.Show()
    End Sub

    ''' <summary>
    ''' Blinking stops first so that no tick changes the icon of a window being torn down. A second
    ''' call only clears an already empty indicator list.
    ''' </summary>
    Public Sub Close()
        Dim indicator As IIndicator

        '*** Stop blinking ***
        StopBlink()

        If Not _container Is Nothing Then
            For Each indicator In _indicators
                indicator.Detach()
            Next
            '*** Remove the controls ***
            DisposeControls(_container.Controls)
            _container.Controls.Clear()
            '*** Close the window ***
            _container.Close()
            _container = Nothing
        End If

        '*** Clear the indicators ***
        _indicators.Clear()
    End Sub

    Private Sub DisposeControls(ByVal controls As Control.ControlCollection)
        Dim child As Control
        Dim index As Integer

        ' Walks backwards because each child is removed as it goes; a forward walk would shift the
        ' indexes and skip controls. Nested controls are disposed before their parent.
        For index = controls.Count - 1 To 0 Step -1
            child = controls.Item(index)
            If (Not child.Controls Is Nothing) AndAlso (child.Controls.Count > 0) Then
                DisposeControls(child.Controls)
            End If
            child.Dispose()
            controls.Remove(child)
        Next
    End Sub

    ''' <summary>
    ''' Tag points back to this panel so code holding only the window can find it. Attach does not
    ''' show the window; Show does.
    ''' </summary>
    Public Sub Attach(ByVal container As ControlsContainer, ByVal owner As Form)
        _container = container

        With container
            .MdiParent = owner
            .Icon = owner.Icon
            .Text = ParsedName
            .Tag = Me
        End With
    End Sub

    Public Sub StartBlink()
        If _timer Is Nothing Then
            ' The level flag is showing when blinking starts, so the first tick, after 500 ms,
            ' blanks it to the no-level flag.
            _flagOn = True
            '*** Setup the timer ***
            _timer = New Timer()
            _timer.Interval = BlinkTimerInterval
            _timer.Start()
            '*** Fire the event ***
            RaiseEvent BlinkStatusChanged(True)
        End If
    End Sub

    Public Sub StopBlink()
        If Not _timer Is Nothing Then
            _flagOn = False
            '*** Stop the timer ***
            _timer.Stop()
            _timer = Nothing
            '*** Restore the initial icon ***
            If Not _container Is Nothing Then _container.Icon = ChartUtils.GetFlag(_level)
            RaiseEvent BlinkStatusChanged(False)
        End If
    End Sub

    Public Function Serialize(ByVal element As XmlElement) As XmlElement
        With element
            '*** Set the attributes ***
            .SetAttribute("Name", _name)
            ' CStr of the enum writes its underlying number, which the CType in Deserialize reads
            ' back.
            .SetAttribute("Level", CStr(_level))

            '*** Serialize the indicators ***
            .AppendChild(_indicators.Serialize(element.OwnerDocument.CreateElement("Indicators")))
        End With

        '*** All done ***
        Return element
    End Function

    Public Function Deserialize(ByVal element As XmlElement) As Boolean
        ' Loads chart data as well by default.
        Return Deserialize(element, True)
    End Function
    ''' <summary>
    ''' Unknown attributes are ignored, and missing ones leave the earlier values. Indicators are
    ''' rebuilt from scratch; if a child fails, False is returned with the name and level already
    ''' changed. The window title is not updated here.
    ''' </summary>
    Public Function Deserialize(ByVal element As XmlElement, ByVal deserializeChartData As Boolean) As Boolean
        Dim attr As XmlAttribute
        Dim childElement As XmlElement

        '*** Get the name ***
        For Each attr In element.Attributes
            Select Case attr.Name
                Case "Name" : _name = attr.Value
                Case "Level" : _level = CType(attr.Value, LimitLevel)
            End Select
        Next

        _indicators = New Indicators()
        For Each childElement In element.ChildNodes
            If Not _indicators.Deserialize(childElement, deserializeChartData) Then
                Return False
            End If
        Next

        '*** All done ***
        Return True
    End Function

#End Region

#Region " Method Utils "

    Private Sub _container_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles _container.GotFocus
        If (_container.Controls.Count > 0) Then
            _container.Controls(0).Focus()
        End If
    End Sub

    Public Sub New()
        MyBase.New()
    End Sub


#End Region

#Region " Members "

    ''' <summary>
    ''' True while the window icon shows the level flag and False while it shows the no-level flag.
    ''' </summary>
    Private _flagOn As Boolean


#End Region

#Region " Method Utils "

    Private Sub _timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles _timer.Tick
        If Not _container Is Nothing Then
            If _flagOn Then
                _container.Icon = ChartUtils.GetFlag(LimitLevel.None)
                _flagOn = False
            Else
                _container.Icon = ChartUtils.GetFlag(_level)
                _flagOn = True
            End If
            ' For an MDI child, Parent is the MDI client area and its Parent is the owner form, so
            ' the whole owner is repainted to show the new icon.
            _container.Parent.Parent.Refresh()
        End If
    End Sub


#End Region

End Class
