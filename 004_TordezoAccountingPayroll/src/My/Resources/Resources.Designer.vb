Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>
    ''' The schemas that documents are validated with before they are sent (Resources.resx).
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Tordezo.Accounting.Payroll.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        ''' <summary>The schema of the RL-1 slips and summary (SommaireReleves1).</summary>
        Friend ReadOnly Property A4W_SommaireReleves1() As String
            Get
                Return ResourceManager.GetString("A4W_SommaireReleves1")
            End Get
        End Property

        ''' <summary>The schema of the source deductions payment (PaiementDPA, service SW1001).</summary>
        Friend ReadOnly Property SW1001Spec() As String
            Get
                Return ResourceManager.GetString("SW1001Spec")
            End Get
        End Property
    End Module
End Namespace
