Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The script editor as the ERP opens it through Script (ShowEditor), driven as a user would, and
''' the member information its lists show for the objects handed to AddObject.
''' </summary>
Public Class ScriptEditorTests

    ''' <summary>An object handed to the editor, as the ERP hands its application.</summary>
    Public Class Customer
        Public Property Name As String
        Public Function Rename(ByVal NewName As String, Optional ByVal Count As Integer = 1) As Boolean
            Return True
        End Function
    End Class

    Private Shared Function Invoke(ByVal target As Object, ByVal name As String, ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, args)
    End Function

    <Fact>
    Public Sub TheEditedScriptIsReturnedOnSave()
        ' The editor reads its language file at its program folder's name followed by the file
        ' name; the test host's folder name has no trailing separator, so the file is put there.
        Dim languageFile As String = AppDomain.CurrentDomain.BaseDirectory & "ActiproSoftware.VBScript.language"
        If Not System.IO.File.Exists(languageFile) Then
            System.IO.File.Copy(System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ActiproSoftware.VBScript.language"), languageFile)
        End If
        Dim script As New Script()
        script.AddObject("Customer", New Customer())
        Dim code As String = "x = 1"
        Dim actionName As String = "Rename"
        Dim timer As New Timer() With {.Interval = 200}
        Dim seen As Integer = 0
        AddHandler timer.Tick,
            Sub()
                For Each form As Form In System.Windows.Forms.Application.OpenForms
                    Dim editor As ScriptEditor = TryCast(form, ScriptEditor)
                    ' The form is acted on from the tick after the one it was first seen in,
                    ' once it has been shown.
                    If editor IsNot Nothing AndAlso editor.Visible Then
                        seen += 1
                        If seen < 2 Then Exit For
                        timer.Stop()
                        CType(editor.GetType().GetProperty("editor", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(editor, Nothing), Control).Text = "Customer.Name = ""Smith"""
                        Invoke(editor, "Save", True)
                        Exit For
                    End If
                Next
            End Sub
        timer.Start()

        Assert.True(script.ShowEditor(code, actionName))
        Assert.Equal("Customer.Name = ""Smith""", code)
        Assert.Equal("Rename", actionName)
    End Sub

    <Fact>
    Public Sub MembersOfAnObjectAreListedWithTheirDeclarations()
        Using editor As New ScriptEditor()
            Dim member As TLI.MemberInfo = CType(Invoke(editor, "GetMemberInfoFromObject", New Customer(), "rename"), TLI.MemberInfo)
            Assert.Equal("Rename", member.Name)
            Assert.Equal(TLI.InvokeKinds.INVOKE_FUNC, member.InvokeKind)
            Assert.Equal("Rename(ByVal NewName As String, [ByVal Count As Long]) As Boolean", CStr(Invoke(editor, "GetMemberDeclare", member)))
            Assert.Null(Invoke(editor, "GetMemberInfoFromObject", New Customer(), "Missing"))
        End Using
    End Sub

End Class
