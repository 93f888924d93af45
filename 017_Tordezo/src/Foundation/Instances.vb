' Offers shared read-only shortcuts to the application, resources and registry objects. Each
' property calls the matching Core class's GetInstance on every read and returns whatever that
' call gives.
Imports Tordezo.Core


Namespace Foundation
    Public Class Instances

        Public Shared ReadOnly Property Application() As Tordezo.Core.Application
            Get
                Return Core.Application.GetInstance()
            End Get
        End Property

        Public Shared ReadOnly Property Resources() As Tordezo.Core.Resources
            Get
                Return Core.Resources.GetInstance()
            End Get
        End Property
        Public Shared ReadOnly Property Registry() As Tordezo.Core.Registry
            Get
                Return Core.Registry.GetInstance()
            End Get
        End Property

    End Class
End Namespace
