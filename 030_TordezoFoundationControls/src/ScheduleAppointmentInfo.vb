' Bundles an integer identifier with a temporary-owner flag so both can be passed around as one
' value, set either through one of three constructors or later through the read-write properties.
Imports Janus.Windows.Schedule

Public Class ScheduleAppointmentInfo
       Private m_ID As Integer
       Private m_isTempOwner As Boolean
       Public Property ID() As Integer
           Get
               Return m_ID
           End Get
           Set(ByVal value As Integer)
               m_ID = value
           End Set
       End Property
       Public Property IsTempOwner() As Boolean
           Get
               Return m_isTempOwner
           End Get
           Set(ByVal value As Boolean)
               m_isTempOwner = value
           End Set
       End Property
       Public Sub New(ByVal ID As Integer, ByVal IsTempOwner As Boolean)
           m_ID = ID
           m_isTempOwner = IsTempOwner
       End Sub

       ''' <summary>
       ''' The flag keeps its default value, False.
       ''' </summary>
       Public Sub New(ByVal ID As Integer)
           m_ID = ID
       End Sub
       ''' <summary>
       ''' The ID keeps its default value, 0, until the ID property is assigned.
       ''' </summary>
       Public Sub New(ByVal IsTempOwner As Boolean)
           m_isTempOwner = IsTempOwner
       End Sub
   End Class
