Imports System.IO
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

    Private Const Any As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public

    Private Shared Function Invoke(ByVal target As Object, ByVal name As String, ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, args)
    End Function

    ''' <summary>
    ''' The editor reads its language file at its program folder's name followed by the file
    ''' name; the test host's folder name has no trailing separator, so the file is put there.
    ''' </summary>
    Private Shared Sub PlaceLanguageFile()
        Dim languageFile As String = AppDomain.CurrentDomain.BaseDirectory & "ActiproSoftware.VBScript.language"
        If Not File.Exists(languageFile) Then
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ActiproSoftware.VBScript.language"), languageFile)
        End If
    End Sub

    ''' <summary>The editor set up and shown as Script.ShowEditor does, with the ERP's resources.</summary>
    Private Shared Function OpenEditor(ByVal code As String) As ScriptEditor
        PlaceLanguageFile()
        Dim form As New ScriptEditor() With {.Code = code, .CharsInTab = 4, .ActionName = "Rename", .ShowActionName = True, .Title = "Script Editor",
                                             .Resources = New RalleRix.CAppObject().Application.Languages.GetResources()}
        Invoke(form, "Translate")
        form.Show()
        Return form
    End Function

    ''' <summary>The editor's text box.</summary>
    Private Shared Function Editor(ByVal form As ScriptEditor) As TextBox
        Return CType(GetType(ScriptEditor).GetProperty("editor", Any).GetValue(form, Nothing), TextBox)
    End Function

    ''' <summary>Clicks the editor's menu item of that name.</summary>
    Private Shared Sub Click(ByVal form As ScriptEditor, ByVal name As String)
        CType(GetType(ScriptEditor).GetProperty(name, Any).GetValue(form, Nothing), MenuItem).PerformClick()
    End Sub

    ''' <summary>A control of a form, by its field's name in that class.</summary>
    Private Shared Function Field(Of T)(ByVal form As Object, ByVal type As Type, ByVal name As String) As T
        Return CType(type.GetField(name, Any).GetValue(form), T)
    End Function

    ''' <summary>Runs the step on the next dialog of that class that opens, from its message queue.</summary>
    Private Shared Sub Answer(ByVal formType As String, ByVal [step] As Action(Of Form))
        Dim timer As New Timer() With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                For Each form As Form In System.Windows.Forms.Application.OpenForms
                    If form.Visible AndAlso form.GetType().Name = formType Then
                        timer.Dispose()
                        form.BeginInvoke([step], form)
                        Exit For
                    End If
                Next
            End Sub
        timer.Start()
    End Sub

    ''' <summary>Answers the next file dialog with the file.</summary>
    Private Shared Sub ChooseFile(ByVal file As String)
        Answer("DialogForm", Sub(f)
                                 Dim dialog As Object = f.GetType().GetField("owner", Any).GetValue(f)
                                 Field(Of ComboBox)(dialog, GetType(FileDialog), "fileNameComboBox").Text = file
                                 Field(Of Button)(dialog, GetType(FileDialog), "openSaveButton").PerformClick()
                             End Sub)
    End Sub

    <Fact>
    Public Sub TheEditedScriptIsReturnedOnSave()
        PlaceLanguageFile()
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
    Public Sub TextIsFoundAndReplaced()
        Using form As ScriptEditor = OpenEditor("x = 1" & vbCrLf & "y = x + 1")
            Click(form, "searchFindMenuItem")
            Dim find As FindReplaceForm = System.Windows.Forms.Application.OpenForms.OfType(Of FindReplaceForm)().Single()
            Field(Of TextBox)(find, GetType(FindReplaceForm), "_findTextBox").Text = "x"
            Field(Of TextBox)(find, GetType(FindReplaceForm), "_replaceTextBox").Text = "count"
            Field(Of Button)(find, GetType(FindReplaceForm), "_findButton").PerformClick()
            Field(Of Button)(find, GetType(FindReplaceForm), "_findButton").PerformClick()
            Assert.Equal(11, Editor(form).SelectionStart)
            Assert.Equal("x", Editor(form).SelectedText)

            Dim replaced As String = Nothing
            Answer("MessageBoxForm", Sub(f)
                                         replaced = f.GetType().GetFields(Any).Where(Function(m) m.FieldType Is GetType(String)).Select(Function(m) CStr(m.GetValue(f))).FirstOrDefault(Function(t) t IsNot Nothing AndAlso t.StartsWith("2 "))
                                         f.Close()
                                     End Sub)
            Field(Of Button)(find, GetType(FindReplaceForm), "_replaceAllButton").PerformClick()
            Assert.Equal("count = 1" & vbCrLf & "y = count + 1", Editor(form).Text)
            Assert.Equal("2 occurrence(s) replaced.", replaced)
            find.Close()
        End Using
    End Sub

    <Fact>
    Public Sub StatusBarAndCommentSelectionFollowTheCaretsLine()
        Using form As ScriptEditor = OpenEditor("x = 1" & vbCrLf & "y = 2")
            Editor(form).Select(9, 0)
            Invoke(Editor(form), "OnKeyUp", New KeyEventArgs(Keys.Right))
            Assert.StartsWith("Ln 2" & vbTab & "Col 3", CType(GetType(ScriptEditor).GetProperty("positionPanel", Any).GetValue(form, Nothing), StatusBarPanel).Text)

            Editor(form).Select(0, 0)
            Click(form, "editCommentSelectionMenuItem")
            Assert.Equal({"'x = 1", "y = 2"}, Editor(form).Lines)

            ' A whole line with its line break (shift+Down) ends at the start of the next line, which it does not take.
            Editor(form).Select(0, Editor(form).Text.IndexOf(vbLf) + 1)
            Click(form, "editCommentSelectionMenuItem")
            Assert.Equal({"''x = 1", "y = 2"}, Editor(form).Lines)
        End Using
    End Sub

    <Fact>
    Public Sub FindReplaceClosesWithTheEditor()
        Dim find As FindReplaceForm
        Using form As ScriptEditor = OpenEditor("x = 1")
            Click(form, "searchFindMenuItem")
            find = System.Windows.Forms.Application.OpenForms.OfType(Of FindReplaceForm)().Single()
            form.Close()
        End Using
        Assert.True(find.IsDisposed)
    End Sub

    <Fact>
    Public Sub ScriptIsImportedAndExported()
        ' The files stay in the temporary folder, which the file dialogs then remember.
        Dim name As String = Path.Combine(Path.GetTempPath(), "Script-" & Guid.NewGuid().ToString("N"))
        File.WriteAllText(name & ".txt", "MsgBox ""A & B""")
        Using form As ScriptEditor = OpenEditor("x = 1")
            ChooseFile(name & ".txt")
            Click(form, "fileOpenMenuItem")
            Assert.Equal("MsgBox ""A & B""", Editor(form).Text)

            ChooseFile(name & ".out.txt")
            Click(form, "optionsSaveToFileMenuItem")
            Assert.Equal("MsgBox ""A & B""", File.ReadAllText(name & ".out.txt"))
            ChooseFile(name & ".html")
            Click(form, "optionsSaveAsHtmlMenuItem")
            Assert.Contains("MsgBox &quot;A &amp; B&quot;", File.ReadAllText(name & ".html"))
        End Using
        For Each extension As String In {".txt", ".out.txt", ".html"}
            File.Delete(name & extension)
        Next
    End Sub

    <Fact>
    Public Sub MembersOfAnObjectAreListedWithTheirDeclarations()
        Using editor As New ScriptEditor()
            Dim member As TLI.MemberInfo = CType(Invoke(editor, "GetMemberInfoFromObject", New Customer(), "rename"), TLI.MemberInfo)
            Assert.Equal("Rename", member.Name)
            Assert.Equal(TLI.InvokeKinds.INVOKE_FUNC, member.InvokeKind)
            Assert.Equal("Rename(ByVal NewName As String, [ByVal Count As Long] = 1) As Boolean", CStr(Invoke(editor, "GetMemberDeclare", member)))
            Assert.Null(Invoke(editor, "GetMemberInfoFromObject", New Customer(), "Missing"))
        End Using
    End Sub

End Class
