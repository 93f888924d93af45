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

        Private _resourcesManager As Global.Tordezo.Resources.Languages.Resources

        ''' <summary>
        ''' The language files reader (034) in the display culture: the add-on language files of the
        ''' user resources folder, then the framework's defaultlanguage.xml. The add-on id of an LCID
        ''' comes from the user cultures file.
        ''' </summary>
        <CLSCompliant(False)> _
        Public ReadOnly Property ResourcesManager() As Global.Tordezo.Resources.Languages.Resources
            Get
                If _resourcesManager Is Nothing Then
                    Dim languages As CLanguages = Application.GetInstance().Languages
                    _resourcesManager = New Global.Tordezo.Resources.Languages.Resources()
                    _resourcesManager.PathUserResources = languages.GetUserResourcesPath()
                    _resourcesManager.PathSystemResources = System.IO.Path.Combine(Application.GetInstance().AppObject.FrameworkPath, "Languages")
                    _resourcesManager.DisplayCulture = languages.DisplayCulture
                    AddHandler _resourcesManager.RequestResourcesAddonId, AddressOf RequestResourcesAddonId
                End If
                Return _resourcesManager
            End Get
        End Property

        Private Sub RequestResourcesAddonId(ByVal lcid As String, ByRef addonId As String)
            addonId = Application.GetInstance().Languages.ResourcesHelper.LoadUserCulturesHelper().GetCultureAddonId(lcid)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Clear()
            _instance = Nothing
        End Sub

    End Class
End Namespace
