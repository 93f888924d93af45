' A COM-visible class collects named objects and an owner, then opens a modal script editor dialog
' loaded with them, the code text and display options. It writes the edited code and action name
' back unless the dialog was cancelled. Objects and owner must be set again before each ShowEditor
' call, because ShowEditor clears them once the form has them. The dialog's owner is a native
' window handle wrapped by ExternalWindow.
Option Strict On
Option Explicit On

Imports Tordezo.Foundation.Actions
Imports System.Runtime.InteropServices

<ComClass("2AA75D48-C8EC-408B-83E9-A795E5B50F64"), ProgId("Tordezo.Foundation.Actions.Editors.Script.11")> _
Public Class Script
    Dim m_objects As Hashtable
    Dim m_objectsName As SortedList
    Dim m_scriptAction As Object
    Dim parent As Windows.Forms.IWin32Window


    Public Sub AddObject(ByVal Name As String, ByVal Value As Object)
        If m_objects Is Nothing Then
            m_objects = New Hashtable()
            m_objectsName = New SortedList
        End If
        ' Keys are lowercased, so adding "Foo" and then "foo" throws on the duplicate key. The
        ' sorted list keeps the original spelling for display.
        m_objects.Add(Name.ToLower, Value)
        m_objectsName.Add(Name, Nothing)
    End Sub


    Public Sub SetOwner(ByVal Value As Object)
        m_scriptAction = Value
    End Sub

    Function ShowEditor(ByRef Code As String, Optional ByRef ActionName As String = Nothing, Optional ByVal ShowActionName As Boolean = True, Optional ByVal AppIcon As Object = Nothing, Optional ByVal Title As String = "Script Editor", Optional ByVal Resources As LormeVio.IResources = Nothing, Optional ByVal CharsInTab As Integer = 4, Optional ByVal OwnerHwnd As Integer = Nothing) As Boolean

        Dim result As Boolean
        Dim frm As New ScriptEditor

        With frm
            .Objects = m_objects
            .ObjectsName = m_objectsName
            .Code = Code
            .CharsInTab = CharsInTab
            .ScriptAction = m_scriptAction
            .ActionName = ActionName
            .ShowActionName = ShowActionName
            .Resources = Resources
            .Title = Title
        End With

        If Not AppIcon Is Nothing Then
            ' AppIcon only needs a readable Handle property. It is fetched late-bound and
            ' converted to Integer.
            Dim ptr As New System.IntPtr(CInt(CallByName(AppIcon, "Handle", CallType.Get)))
            frm.Icon = (System.Drawing.Icon.FromHandle(ptr))
        End If

        ' Clearing these means AddObject starts new collections for the next call.
        m_scriptAction = Nothing
        m_objects = Nothing
        m_objectsName = Nothing


        frm.Translate()

        frm.Text = Title

        parent = New ExternalWindow(New IntPtr(OwnerHwnd))

        frm.ShowDialog(parent)

        ' On cancel the ByRef Code and ActionName are left unchanged and the result stays False.
        If Not frm.Cancel Then
            Code = frm.Code
            If ShowActionName Then
                ActionName = frm.ActionName
            End If
            result = True
        End If

        frm.Dispose()

        ShowEditor = result

    End Function
End Class

''' <summary>
''' Wraps a raw window handle as an IWin32Window so it can be passed to ShowDialog as the owner.
''' </summary>
Public Class ExternalWindow
    Implements System.Windows.Forms.IWin32Window
    'o κατασκευαστής παίρνει σαν παράμετρο το Handle του παραθύρου
    Sub New(ByVal Handle As System.IntPtr)
        windowHandle = Handle
    End Sub

    'υλοποίηση του Hadle property
    ReadOnly Property Handle() As System.IntPtr Implements System.Windows.Forms.IWin32Window.Handle
        Get
            Handle = windowHandle
        End Get
    End Property

    Dim windowHandle As System.IntPtr
End Class
