Imports RalleRix
Imports EvmeVio

Namespace Core.Actions
'
'Custom Attribute for defining Action requirements
'
'Action-related metadata:
'<list type="bullet">
'<item>Supported Editions</item>
'<item>Supported Objects</item>
'<item>Execution context (client, server, other)</item>
'</list>
'This metadata is used for filtering actions according to product configuration and supported objects.
<CLSCompliant(False)> _
<AttributeUsage(AttributeTargets.Class)> _
Public Class ActionAttribute
    Inherits Attribute

    ''' <summary>
    ''' All values are fixed at construction; the read-only properties only expose them.
    ''' </summary>
    Dim _supportedEditions As EditionEnum
    Dim _supportedObjects As DynaObjectType
    Dim _executionContext As ExecutionContextEnum
    Dim _actionEditorType As Type
    Dim _actionDataType As Type

    ''' <summary>
    ''' Creates new ActionAttribute
    ''' </summary>
    ''' <param name="supportedEditions">Product supported editions</param>
    ''' <param name="supportedObjects">Supported objects</param>
    Public Sub New(ByVal supportedEditions As EditionEnum, ByVal supportedObjects As DynaObjectType)
        ' Passes 0 as execution context and leaves both types Nothing, so GetNewActionDataInstance
        ' has no type to create.
        Me.New(supportedEditions, supportedObjects, 0, Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Creates new ActionAttribute
    ''' </summary>
    ''' <param name="supportedEditions">Product supported editions</param>
    ''' <param name="supportedObjects">Supported objects</param>
    ''' <param name="actionDataType">Type for storing data associated to the action</param>
    ''' <param name="actionEditorType">Action editor type, must be based on Form class</param>
    Public Sub New(ByVal supportedEditions As EditionEnum, ByVal supportedObjects As DynaObjectType, ByVal actionDataType As Type, ByVal actionEditorType As Type)
        ' Execution context is 0 here, the same as in the two-argument form.
        Me.New(supportedEditions, supportedObjects, 0, actionDataType, actionEditorType)
    End Sub

    ''' <summary>
    ''' Creates new ActionAttribute
    ''' </summary>
    ''' <param name="supportedEditions">Product supported editions</param>
    ''' <param name="supportedObjects">Supported objects</param>
    ''' <param name="executionContext">Execution context</param>
    ''' <param name="actionDataType">Type for storing data associated to the action</param>
    ''' <param name="actionEditorType">Action editor type, must be based on Form class</param>
    Public Sub New(ByVal supportedEditions As EditionEnum, ByVal supportedObjects As DynaObjectType, ByVal executionContext As ExecutionContextEnum, ByVal actionDataType As Type, ByVal actionEditorType As Type)
        Me._supportedEditions = supportedEditions
        Me._supportedObjects = supportedObjects
        Me._executionContext = executionContext
        Me._actionDataType = actionDataType
        Me._actionEditorType = actionEditorType
    End Sub


    Public ReadOnly Property SupportedEditions() As EditionEnum
        Get
            Return Me._supportedEditions
        End Get
    End Property

    Public ReadOnly Property SupportedObjects() As DynaObjectType
        Get
            Return Me._supportedObjects
        End Get
    End Property

    Public ReadOnly Property ExecutionContext() As ExecutionContextEnum
        Get
            Return Me._executionContext
        End Get
    End Property

    Public ReadOnly Property ActionDataType() As Type
        Get
            Return Me._actionDataType
        End Get
    End Property

    ''' <summary>
    ''' Needs a data type with a public parameterless constructor. With Nothing,
    ''' Activator.CreateInstance throws ArgumentNullException. Each call returns a new object.
    ''' </summary>
    Public Function GetNewActionDataInstance() As Object
        Return Activator.CreateInstance(Me._actionDataType)
    End Function

    ''' <summary>
    ''' Nothing gives the plain ActionEditor. Any other type needs a public parameterless
    ''' constructor and must derive from ActionEditor, not just Form, or the cast throws
    ''' InvalidCastException.
    ''' </summary>
    Public Function GetNewActionEditorInstance() As ActionEditor
        If Me._actionEditorType Is Nothing Then
            Return New ActionEditor
        Else
            Return CType(Activator.CreateInstance(Me._actionEditorType), ActionEditor)
        End If
    End Function
End Class

End Namespace
