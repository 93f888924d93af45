Namespace Tordezo.Translator.Utils
''' <summary>
''' Window helpers of the Translator: one running instance, and bringing a window to the front.
''' </summary>
Public NotInheritable Class Win32Helper

    ''' <summary>
    ''' Held for the life of the process: a second instance finds it taken.
    ''' </summary>
    Private Shared _instanceMutex As System.Threading.Mutex

    ''' <summary>
    ''' True for the first instance of the program; False when another one runs already.
    ''' </summary>
    Public Shared ReadOnly Property AppUniqueInstance() As Boolean
        Get
            If _instanceMutex IsNot Nothing Then Return True
            Dim createdNew As Boolean
            Dim mutex As New System.Threading.Mutex(True, "Tordezo.Translator", createdNew)
            If Not createdNew Then
                mutex.Close()
                Return False
            End If
            _instanceMutex = mutex
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Activates the form that owns the window handle.
    ''' </summary>
    Public Shared Function SetForegroundWindow(ByVal hWnd As IntPtr) As Boolean
        Dim form As Form = TryCast(Control.FromHandle(hWnd), Form)
        If form Is Nothing Then Return False
        form.Activate()
        Return True
    End Function
End Class
End Namespace
