Imports RalleRix

Namespace Core
    ''' <summary>
    ''' The process-wide texts object. The translation members are those of Foundation.Resources;
    ''' the texts by number come from the language files through the framework's Languages.
    ''' </summary>
    Public Class Resources
        Inherits Tordezo.Foundation.Resources
        Implements IDisposable

        Private Shared _instance As Resources

        Protected Sub New()
        End Sub

        Public Shared Function GetInstance() As Resources
            If _instance Is Nothing Then
                _instance = New Resources()
            End If
            Return _instance
        End Function

        ''' <summary>
        ''' The text of the id in the project, in the display culture.
        ''' </summary>
        Public Overloads Function GetText(ByVal id As Integer, ByVal project As String) As String
            Return GetText(id, project, Nothing)
        End Function

        ''' <summary>
        ''' The text of the id in the project, in the given culture (Nothing: the display culture).
        ''' A missing text shows the id wrapped in asterisks, as Foundation.Resources does.
        ''' </summary>
        <CLSCompliant(False)> _
        Public Overloads Function GetText(ByVal id As Integer, ByVal project As String, ByVal culture As LormeVio.ICulture) As String
            Dim text As String = Nothing
            Try
                text = Application.GetInstance().Languages.GetTextCustom(id, project, DataLocationEnum.dlApplication, culture, Nothing)
            Catch ex As Exception
                text = Nothing
            End Try
            If String.IsNullOrEmpty(text) Then
                Return "*" & id & "*"
            End If
            Return text
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Clear()
            _instance = Nothing
        End Sub

    End Class
End Namespace
