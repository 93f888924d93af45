Imports BelraRen
Imports LormeVio
Imports RalleRix

Namespace Core.Actions
    ''' <summary>
    ''' The base of the suite's .NET actions (RalleRix.IAction). An action has a description, a
    ''' longer comment and a category, the data its editor fills, and its work in OnExecute.
    ''' ShowEditor opens the editor that the class's ActionAttribute names.
    ''' </summary>
    <CLSCompliant(False)> _
    Public MustInherit Class ActionBase
        Implements IAction

        Private _name As String
        Private _description As String
        Private _comments As String
        Private _category As String
        Private _actionData As Object

        Protected Sub New(ByVal description As String, ByVal comments As String, ByVal category As String)
            _description = description
            _comments = comments
            _category = category
        End Sub

        ''' <summary>
        ''' The name the user gave the action; Nothing until the editor sets it.
        ''' </summary>
        Public Property Name() As String Implements IAction.Name
            Get
                Return _name
            End Get
            Set(ByVal value As String)
                _name = value
            End Set
        End Property

        Public ReadOnly Property Description() As String Implements IAction.Description
            Get
                Return _description
            End Get
        End Property

        ''' <summary>
        ''' The suite's .NET actions run on the record of a section.
        ''' </summary>
        Public ReadOnly Property SupportedObjects() As SupportedObjectsEnum Implements IAction.SupportedObjects
            Get
                Return SupportedObjectsEnum.SuppordedObjectSection
            End Get
        End Property

        Public ReadOnly Property Comments() As String
            Get
                Return _comments
            End Get
        End Property

        Public ReadOnly Property Category() As String
            Get
                Return _category
            End Get
        End Property

        Public Property ActionData() As Object
            Get
                Return _actionData
            End Get
            Set(ByVal value As Object)
                _actionData = value
            End Set
        End Property

        Protected MustOverride Function OnExecute(ByVal Properties As CProperties) As Boolean

        ''' <summary>
        ''' The properties that the action's dynamic strings are parsed with: those it runs with.
        ''' The designer object gives the section, which the caller passes on by itself.
        ''' </summary>
        Protected Function GetStringParserProperties(ByVal Properties As CProperties, ByVal designerObject As IDesignerObject) As CProperties
            Return Properties
        End Function

        Public Function Execute(ByVal Properties As CProperties) As Boolean Implements IAction.Execute
            Return OnExecute(Properties)
        End Function

        Public Function ShowEditor(Optional ByRef AutoCompleted As Boolean = False, Optional ByVal Properties As CProperties = Nothing) As Boolean Implements IAction.ShowEditor
            Dim attribute As ActionAttribute = CType(System.Attribute.GetCustomAttribute(Me.GetType(), GetType(ActionAttribute)), ActionAttribute)
            Dim editor As ActionEditor
            If attribute Is Nothing Then
                editor = New ActionEditor()
            Else
                editor = attribute.GetNewActionEditorInstance()
            End If
            Return editor.Show(Me, Properties)
        End Function

    End Class
End Namespace
