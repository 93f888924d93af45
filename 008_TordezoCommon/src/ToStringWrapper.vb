''' <summary>
''' Pairs any object with a display text. ToString returns that text, so list controls show it while
''' the object stays reachable through WrappedObject.
''' </summary>
Public Class ToStringWrapper

    Public Property WrappedObject() As Object
        Get
            Return m_Object
        End Get
        Set(ByVal value As Object)
            m_Object = value
        End Set
    End Property
    Private m_Object As Object

    Public Property Text() As String
        Get
            Return m_Text
        End Get
        Set(ByVal value As String)
            m_Text = value
        End Set
    End Property
    Private m_Text As String

    ''' <summary>
    ''' Returns Nothing when the text given was Nothing.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return m_Text
    End Function

    Public Sub New(ByVal o As Object, ByVal text As String)
        m_Object = o
        m_Text = text
    End Sub

End Class
