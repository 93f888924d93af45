Imports Tordezo.Common.Components
Imports Tordezo.Extensibility.Languages

Namespace Tordezo.Translator.Utils
''' <summary>
''' The Translator's file and add-on jobs, each run by TaskRunner behind its progress window.
''' Each ticks once when its work is done; GetResult gives the work's result.
''' </summary>
Public MustInherit Class TranslatorTask
    Implements IProgressBarTickerTask

    Protected _result As Object

    Private Sub GetTickCount(ByVal SPBTC As SingleProgressBarTickContext) Implements IProgressBarTicker.GetTickCount
        SPBTC.AddTicks(Me, 1)
    End Sub

    Private Sub Execute(ByVal subTask As Object) Implements ITask.Execute
        _result = DoWork()
        StatusAgent.TickSingleProgressBar(Me)
    End Sub

    Protected MustOverride Function DoWork() As Object

    Public Function GetResult() As Object Implements ITask.GetResult
        Return _result
    End Function

    Private Function GetSubTasks() As Object() Implements ITask.GetSubTasks
        Return Nothing
    End Function

    Private ReadOnly Property Name() As String Implements ITask.Name
        Get
            Return String.Empty
        End Get
    End Property
End Class

''' <summary>
''' Opens a language file: an add-on or a DLR (AddonHelper.ModifyLanguageInterface).
''' </summary>
Public Class ModifyLanguageInterfaceTask
    Inherits TranslatorTask

    Private _filename As String

    Public Sub New(ByVal filename As String)
        _filename = filename
    End Sub

    Protected Overrides Function DoWork() As Object
        Return AddonHelper.ModifyLanguageInterface(_filename)
    End Function
End Class

''' <summary>
''' Saves the language to its file, asking for a name when it has none; the result is True when
''' saved, and GetFilename gives the file written.
''' </summary>
Public Class SaveResourceToFileTask
    Inherits TranslatorTask

    Private _resource As LanguageInterface
    Private _filename As String

    Public Sub New(ByVal resource As LanguageInterface, ByVal filename As String)
        _resource = resource
        _filename = filename
    End Sub

    Protected Overrides Function DoWork() As Object
        Return AddonHelper.SaveToFile(_resource, _filename)
    End Function

    Public Function GetFilename() As String
        Return _filename
    End Function
End Class

''' <summary>
''' Starts a new add-on from an installed culture.
''' </summary>
Public Class CreateAddonFromCultureTask
    Inherits TranslatorTask

    Private _culture As LormeVio.ICulture

    Public Sub New(ByVal culture As LormeVio.ICulture)
        _culture = culture
    End Sub

    Protected Overrides Function DoWork() As Object
        Return AddonHelper.CreateAddonFromCulture(_culture)
    End Function
End Class

''' <summary>
''' Starts a new empty add-on.
''' </summary>
Public Class CreateEmptyAddonTask
    Inherits TranslatorTask

    Protected Overrides Function DoWork() As Object
        Return AddonHelper.CreateEmptyAddon()
    End Function
End Class

''' <summary>
''' Converts the company DLR to an add-on named addonName, first saving the DLR to dlrFilename
''' when asked.
''' </summary>
Public Class ConvertDLRToSXLTask
    Inherits TranslatorTask

    Private _saveDLR As Boolean
    Private _dlrFilename As String
    Private _resource As LanguageResource
    Private _addonName As String

    Public Sub New(ByVal saveDLR As Boolean, ByVal dlrFilename As String, ByVal resource As LanguageResource, ByVal addonName As String)
        _saveDLR = saveDLR
        _dlrFilename = dlrFilename
        _resource = resource
        _addonName = addonName
    End Sub

    Protected Overrides Function DoWork() As Object
        If _saveDLR AndAlso Not AddonHelper.SaveDLRToFile(_resource, _dlrFilename) Then Return Nothing
        Return AddonHelper.ConvertDLRToSXL(_resource, _addonName)
    End Function
End Class
End Namespace
