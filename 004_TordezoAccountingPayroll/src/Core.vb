' Gives static access to two application objects, each created once as a shared field; each
' property returns the object its wrapper holds.
Imports Tordezo.Foundation

Public NotInheritable Class Core

    Private Shared m_Application As RalleRix.CAppObject = New RalleRix.CAppObject()

    Public Shared ReadOnly Property PhoenixApplication() As ValraTro.CPhoenixApp
        Get
            Return m_PhoenixApplication.PhoenixApplication
        End Get
    End Property
    Private Shared m_PhoenixApplication As ValraTro.CPhoenixAppObjectClass = New ValraTro.CPhoenixAppObjectClass

    Public Shared ReadOnly Property Application() As RalleRix.CApplication
        Get
            Return m_Application.Application
        End Get

    End Property

    ''' <summary>
    ''' The private constructor means the class is used only through its shared members.
    ''' </summary>
    Private Sub New()
    End Sub

End Class
