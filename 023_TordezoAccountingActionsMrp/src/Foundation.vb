Namespace Global.Tordezo.Accounting.Foundation

    ''' <summary>
    ''' The accounting application: AppObject is the accounting core's application object
    ''' (ValraTro's CPhoenixApp, reached as the other parts reach it through CPhoenixAppObject),
    ''' made on first use and kept.
    ''' </summary>
    Friend NotInheritable Class Application

        Private Shared m_AppObject As ValraTro.CPhoenixApp

        Private Sub New()
        End Sub

        Public Shared ReadOnly Property AppObject() As ValraTro.CPhoenixApp
            Get
                If m_AppObject Is Nothing Then
                    m_AppObject = New ValraTro.CPhoenixAppObject().PhoenixApplication
                End If
                Return m_AppObject
            End Get
        End Property

    End Class

End Namespace
