' Gives a host a script-editing form built on the SyntaxEditor control: the host fills the public
' properties (code, objects, script action, resources, title), shows the form, and reads Code and
' Cancel after it closes. OnLoad moves Code into the editor. Save validates the text through the
' late-bound script action and copies it back into Code. TextChanged keeps a dirty flag that
' OnClosing, FileNew and FileOpen check before text is discarded. Menus and toolbar buttons all go
' through ExecuteAppAction. For IntelliPrompt, the code scans back from the caret to a dotted
' chain, resolves its first name to a host object or a script-created COM object, and walks the
' chain with type-library information to fill the member list or a signature tooltip.
Imports System.ComponentModel
Imports System.IO
Imports System.Text.RegularExpressions
Imports ActiproSoftware.ComponentModel
Imports ActiproSoftware.SyntaxEditor
Imports ActiproSoftware.WinUICore

Public Class ScriptEditor
    Inherits System.Windows.Forms.Form

#Region "Private Types"
    ''' <summary>
    ''' Menu item that carries a string Tag set at construction. The string property hides the
    ''' Object-typed Tag inherited from MenuItem, so code that holds the item as a plain MenuItem
    ''' reads the base tag, not this one.
    ''' </summary>
    Private Class DynaMenuItem
        Inherits MenuItem

        Private m_Tag As String

#Region " Class Methods "
        Public Property Tag() As String
            Get
                Return m_Tag
            End Get
            Set(ByVal Value As String)
                m_Tag = Value
            End Set
        End Property

        ''' <summary>
        ''' The text and click handler go to the base MenuItem, and the tag is kept in m_Tag so the
        ''' property returns it at once.
        ''' </summary>
        Public Sub New(ByVal Text As String, ByVal Tag As String, ByVal OnClick As EventHandler)
            MyBase.New(Text, OnClick)
            m_Tag = Tag
        End Sub
#End Region
    End Class

    ''' <summary>
    ''' Every editor command that ExecuteAppAction or the toolbar handlers dispatch. Toolbar buttons
    ''' store a member name as text in their Tag, and the handlers parse it back with Enum.Parse, so
    ''' renaming a member breaks any button whose tag still holds the old name.
    ''' </summary>
    Private Enum AppAction
        FileNew
        FileOpen
        FilePageSetup
        FilePrint
        FilePrintPreview
        FileSave
        FileExoportToHtml
        FileExportToRtf
        FileSaveToFile
        EditCut
        EditCopy
        EditPaste
        EditDelete
        EditUndo
        EditRedo
        EditIndent
        EditOutdent
        EditCommentSelection
        EditUncommentSelection
        EditMakeLowercase
        EditMakeUppercase
        EditDeleteHorizontalWhitespace
        EditToggleBookmark
        EditNextBookmark
        EditPreviousBookmark
        EditClearBookmarks
        WindowNoSplits
        WindowSplitFourWay
        WindowSplitHorizontally
        WindowSplitVertically
        ParamBuilder
    End Enum

#End Region

#Region "Constants"
    ''' <summary>
    ''' Resource ids that GetText resolves against the Resources object, for status-bar texts,
    ''' prompt messages and the disabled entry of an empty undo or redo list.
    ''' </summary>
    Public Const LNG_READY As Integer = 300
    Public Const LNG_INCREMENTAL_SEARCH As Integer = 301
    Public Const LNG_SEARCH As Integer = 302
    Public Const LNG_PAST_END_OF_DOC As Integer = 303
    Public Const LNG_REPLACE As Integer = 304
    Public Const LNG_WITH As Integer = 305
    Public Const LNG_DISCAED_CHANGES As Integer = 328
    Public Const LNG_SAVE_CHANGES As Integer = 307
    Public Const LNG_NO_ACTIONS As Integer = 312
#End Region

#Region "Private Variables"
    ''' <summary>
    ''' Script text the host passes in before the form loads. OnLoad moves it into the editor and
    ''' then sets it to Nothing, and Save writes the editor text back. After the form closes it
    ''' therefore holds the saved text, or Nothing if no save took place.
    ''' </summary>
    Private m_code As String
    Private m_actionName As String
    ''' <summary>
    ''' When False the action-name dialog never opens: RenameAction returns True at once, and OnLoad
    ''' hides the Options menu item for it.
    ''' </summary>
    Private m_showActionName As Boolean
    ''' <summary>
    ''' Host objects looked up by name. ObjectExists and GetSourceObjectFromContext lower-case the
    ''' name before the lookup, so a key stored with capitals is never found.
    ''' </summary>
    Private m_objects As Hashtable
    ''' <summary>
    ''' Names offered when the member list opens at root level. Only the keys are read, in the
    ''' SortedList's key order.
    ''' </summary>
    Private m_objectsName As SortedList
    ''' <summary>
    ''' Late-bound object that validates the script through ValidateScriptSilent and supplies
    ''' ParamBuilderHelper. When it is Nothing, validation is skipped and the parameter builder does
    ''' nothing.
    ''' </summary>
    Private m_scriptAction As Object
    ''' <summary>
    ''' Cached ParamBuilderHelper result, fetched on the first parameter-builder request. If the
    ''' property returned Nothing the field stays Nothing, and the next request reads the property
    ''' again.
    ''' </summary>
    Private m_paramBuilderHelper As Object
    ''' <summary>
    ''' Resource object passed to Languages for every string lookup. When it is Nothing, Translate
    ''' leaves all captions as they are.
    ''' </summary>
    Private m_clsResources As LormeVio.IResources
    Private m_title As String
    ''' <summary>
    ''' Applied to the editor only in OnLoad, so setting CharsInTab after the form has loaded has no
    ''' visible effect.
    ''' </summary>
    Private m_charInTabs As Integer
    ''' <summary>
    ''' Set by every TextChanged event and cleared after load, after a save and after File New.
    ''' OnClosing and CheckForSave prompt only while it is True.
    ''' </summary>
    Private m_isDirty As Boolean
    ''' <summary>
    ''' Set on Ctrl+Space so that editor_KeyPress swallows the space character that follows. Every
    ''' other key-down clears it again.
    ''' </summary>
    Private m_cancelNextKeyPress As Boolean
    ''' <summary>
    ''' Environment.TickCount taken when the member list closes. OnKeyDown ignores Escape for 100 ms
    ''' after this moment.
    ''' </summary>
    Private m_lastMemberListClosing As Integer
    ''' <summary>
    ''' Read by the host through Cancel. It is True when the form closed without saving, either
    ''' because the user answered No or because nothing had changed, and False after a successful
    ''' Save.
    ''' </summary>
    Private m_cancel As Boolean
    ''' <summary>
    ''' Set by Save. Once it is True, OnClosing skips the save prompt because the text has already
    ''' been committed to m_code.
    ''' </summary>
    Private m_save As Boolean
#End Region


#Region "Private Events"

    Public Property Objects() As Hashtable
        Get
            Return m_objects
        End Get
        Set(ByVal Value As Hashtable)
            m_objects = Value
        End Set
    End Property

    Public Property ObjectsName() As SortedList
        Get
            Return m_objectsName
        End Get
        Set(ByVal Value As SortedList)
            m_objectsName = Value
        End Set
    End Property

    Public Property ScriptAction() As Object
        Get
            Return m_scriptAction
        End Get
        Set(ByVal Value As Object)
            m_scriptAction = Value
        End Set
    End Property

    ''' <summary>
    ''' Read by OnLoad only once, so assigning Code while the form is open does not change the
    ''' editor text.
    ''' </summary>
    Public Property Code() As String
        Get
            Return m_code
        End Get
        Set(ByVal Value As String)
            m_code = Value
        End Set
    End Property

    Public Property CharsInTab() As Integer
        Get
            Return m_charInTabs
        End Get
        Set(ByVal Value As Integer)
            m_charInTabs = Value
        End Set
    End Property

    Public Property ActionName() As String
        Get
            Return m_actionName
        End Get
        Set(ByVal Value As String)
            m_actionName = Value
        End Set
    End Property

    Public Property ShowActionName() As Boolean
        Get
            Return m_showActionName
        End Get
        Set(ByVal Value As Boolean)
            m_showActionName = Value
        End Set
    End Property

    Public Property Resources() As LormeVio.IResources
        Get
            Return m_clsResources
        End Get
        Set(ByVal Value As LormeVio.IResources)
            m_clsResources = Value
        End Set
    End Property
    Public Property Title() As String
        Get
            Return m_title
        End Get
        Set(ByVal Value As String)
            m_title = Value
        End Set
    End Property

    Public ReadOnly Property Cancel() As Boolean
        Get
            Return m_cancel
        End Get
    End Property

    ''' <summary>
    ''' Asks for the action name through the ScriptName dialog when names are shown, and returns
    ''' True and marks the script dirty only if Display accepts. When names are hidden it returns
    ''' True without asking. If the dialog is declined, the function keeps its default result of
    ''' False, which makes Save give up the commit.
    ''' </summary>
    Private Function RenameAction() As Boolean
        If m_showActionName Then
            Dim action As New ScriptName
            If action.Display(m_actionName, m_clsResources, m_title, Icon) Then
                m_isDirty = True
                RenameAction = True
            End If
            action.Dispose()
        Else
            RenameAction = True
        End If
    End Function

    ''' <summary>
    ''' Decides whether File New or File Open may replace the current text. Unchanged text returns
    ''' True at once. Otherwise Yes returns True and No returns False, and No is the default button,
    ''' so pressing Enter keeps the text.
    ''' </summary>
    Private Function CheckForSave() As Boolean
        If m_isDirty Then
            Select Case MessageBox.Show(GetText(LNG_DISCAED_CHANGES), m_title, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                Case Windows.Forms.DialogResult.No
                    Return False
                Case Windows.Forms.DialogResult.Yes
                    Return True
            End Select
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Commits the editor text to m_code. It returns True only when ValidateScript passes and, for
    ''' an action with no name yet, RenameAction succeeds. Otherwise it falls through to the default
    ''' False and leaves m_code, m_save and the dirty flag untouched.
    ''' </summary>
    Private Function Save(Optional ByVal ExitAfterSave As Boolean = False) As Boolean
        If ValidateScript() Then
            Dim OkToSave As Boolean
            ' An empty name means the action has not been named yet, so a name is required before
            ' the first commit.
            If m_actionName = "" Then
                OkToSave = RenameAction()
            Else
                OkToSave = True
            End If
            If OkToSave Then
                m_code = editor.Text
                m_cancel = False
                m_save = True
                m_isDirty = False
                ' By the time OnClosing runs for this Close, m_save is already True, so the user
                ' is not asked a second time whether to save.
                If ExitAfterSave Then Close()
                Return True
            End If
        End If
    End Function

    ''' <summary>
    ''' A False result blocks the save, and the user stays in the editor with the warning shown.
    ''' With no script action, every text counts as valid.
    ''' </summary>
    Private Function ValidateScript() As Boolean
        If m_scriptAction Is Nothing Then
            Return True
        Else
            Dim errLst As String = ""
            ' Late-bound call: errLst is passed by reference and receives the error text, which
            ' the warning below displays.
            If m_scriptAction.ValidateScriptSilent(editor.Text, errLst) Then
                Return True
            Else
                MessageBox.Show(Me, errLst, m_title, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        End If
    End Function

    ''' <summary>
    ''' Each call creates a new Languages instance and resolves the id against the resources given
    ''' to the Resources property.
    ''' </summary>
    Public Function GetText(ByVal ID As Integer) As String
        Dim clsLng As New Languages
        Return clsLng.GetText(ID, m_clsResources)
    End Function

    ''' <summary>
    ''' Replaces menu captions, toolbar tooltips and the status text with localised strings. The
    ''' numeric arguments are resource keys for Languages.GetText. It does something only when
    ''' Resources is set, so the host must assign Resources before calling it.
    ''' </summary>
    Friend Sub Translate()
        If m_clsResources Is Nothing = False Then
            Cursor.Current = Cursors.WaitCursor
            Dim clsLng As New Languages
            fileMenuItem.Text = clsLng.GetText(4, m_clsResources)
            fileNewMenuItem.Text = clsLng.GetText(5, m_clsResources)
            fileOpenMenuItem.Text = clsLng.GetText(6, m_clsResources)
            fileSaveMenuItem.Text = clsLng.GetText(7, m_clsResources)
            filePrintMenuItem.Text = clsLng.GetText(8, m_clsResources)
            filePrintPreviewMenuItem.Text = clsLng.GetText(10, m_clsResources)
            filePageSetupMenuItem.Text = clsLng.GetText(8, m_clsResources)
            fileExitMenuItem.Text = clsLng.GetText(11, m_clsResources)
            editMenuItem.Text = clsLng.GetText(31, m_clsResources)
            editUndoMenuItem.Text = clsLng.GetText(32, m_clsResources)
            editRedoMenuItem.Text = clsLng.GetText(33, m_clsResources)
            editCutMenuItem.Text = clsLng.GetText(34, m_clsResources)
            editCopyMenuItem.Text = clsLng.GetText(35, m_clsResources)
            editPasteMenuItem.Text = clsLng.GetText(36, m_clsResources)
            editIndentMenuItem.Text = clsLng.GetText(37, m_clsResources)
            editOutdentMenuItem.Text = clsLng.GetText(38, m_clsResources)
            editCommentSelectionMenuItem.Text = clsLng.GetText(39, m_clsResources)
            editUncommentSelectionMenuItem.Text = clsLng.GetText(40, m_clsResources)
            editMakeUppercaseMenuItem.Text = clsLng.GetText(41, m_clsResources)
            editMakeLowercaseMenuItem.Text = clsLng.GetText(42, m_clsResources)
            editDeleteHorizontalWhitespaceMenuItem.Text = clsLng.GetText(43, m_clsResources)
            editClearBookmarksMenuItem.Text = clsLng.GetText(47, m_clsResources)
            editNextBookmarkMenuItem.Text = clsLng.GetText(45, m_clsResources)
            editPreviousBookmarkMenuItem.Text = clsLng.GetText(46, m_clsResources)
            editToggleBookmarkMenuItem.Text = clsLng.GetText(44, m_clsResources)
            searchMenu.Text = clsLng.GetText(48, m_clsResources)
            searchFindMenuItem.Text = clsLng.GetText(49, m_clsResources)
            searchIncrementalSearchMenuItem.Text = clsLng.GetText(50, m_clsResources)
            searchUseBackwardIncrementalSearchMenuItem.Text = clsLng.GetText(51, m_clsResources)
            optionsMenuItem.Text = clsLng.GetText(52, m_clsResources)
            optionsActionNameMenuItem.Text = clsLng.GetText(53, m_clsResources)
            optionsSaveAsHtmlMenuItem.Text = clsLng.GetText(54, m_clsResources)
            optionsSaveAsRtfMenuItem.Text = clsLng.GetText(55, m_clsResources)
            optionsSaveToFileMenuItem.Text = clsLng.GetText(56, m_clsResources)
            windowMenuItem.Text = clsLng.GetText(58, m_clsResources)
            windowSplitFourWayMenuItem.Text = clsLng.GetText(59, m_clsResources)
            windowSplitHorizontallyMenuItem.Text = clsLng.GetText(60, m_clsResources)
            windowSplitVerticallyMenuItem.Text = clsLng.GetText(61, m_clsResources)
            windowNoSplitsMenuItem.Text = clsLng.GetText(62, m_clsResources)
            fileSaveButton.ToolTipText = clsLng.GetText(14, m_clsResources)
            fileNewButton.ToolTipText = clsLng.GetText(12, m_clsResources)
            fileOpenButton.ToolTipText = clsLng.GetText(13, m_clsResources)
            filePrintButton.ToolTipText = clsLng.GetText(15, m_clsResources)
            filePrintPreviewButton.ToolTipText = clsLng.GetText(16, m_clsResources)
            editCutButton.ToolTipText = clsLng.GetText(17, m_clsResources)
            editCopyButton.ToolTipText = clsLng.GetText(18, m_clsResources)
            editPasteButton.ToolTipText = clsLng.GetText(19, m_clsResources)
            editCommentSelectionButton.ToolTipText = clsLng.GetText(24, m_clsResources)
            editUncommentSelectionButton.ToolTipText = clsLng.GetText(25, m_clsResources)
            editUndoButton.ToolTipText = clsLng.GetText(20, m_clsResources)
            editRedoButton.ToolTipText = clsLng.GetText(21, m_clsResources)
            editNextBookmarkButton.ToolTipText = clsLng.GetText(27, m_clsResources)
            editPreviousBookmarkButton.ToolTipText = clsLng.GetText(28, m_clsResources)
            editClearBookmarksButton.ToolTipText = clsLng.GetText(29, m_clsResources)
            editOutdentButton.ToolTipText = clsLng.GetText(22, m_clsResources)
            editIndentButton.ToolTipText = clsLng.GetText(23, m_clsResources)
            editToggleBookmarkButton.ToolTipText = clsLng.GetText(26, m_clsResources)
            paramBuilder.ToolTipText = clsLng.GetText(30, m_clsResources)
            ' The status panel starts with the same ready text that editor_IncrementalSearch
            ' restores when a search ends.
            messagePanel.Text = clsLng.GetText(LNG_READY, m_clsResources)
            Cursor.Current = Cursors.Default
        End If
    End Sub

#End Region

#Region "Private methods"

    ''' <summary>
    ''' True only when a host object table is set and contains the lower-cased name. With no table
    ''' the result is the default False, and GetSourceObjectFromContext then falls back to
    ''' GetDynamicObject.
    ''' </summary>
    Private Function ObjectExists(ByVal Name As String) As Boolean
        If m_objects Is Nothing = False Then
            Return m_objects.ContainsKey(Name.ToLower())
        End If
    End Function

    ''' <summary>
    ''' Linear, case-sensitive scan of the items already in the list. ShowMemberList uses it to add
    ''' each name once, since a type library can list several members under one name, such as a
    ''' property's get and put accessors.
    ''' </summary>
    Private Function MemberListItemExists(ByVal MemberList As IntelliPromptMemberList, ByVal Name As String) As Boolean
        If MemberList Is Nothing = False Then
            For I As Integer = 0 To MemberList.Count - 1
                If MemberList(I).Text = Name Then
                    Return True
                End If
            Next
        End If
    End Function

    ''' <summary>
    ''' Resolves the dotted chain before the caret to the interface whose members should be listed.
    ''' SourceObjectName receives the chain's first identifier, and IsInSubString reports whether
    ''' the scan ended inside a string literal; ShowMemberList uses both to decide whether to show
    ''' the root list. Each failed step returns Nothing.
    ''' </summary>
    Private Function GetFinalObjectInterfaceInfo(Optional ByRef SourceObjectName As String = Nothing, Optional ByRef IsInSubString As Boolean = False) As TLI.InterfaceInfo
        ' Position 0 makes GetContextString start at the caret.
        Dim ContextString As String = GetContextString(0, IsInSubString)
        If ContextString = "" Then
            Return Nothing
        End If

        Dim Sourceobj As Object = GetSourceObjectFromContext(ContextString, SourceObjectName)
        If Sourceobj Is Nothing Then
            Return Nothing
        End If

        Return GetInterfaceFromContext(ContextString, Sourceobj)
    End Function

    ''' <summary>
    ''' Takes the leading identifier of the context and returns the host object of that name.
    ''' Failing that, it returns an object created from a CreateObject assignment earlier in the
    ''' script.
    ''' </summary>
    Private Function GetSourceObjectFromContext(ByVal Context As String, Optional ByRef SourceObjectName As String = Nothing) As Object
        SourceObjectName = ExtractContextSourceObjName(Context)
        ' In VB an empty string compares equal to Nothing, so a context that starts with a dot or
        ' another non-identifier character ends the lookup here.
        If SourceObjectName = Nothing Then
            Return Nothing
        End If
        If ObjectExists(SourceObjectName) Then
            Return m_objects.Item(SourceObjectName.ToLower)
        Else
            Return GetDynamicObject(SourceObjectName)
        End If
    End Function

    ''' <summary>
    ''' Finds the last assignment of the form Set Name = CreateObject("Lib.Class") before the
    ''' selection start and creates that class, so that its type information can be read. Without
    ''' such an assignment it searches for the same form written with Helper.CreateObject and
    ''' creates the class through the application's Utils object. Creation failures return Nothing.
    ''' The Console line only writes a trace.
    ''' </summary>
    Private Function GetDynamicObject(ByVal ObjectName As String) As Object
        Console.WriteLine("GetDynamicObject: " & ObjectName)
        Dim Pattern As String
        ' \x28, \x22 and \x29 match the opening parenthesis, the double quote and the closing
        ' parenthesis, and the group accepts two runs of word characters joined by one dot. The
        ' name is inserted without escaping, which works because ExtractContextSourceObjName
        ' yields only letters, digits and underscores. A whitespace character is required before
        ' Set.
        Pattern = "\sSet " & ObjectName & "\s*=\s*CreateObject\x28\x22(\w+\.\w+)\x22\x29"
        Dim myMatches As MatchCollection = Regex.Matches _
        (editor.Text.Substring(0, editor.Document.CurrentView.Selection.FirstOffset), Pattern, RegexOptions.IgnoreCase Or RegexOptions.Multiline)
        If myMatches.Count > 0 Then
            ' The last match is the assignment nearest the caret. For example, with two Set x
            ' lines before the caret, the second one decides the class.
            Dim Match As Match = myMatches(myMatches.Count - 1)
            Try
                ' CreateObject makes a real instance of the COM class, and that instance is what
                ' GetInterfaceFromContext reads type information from.
                Return CreateObject(Match.Groups(1).Value)
            Catch
                Return Nothing
            End Try
        Else
            ' Same pattern, but for objects created through the script's Helper object.
            Pattern = "\sSet " & ObjectName & "\s*=\s*Helper\.CreateObject\x28\x22(\w+\.\w+)\x22\x29"
            myMatches = Regex.Matches _
            (editor.Text.Substring(0, editor.Document.CurrentView.Selection.FirstOffset), Pattern, RegexOptions.IgnoreCase Or RegexOptions.Multiline)
            If myMatches.Count > 0 Then
                Dim Match As Match = myMatches(myMatches.Count - 1)
                Try
                    Return Instances.Application.AppObject.Utils.CreateObject(Match.Groups(1).Value)
                Catch
                    Return Nothing
                End Try
            Else
                Return Nothing
            End If
        End If
    End Function

    ''' <summary>
    ''' Finds the member named by the identifier that ends at Position, for the quick-info tooltip.
    ''' The chain is walked with one trailing level skipped: for App.Doc.Item the walk stops at
    ''' Doc's interface, and Item is looked up there. A chain with only one name returns Nothing,
    ''' because skipping a level leaves GetInterfaceFromContext a negative last level.
    ''' </summary>
    Private Function GetFinalObjectMemberInfo(ByVal Position As Integer) As TLI.MemberInfo
        Dim ContextString As String = GetContextString(Position)
        If ContextString = "" Then
            Return Nothing
        End If

        Dim SourceObjectName As String = ""
        Dim Sourceobj As Object = GetSourceObjectFromContext(ContextString, SourceObjectName)
        If Sourceobj Is Nothing Then
            Return Nothing
        End If

        Dim objInfo As TLI.InterfaceInfo = GetInterfaceFromContext(ContextString, Sourceobj, 1)
        If objInfo Is Nothing Then
            Return Nothing
        End If

        ' GetBuffer with nothing skipped returns the last identifier of the context, which is the
        ' name to look up.
        Return GetMemberInfoFromInterface(objInfo, GetBuffer(ContextString, 0))
    End Function

    ''' <summary>
    ''' Scans backwards from a 1-based position (0 means the caret) and collects the dotted
    ''' identifier chain that ends there, leaving out anything inside parentheses. For x =
    ''' App.Doc.Item(1).Na with the caret after Na, the result is App.Doc.Item.Na: the space before
    ''' App stops the scan, and (1) is tracked through openParam but not copied. KeepParameters
    ''' copies every scanned character instead.
    ''' </summary>
    Private Function GetContextString(Optional ByVal Position As Integer = Nothing, Optional ByRef IsInSubString As Boolean = Nothing, Optional ByVal KeepParameters As Boolean = False) As String
        Dim result As String = ""
        Dim [char] As Boolean
        Dim context As String
        Dim originalPos As Integer
        If Position = 0 Then
            originalPos = editor.Document.CurrentView.Selection.FirstOffset
        Else
            originalPos = Position
        End If
        Dim text As String = editor.Document.Text
        Dim Stop_ As Boolean = False
        IsInSubString = False
        Dim openParam As Long = 0
        Dim I As Integer = originalPos
        Do While I >= 1
            ' 40, 41, 34, 32 and 46 are the ASCII codes of the opening parenthesis, the closing
            ' parenthesis, the double quote, the space and the dot.
            Select Case Asc(Mid(text, I, 1))
                ' An opening parenthesis either closes a group counted from a later closing
                ' parenthesis or, when none is open, ends the chain. For Foo(App.Na the scan stops
                ' before Foo and returns App.Na.
                Case 40
                    [char] = True
                    If IsInSubString = False Then
                        If openParam = 0 Then
                            Stop_ = True
                        Else
                            openParam -= 1
                        End If
                    End If
                Case 41
                    [char] = True
                    If IsInSubString = False Then openParam += 1
                Case 34
                    [char] = True
                    IsInSubString = Not IsInSubString
                ' A space stops the scan even between parentheses, and so does a comma through the
                ' Case Else branch. For App.Item(1, 2).Na, openParam is still above zero when the
                ' scan stops, and the result is empty.
                Case 32
                    [char] = True
                    If IsInSubString = False Then Stop_ = True
                ' A single dot is copied as part of the chain. Two dots in a row, outside
                ' parentheses and strings, end it, so only the part after them remains.
                Case 46, 190
                    [char] = False
                    If I <= 1 Then
                        'do nothing
                    Else
                        Select Case Asc(Mid(text, I - 1, 1))
                            Case 46, 190
                                Stop_ = openParam = 0 And IsInSubString = False
                            Case Else
                                'do nothing
                        End Select
                    End If
                ' Any other character outside a string must be an identifier character. Anything
                ' else, such as = or +, ends the chain, including inside parentheses, where
                ' identifier characters are checked but not copied.
                Case Else
                    [char] = False
                    If IsInSubString = False Then
                        If Not IsValidChar(Mid(text, I, 1)) Then Stop_ = True
                    End If
            End Select
            If Stop_ Then Exit Do
            ' And binds tighter than Or, so KeepParameters alone is enough to copy the character.
            If IsInSubString = False And openParam = 0 And [char] = False Or KeepParameters Then
                result = Mid(text, I, 1) & result
            End If
            I -= 1
        Loop
        ' A scan that ends inside a string literal, or with unmatched closing parentheses, yields
        ' an empty string, and every caller treats that as nothing to resolve.
        If IsInSubString = False Then
            If openParam = 0 Then
                context = result
            Else
                context = ""
            End If
        Else
            context = ""
        End If
        GetContextString = context
    End Function

    ''' <summary>
    ''' Returns the leading run of identifier characters, for example App for App.Doc.Na. An empty
    ''' context, or one that starts with a non-identifier character, gives an empty string.
    ''' </summary>
    Private Function ExtractContextSourceObjName(ByVal Context As String) As String
        Dim result As String = ""
        If Len(Context) > 0 Then
            For I As Integer = 1 To Len(Context)
                If IsValidChar(Mid(Context, I, 1)) Then
                    result &= Mid(Context, I, 1)
                Else
                    Exit For
                End If
            Next
        End If
        ExtractContextSourceObjName = result
    End Function

    ''' <summary>
    ''' Starts from the type information of RequestedObject and, for each later segment of the
    ''' dotted context, moves to the interface that the member of that name returns. RevLvlToSkip
    ''' drops segments from the end: ShowMemberList passes 0 and quick info passes 1. With 0,
    ''' App.Doc.Na resolves Doc, finds no member for the unfinished Na on the last level and returns
    ''' Doc's interface. A miss on an earlier level returns Nothing.
    ''' </summary>
    Private Function GetInterfaceFromContext(ByVal Context As String, ByRef RequestedObject As Object, Optional ByVal RevLvlToSkip As Integer = Nothing) As TLI.InterfaceInfo
        Dim tlbapp As New TLI.TLIApplication

        Dim objInfo As TLI.InterfaceInfo = Nothing
        If Not RequestedObject Is Nothing Then
            Dim splContext As String() = Split(Context, ".")
            ' Segment 0 is the source object itself, so the walk begins at index 1. A single
            ' segment with one level skipped gives -1, and the function returns Nothing.
            Dim lastLvl As Integer = UBound(splContext) - RevLvlToSkip
            If lastLvl < 0 Then Exit Function

            objInfo = tlbapp.InterfaceInfoFromObject(RequestedObject)
            Dim Member As TLI.MemberInfo
            Dim Item As String
            For J As Integer = 1 To lastLvl
                Item = splContext(J)
                ' A trailing dot, as in App.Doc., leaves an empty last segment. The loop skips it,
                ' so Doc's members are listed.
                If Item <> vbNullString Then
                    Member = GetMemberInfoFromInterface(objInfo, Item)
                    If Member Is Nothing Then
                        If J = lastLvl Then
                            Exit For
                        Else
                            Return Nothing
                        End If
                    End If
                    ' When the member's return type is not an interface, objInfo becomes Nothing,
                    ' and the next level then finds no member.
                    objInfo = GetInterfaceFromMemberInfo(Member)
                End If
            Next
        End If
        Return objInfo
    End Function

    ''' <summary>
    ''' Looks up a member by name directly on an object's own interface, without walking a chain.
    ''' </summary>
    Private Function GetMemberInfoFromObject(ByRef ContextObject As Object, ByVal Member As String) As TLI.MemberInfo
        Dim tlbapp As New TLI.TLIApplication
        Dim objInfo As TLI.InterfaceInfo = tlbapp.InterfaceInfoFromObject(ContextObject)
        Return GetMemberInfoFromInterface(objInfo, Member)
    End Function

    ''' <summary>
    ''' Returns the first member whose name equals Member regardless of case, or Nothing when the
    ''' interface is Nothing or has no such member. An error raised while the members are enumerated
    ''' jumps to the handler, which resumes at Exitus and returns Nothing.
    ''' </summary>
    Private Function GetMemberInfoFromInterface(ByVal InterfaceInfo As TLI.InterfaceInfo, ByVal Member As String) As TLI.MemberInfo
        On Error GoTo ErrHandle
        Dim Item As TLI.MemberInfo
        Dim objMember As TLI.MemberInfo = Nothing

        If Not InterfaceInfo Is Nothing Then
            For Each Item In InterfaceInfo.Members

                ' vbTextCompare makes the match case-insensitive, in line with VBScript names, so
                ' typing app.doc still resolves.
                If StrComp(Item.Name, Member, vbTextCompare) = 0 Then
                    Return Item
                End If

            Next Item
        End If
Exitus:
        Return objMember

ErrHandle:
        Resume Exitus
    End Function

    ''' <summary>
    ''' Gives the interface a member returns, which lets GetInterfaceFromContext step one level down
    ''' a chain. A member whose return type information is not an interface yields Nothing.
    ''' </summary>
    Private Function GetInterfaceFromMemberInfo(ByVal MemberInfo As TLI.MemberInfo) As TLI.InterfaceInfo
        If MemberInfo Is Nothing Then
            Return Nothing
        ElseIf TypeOf (MemberInfo.ReturnType.TypeInfo) Is TLI.InterfaceInfo Then
            Return DirectCast(MemberInfo.ReturnType.TypeInfo, TLI.InterfaceInfo)
        Else : Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Accepts only ASCII digits, letters and the underscore, judged by the first character of
    ''' MyChar. Accented and other non-ASCII letters count as separators, so a scan stops at them.
    ''' </summary>
    Private Function IsValidChar(ByVal MyChar As String) As Boolean
        Dim getAsc As Long = Asc(MyChar)
        Select Case True
            Case getAsc >= AscW("0") And getAsc <= AscW("9")
                Return True
            Case getAsc >= AscW("A") And getAsc <= AscW("Z")
                Return True
            Case getAsc >= AscW("a") And getAsc <= AscW("z")
                Return True
            Case getAsc = AscW("_")
                Return True
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' Collects the run of identifier characters that ends CharsToSkip characters before the end of
    ''' Value, for example Item for App.Doc.Item with nothing skipped. A non-identifier character at
    ''' that spot gives an empty string.
    ''' </summary>
    Private Function GetBuffer(ByVal Value As String, ByVal CharsToSkip As Integer) As String
        Dim result As String = ""
        For I As Integer = Len(Value) - CharsToSkip To 1 Step -1
            If IsValidChar(Mid(Value, I, 1)) Then
                result = Mid(Value, I, 1) & result
            Else
                Exit For
            End If
        Next
        GetBuffer = result
    End Function

    ''' <summary>
    ''' Builds a VB-style signature for the quick-info tooltip from the member's parameter and
    ''' return-type information. For example, a member Open with a ByVal String Path and an optional
    ''' ByRef Long Mode defaulting to 1 that returns VT_DISPATCH reads Open(ByVal Path As String,
    ''' [ByRef Mode As Long] = 1) As Object.
    ''' </summary>
    Private Function GetMemberDeclare(ByVal MemberInfo As TLI.MemberInfo) As String
        Dim sResult As String = MemberInfo.Name & "("
        Dim s As String
        Dim I As Integer
        For Each prm As TLI.ParameterInfo In MemberInfo.Parameters
            I += 1
            If prm.Optional Then sResult &= "["

            ' VT_BYREF is a flag bit combined with the base type, so it is tested with a mask and
            ' not by equality.
            If (prm.VarTypeInfo.VarType And TLI.TliVarType.VT_BYREF) = TLI.TliVarType.VT_BYREF Then
                sResult &= "ByRef "
            Else
                sResult &= "ByVal "
            End If

            sResult &= prm.Name

            '1.Check for vbArray and pArray attributes. 
            '2.If neither is listed, check for ellipsis attribute.
            '3.If all checks fail, the variable is not an array.
            Select Case True
                Case (prm.VarTypeInfo.VarType And TLI.TliVarType.VT_ARRAY) = TLI.TliVarType.VT_ARRAY
                    sResult &= "() " 'Variable is a vbArray
                Case (prm.VarTypeInfo.VarType And TLI.TliVarType.VT_VECTOR) = TLI.TliVarType.VT_VECTOR
                    sResult &= "(" & ")" 'Variable is a pArray
            End Select

            'Get the parameter type
            If True Then
                Dim v As TLI.VarTypeInfo = prm.VarTypeInfo
                ' When the masked type is VT_EMPTY, the type name is read from TypeInfo instead,
                ' with one leading underscore removed, so _Document is shown as Document.
                Select Case (v.VarType And Not (TLI.TliVarType.VT_ARRAY Or TLI.TliVarType.VT_VECTOR))
                    Case TLI.TliVarType.VT_EMPTY
                        s = v.TypeInfo.Name
                        If s(0) = "_"c Then
                            sResult &= " As " & s.Remove(0, 1)
                        Else : sResult &= " As " & s
                        End If
                    Case Else
                        ' The array, vector and by-reference bits are masked off, so
                        ' VarTypeToString sees only the base type.
                        sResult &= " As " & VarTypeToString(v.VarType And Not (TLI.TliVarType.VT_ARRAY Or TLI.TliVarType.VT_VECTOR Or TLI.TliVarType.VT_BYREF))
                End Select

            End If

            If prm.Optional Then sResult &= "]"

            'Flags
            If (prm.Flags And TLI.ParamFlags.PARAMFLAG_FHASDEFAULT) = TLI.ParamFlags.PARAMFLAG_FHASDEFAULT Then
                ' The default value is joined as plain text, so a string default appears without
                ' quotes.
                If Not prm.DefaultValue Is Nothing Then sResult &= " = " & prm.DefaultValue
            End If

            'Separator
            If I < MemberInfo.Parameters.Count Then
                sResult &= ", "
            End If

        Next
        sResult &= ")"
        ' The return type follows the same VT_EMPTY rule as the parameters. VT_VOID adds nothing,
        ' so a member with no result ends at the closing parenthesis.
        Select Case MemberInfo.ReturnType.VarType
            Case TLI.TliVarType.VT_EMPTY
                s = MemberInfo.ReturnType.TypeInfo.Name
                If s(0) = "_"c Then
                    sResult &= " As " & s.Remove(0, 1)
                Else : sResult &= " As " & s
                End If
            Case TLI.TliVarType.VT_VOID
                'do nothing
            Case Else
                sResult &= " As " & VarTypeToString(MemberInfo.ReturnType.VarType)
        End Select

        Return sResult
    End Function

    ''' <summary>
    ''' Maps the common variant types to VB type names. Any other type falls back to the enum
    ''' member's own name, so VT_I2 is shown as VT_I2 and not as Integer.
    ''' </summary>
    Private Function VarTypeToString(ByVal VarType As TLI.TliVarType) As String
        Select Case VarType
            Case TLI.TliVarType.VT_BSTR
                Return "String"
            Case TLI.TliVarType.VT_VARIANT
                Return "Variant"
            Case TLI.TliVarType.VT_BOOL
                Return "Boolean"
            Case TLI.TliVarType.VT_I4
                Return "Long"
            Case TLI.TliVarType.VT_R4
                Return "Single"
            Case TLI.TliVarType.VT_DISPATCH
                Return "Object"
            Case Else
                Return VarType.ToString()
        End Select
    End Function
#End Region

#Region "Public Events"
    ''' <summary>
    ''' One options object is shared by every Find/Replace form opened from this editor, so search
    ''' settings carry over from one opening to the next.
    ''' </summary>
    Private findReplaceOptions As New FindReplaceOptions()

    ''' <summary>
    ''' Loads the VBScript language definition from the application's base directory, applies the
    ''' tab width and puts m_code into the editor. If the language file is missing, the FileStream
    ''' constructor throws and the form does not finish loading.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        Cursor.Current = Cursors.WaitCursor
        With editor
            Using fs As New FileStream(AppDomain.CurrentDomain.BaseDirectory & "ActiproSoftware.VBScript.language", FileMode.Open, FileAccess.Read)
                .LoadLanguageDomainFromBinary(fs)
            End Using
            .CharsInTab = m_charInTabs
            ' Setting the text raises TextChanged, which is why the dirty flag is cleared only
            ' after this point.
            .Document.Text = m_code
        End With
        optionsActionNameMenuItem.Visible = m_showActionName
        m_code = Nothing
        m_isDirty = False
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Runs the save prompt unless Save has already committed the text. With changes: Cancel keeps
    ''' the form open, No closes it and reports Cancel to the host, and Yes closes it only if Save
    ''' succeeds, so a failed validation or a declined name keeps the form open. Without changes,
    ''' closing counts as a cancel.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As CancelEventArgs)
        MyBase.OnClosing(e)
        If Not m_save Then
            editor.IntelliPrompt.InfoTip.Hide()
            If m_isDirty Then
                ' The info tip is hidden before this message box appears.
                Select Case MessageBox.Show(Me, GetText(LNG_SAVE_CHANGES), m_title, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                    Case Windows.Forms.DialogResult.Cancel
                        e.Cancel = True
                    Case Windows.Forms.DialogResult.No
                        m_cancel = True
                    Case Windows.Forms.DialogResult.Yes
                        If Not Save() Then
                            e.Cancel = True
                            Exit Sub
                        End If
                End Select
            Else
                m_cancel = True
            End If
        End If
    End Sub

    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        MyBase.OnClosed(e)
        ' A Find/Replace left open closes with the editor. Mono does not close the forms a modal form
        ' owns, and one left alive would be finalized at the end of the process, against this disposed form.
        For Each owned As Form In OwnedForms
            owned.Close()
            owned.Dispose()
        Next
        ' Layout is suspended before the editor is removed from Controls and disposed, so removing
        ' it does not start a layout of a control that is being torn down.
        editor.SuspendLayout()
        Controls.Remove(editor)
        editor.Dispose()
    End Sub

    ''' <summary>
    ''' Escape closes the form, except within 100 ms after the member list closed, when that same
    ''' key press most likely dismissed the list.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        If e.KeyValue = Keys.Escape Then
            ' For example, if the list closed at tick 5000 and Escape arrives at tick 5080, 5100 <
            ' 5080 is False and the form stays open; at tick 5150 it closes.
            If (m_lastMemberListClosing + 100) < Environment.TickCount Then Close()
        End If
    End Sub

    Public Sub SetStatusMessage(ByVal text As String)
        messagePanel.Text = text
    End Sub

    ''' <summary>
    ''' Central dispatcher for menu, toolbar and context commands. Edit commands go straight to the
    ''' current view or the undo/redo manager, file commands handle dialogs and the dirty flag, and
    ''' window commands change the view splits. ParamBuilder is not handled here; the toolbar
    ''' handlers send it to ShowParamBuilder.
    ''' </summary>
    Private Sub ExecuteAppAction(ByVal action As AppAction)
        Select Case action
            Case AppAction.EditClearBookmarks
                Me.editor.Document.Indicators.Clear(BookmarkIndicator.DefaultName)

            Case AppAction.EditCommentSelection
                ' The apostrophe is the VBScript line-comment prefix and is used for both
                ' commenting and uncommenting.
                Me.editor.Document.CurrentView.CommentLines("'")

            Case AppAction.EditCopy
                Me.editor.Document.CurrentView.CopyToClipboard()

            Case AppAction.EditCut
                Me.editor.Document.CurrentView.CutToClipboard()

            Case AppAction.EditDelete
                Me.editor.Document.CurrentView.Delete()

            Case AppAction.EditDeleteHorizontalWhitespace
                Me.editor.Document.CurrentView.DeleteHorizontalWhitespace()

            Case AppAction.EditIndent
                Me.editor.Document.CurrentView.Indent()

            Case AppAction.EditMakeLowercase
                Me.editor.Document.CurrentView.ChangeCharacterCasing(CharacterCasing.Lower)

            Case AppAction.EditMakeUppercase
                Me.editor.Document.CurrentView.ChangeCharacterCasing(CharacterCasing.Upper)

            Case AppAction.EditNextBookmark
                Me.editor.Document.CurrentView.GotoNextLineIndicator(BookmarkIndicator.DefaultName)

            Case AppAction.EditOutdent
                Me.editor.Document.CurrentView.Outdent()

            Case AppAction.EditPaste
                Me.editor.Document.CurrentView.PasteFromClipboard()

            Case AppAction.EditPreviousBookmark
                Me.editor.Document.CurrentView.GotoPreviousLineIndicator(BookmarkIndicator.DefaultName)

            Case AppAction.EditRedo
                Me.editor.Document.UndoRedo.Redo()

            Case AppAction.EditToggleBookmark
                ' Presence is tested on the line of the selection's end, and a new bookmark goes
                ' on the line of its start. With no selection, both are the caret's line.
                If Me.editor.Document.Lines(Me.editor.Document.CurrentView.Selection.EndPosition.Line).Indicators.Contains(BookmarkIndicator.DefaultName) Then
                    Me.editor.Document.Lines(Me.editor.Document.CurrentView.Selection.EndPosition.Line).Indicators.Clear(BookmarkIndicator.DefaultName)

                Else
                    Me.editor.Document.Indicators.Add(New BookmarkIndicator(), Me.editor.Document.CurrentView.Selection.FirstPosition.Line)

                End If

            Case AppAction.EditUncommentSelection
                Me.editor.Document.CurrentView.UncommentLines("'")

            Case AppAction.EditUndo
                Me.editor.Document.UndoRedo.Undo()

            Case AppAction.FileNew
                ' Clearing the text raises TextChanged, so the dirty flag is reset after the
                ' clear.
                If CheckForSave() Then
                    editor.Text = ""
                    m_isDirty = False
                End If

            Case AppAction.FileOpen
                openFileDialog.Filter = "Text Documents (*.txt)|*.txt"
                ' The file is picked before the discard check, so cancelling the file dialog never
                ' prompts. The loaded text is marked dirty, so closing asks whether to keep it.
                ' The file name becomes the default name for later save dialogs.
                If openFileDialog.ShowDialog <> DialogResult.Cancel Then
                    If CheckForSave() Then
                        saveFileDialog.FileName = openFileDialog.FileName
                        editor.LoadFile(openFileDialog.FileName)
                        m_isDirty = True
                    End If
                End If

            ' The dialog edits the editor's own PrintDocument, so its settings apply to later
            ' printing and previews.
            Case AppAction.FilePageSetup
                Dim dlg As New PageSetupDialog
                dlg.Document = editor.PrintSettings.PrintDocument
                dlg.ShowDialog(Me)
                dlg.Dispose()

            Case AppAction.FilePrint
                editor.Print(True)

            Case AppAction.FilePrintPreview
                editor.PrintPreview()

            Case AppAction.FileSave
                ' FileSave commits the script and closes the form. Save To File below only writes
                ' a text file and leaves m_code and the dirty flag alone.
                Save(True)

            Case AppAction.FileSaveToFile
                saveFileDialog.Filter = "Text Documents (*.txt)|*.txt"
                If saveFileDialog.ShowDialog <> DialogResult.Cancel Then
                    ' LineEndStyle.Unchanged writes the line endings as they are in the document.
                    ' The same holds for the HTML and RTF exports below.
                    editor.SaveFile(saveFileDialog.FileName, LineEndStyle.Unchanged)
                End If

            Case AppAction.FileExoportToHtml
                saveFileDialog.Filter = "Web Page (*.htm;*.html)|*.htm;*.html"
                If saveFileDialog.ShowDialog <> DialogResult.Cancel Then
                    editor.SaveFileAsHtml(saveFileDialog.FileName, LineEndStyle.Unchanged)
                End If

            Case AppAction.FileExportToRtf
                saveFileDialog.Filter = "Rich Text Format (*.rtf)|*.rtf"
                If saveFileDialog.ShowDialog <> DialogResult.Cancel Then
                    editor.SaveFileAsRtf(saveFileDialog.FileName, LineEndStyle.Unchanged)
                End If

            ' The splitter type is set on every window command. A new split goes at half the
            ' display rectangle: a height of 401 gives 200.5, which the Integer assignment rounds
            ' to even, giving 200. A position of 0 removes a split, and a split that already
            ' exists is kept, not re-centred.
            Case AppAction.WindowNoSplits, AppAction.WindowSplitFourWay, AppAction.WindowSplitHorizontally, AppAction.WindowSplitVertically
                Dim clientRect As Rectangle
                Me.editor.SplitterType = ViewSplitter.UIViewSplitterType.ViewSplitter
                Select Case action
                    Case AppAction.WindowNoSplits
                        If Me.editor.Document.HasHorizontalSplit Then Me.editor.Document.HorizontalSplitPosition = 0
                        If Me.editor.Document.HasVerticalSplit Then Me.editor.Document.VerticalSplitPosition = 0
                    Case AppAction.WindowSplitFourWay
                        If Not Me.editor.Document.HasHorizontalSplit Then
                            clientRect = Me.editor.Document.DisplayRectangle
                            Me.editor.Document.HorizontalSplitPosition = clientRect.Height / 2
                        End If
                        If Not Me.editor.Document.HasVerticalSplit Then
                            clientRect = Me.editor.Document.DisplayRectangle
                            Me.editor.Document.VerticalSplitPosition = clientRect.Width / 2
                        End If
                    Case AppAction.WindowSplitHorizontally
                        If Me.editor.Document.HasVerticalSplit Then Me.editor.Document.VerticalSplitPosition = 0
                        If Not Me.editor.Document.HasHorizontalSplit Then
                            clientRect = Me.editor.Document.DisplayRectangle
                            Me.editor.Document.HorizontalSplitPosition = clientRect.Height / 2
                        End If
                    Case AppAction.WindowSplitVertically
                        If Me.editor.Document.HasHorizontalSplit Then Me.editor.Document.HorizontalSplitPosition = 0
                        If Not Me.editor.Document.HasVerticalSplit Then
                            clientRect = Me.editor.Document.DisplayRectangle
                            Me.editor.Document.VerticalSplitPosition = clientRect.Width / 2
                        End If
                End Select
                ' Exactly one of the four window menu items ends up checked, the one that matches
                ' the chosen action.
                Me.windowNoSplitsMenuItem.Checked = action = AppAction.WindowNoSplits
                Me.windowSplitFourWayMenuItem.Checked = action = AppAction.WindowSplitFourWay
                Me.windowSplitHorizontallyMenuItem.Checked = action = AppAction.WindowSplitHorizontally
                Me.windowSplitVerticallyMenuItem.Checked = action = AppAction.WindowSplitVertically
        End Select
    End Sub

    Private Sub toolBar_ButtonClick(ByVal sender As Object, ByVal e As ToolBarButtonClickEventArgs) Handles toolBar.ButtonClick
        ' Enum.Parse matches the tag case-sensitively and throws if a button's Tag is not the name
        ' of an AppAction member.
        Dim action As AppAction = CType([Enum].Parse(GetType(AppAction), e.Button.Tag.ToString), AppAction)
        Select Case action
            Case AppAction.ParamBuilder : ShowParamBuilder(sender, e)
            Case Else
                ExecuteAppAction(action)
        End Select
    End Sub

    ''' <summary>
    ''' Only the parameter builder responds to a button's drop-down arrow; other actions ignore it.
    ''' </summary>
    Private Sub toolBar_ButtonDropDown(ByVal sender As Object, ByVal e As ToolBarButtonClickEventArgs) Handles toolBar.ButtonDropDown
        Dim action As AppAction = CType([Enum].Parse(GetType(AppAction), e.Button.Tag.ToString), AppAction)
        Select Case action
            Case AppAction.ParamBuilder : ShowParamBuilder(sender, e)
        End Select
    End Sub

    ''' <summary>
    ''' The context-menu commands use the same dispatch as the Edit menu.
    ''' </summary>
    Private Sub contextCopyMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ExecuteAppAction(AppAction.EditCopy)
    End Sub

    Private Sub contextCutMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ExecuteAppAction(AppAction.EditCut)
    End Sub

    Private Sub contextPasteMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ExecuteAppAction(AppAction.EditPaste)
    End Sub

    Private Sub contextRedoMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ExecuteAppAction(AppAction.EditRedo)
    End Sub

    Private Sub contextUndoMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ExecuteAppAction(AppAction.EditUndo)
    End Sub

    Private Sub editClearBookmarksMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles editClearBookmarksMenuItem.Click
        ExecuteAppAction(AppAction.EditClearBookmarks)
    End Sub

    Private Sub editCommentSelectionMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles editCommentSelectionMenuItem.Click
        ExecuteAppAction(AppAction.EditCommentSelection)
    End Sub

    Private Sub editCopyMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles editCopyMenuItem.Click
        ExecuteAppAction(AppAction.EditCopy)
    End Sub

    Private Sub editCutMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles editCutMenuItem.Click
        ExecuteAppAction(AppAction.EditCut)
    End Sub

    Private Sub editDeleteHorizontalWhitespaceMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles editDeleteHorizontalWhitespaceMenuItem.Click
        ExecuteAppAction(AppAction.EditDeleteHorizontalWhitespace)
    End Sub

    Private Sub editDeleteMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        ExecuteAppAction(AppAction.EditDelete)
    End Sub

    Private Sub editIndentMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles editIndentMenuItem.Click
        ExecuteAppAction(AppAction.EditIndent)
    End Sub

    Private Sub editMakeLowercaseMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles editMakeLowercaseMenuItem.Click
        ExecuteAppAction(AppAction.EditMakeLowercase)
    End Sub

    Private Sub editMakeUppercaseMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles editMakeUppercaseMenuItem.Click
        ExecuteAppAction(AppAction.EditMakeUppercase)
    End Sub

    Private Sub editNextBookmarkMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles editNextBookmarkMenuItem.Click
        ExecuteAppAction(AppAction.EditNextBookmark)
    End Sub

    Private Sub editOutdentMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles editOutdentMenuItem.Click
        ExecuteAppAction(AppAction.EditOutdent)
    End Sub

    Private Sub editPasteMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles editPasteMenuItem.Click
        ExecuteAppAction(AppAction.EditPaste)
    End Sub

    Private Sub editPreviousBookmarkMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles editPreviousBookmarkMenuItem.Click
        ExecuteAppAction(AppAction.EditPreviousBookmark)
    End Sub

    Private Sub editRedoMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles editRedoMenuItem.Click
        ExecuteAppAction(AppAction.EditRedo)
    End Sub

    Private Sub editToggleBookmarkMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles editToggleBookmarkMenuItem.Click
        ExecuteAppAction(AppAction.EditToggleBookmark)
    End Sub

    Private Sub editUncommentSelectionMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles editUncommentSelectionMenuItem.Click
        ExecuteAppAction(AppAction.EditUncommentSelection)
    End Sub

    Private Sub editUndoMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles editUndoMenuItem.Click
        ExecuteAppAction(AppAction.EditUndo)
    End Sub

    ''' <summary>
    ''' Exit goes through OnClosing like any other close, so the save prompt still applies.
    ''' </summary>
    Private Sub fileExitMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles fileExitMenuItem.Click
        Close()
    End Sub

    Private Sub fileNewMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles fileNewMenuItem.Click
        ExecuteAppAction(AppAction.FileNew)
    End Sub

    Private Sub fileOpenMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles fileOpenMenuItem.Click
        ExecuteAppAction(AppAction.FileOpen)
    End Sub

    Private Sub filePageSetupMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles filePageSetupMenuItem.Click
        ExecuteAppAction(AppAction.FilePageSetup)
    End Sub

    Private Sub filePrintMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles filePrintMenuItem.Click
        ExecuteAppAction(AppAction.FilePrint)
    End Sub

    Private Sub filePrintPreviewMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles filePrintPreviewMenuItem.Click
        ExecuteAppAction(AppAction.FilePrintPreview)
    End Sub

    Private Sub optionSaveMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles fileSaveMenuItem.Click
        ExecuteAppAction(AppAction.FileSave)
    End Sub

    Private Sub optionSaveAsHtmlMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles optionsSaveAsHtmlMenuItem.Click
        ExecuteAppAction(AppAction.FileExoportToHtml)
    End Sub

    Private Sub optionSaveAsRtfMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles optionsSaveAsRtfMenuItem.Click
        ExecuteAppAction(AppAction.FileExportToRtf)
    End Sub

    Private Sub optionSaveToFileMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles optionsSaveToFileMenuItem.Click
        ExecuteAppAction(AppAction.FileSaveToFile)
    End Sub

    ''' <summary>
    ''' The result is ignored here. A successful rename marks the script dirty inside RenameAction,
    ''' so closing will then prompt.
    ''' </summary>
    Private Sub optionActionNameMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles optionsActionNameMenuItem.Click
        RenameAction()
    End Sub

    ''' <summary>
    ''' Each click opens a new modeless Find/Replace form for this editor, with the form's icon and
    ''' the shared options.
    ''' </summary>
    Private Sub searchFindMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles searchFindMenuItem.Click
        Dim dlg As New FindReplaceForm(Me, Me.editor, findReplaceOptions)
        With dlg
            .Icon = Me.Icon
            .Show()
        End With
    End Sub

    ''' <summary>
    ''' The first click starts incremental search. While it is active, further clicks search for the
    ''' next match.
    ''' </summary>
    Private Sub searchIncrementalSearchMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles searchIncrementalSearchMenuItem.Click
        If Not editor.Document.FindReplace.IncrementalSearch.Active Then
            editor.Document.FindReplace.IncrementalSearch.Active = True

        Else
            editor.Document.FindReplace.IncrementalSearch.PerformSearch()
        End If
    End Sub

    ''' <summary>
    ''' Flips the search direction and shows the new direction in the menu check mark.
    ''' </summary>
    Private Sub searchUseBackwardIncrementalSearchMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles searchUseBackwardIncrementalSearchMenuItem.Click
        editor.Document.FindReplace.IncrementalSearch.SearchUp = Not editor.Document.FindReplace.IncrementalSearch.SearchUp
        searchUseBackwardIncrementalSearchMenuItem.Checked = editor.Document.FindReplace.IncrementalSearch.SearchUp
    End Sub

    Private Sub windowNoSplitsMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles windowNoSplitsMenuItem.Click
        ExecuteAppAction(AppAction.WindowNoSplits)
    End Sub

    Private Sub windowSplitFourWayMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles windowSplitFourWayMenuItem.Click
        ExecuteAppAction(AppAction.WindowSplitFourWay)
    End Sub

    Private Sub windowSplitHorizontallyMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles windowSplitHorizontallyMenuItem.Click
        ExecuteAppAction(AppAction.WindowSplitHorizontally)
    End Sub

    Private Sub windowSplitVerticallyMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles windowSplitVerticallyMenuItem.Click
        ExecuteAppAction(AppAction.WindowSplitVertically)
    End Sub

    ''' <summary>
    ''' Fetches the parameter-builder helper from the script action on first use, then shows its
    ''' menu under the clicked button: the button rectangle's bottom-left corner, converted with the
    ''' form's PointToScreen. Display is called late-bound with the screen X and Y and returns the
    ''' chosen item or Nothing.
    ''' </summary>
    Private Sub ShowParamBuilder(ByVal sender As Object, ByVal e As ToolBarButtonClickEventArgs)
        If m_paramBuilderHelper Is Nothing AndAlso m_scriptAction Is Nothing = False Then
            Cursor.Current = Cursors.WaitCursor
            ' Read late-bound and kept in m_paramBuilderHelper, with the wait cursor shown while
            ' the property is read.
            m_paramBuilderHelper = CallByName(m_scriptAction, "ParamBuilderHelper", CallType.Get)
            Cursor.Current = Cursors.Default
        End If
        If m_paramBuilderHelper Is Nothing = False Then
            Dim origin As Point = e.Button.Rectangle.Location
            origin.Y += e.Button.Rectangle.Size.Height
            origin = Me.PointToScreen(origin)
            Dim Item As LormeVio.CMenuItem = CallByName(m_paramBuilderHelper, "Display", CallType.Method, origin.X, origin.Y)
            If Item Is Nothing = False Then
                ' The chosen item's Value replaces the selected text, or is inserted at the caret
                ' when nothing is selected.
                editor.Document.CurrentView.SelectedText = Item.Value
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills and shows the IntelliPrompt member list. It lists the members of the interface the
    ''' chain before the caret resolves to. Failing that, when AllowShowRoot is True, it lists the
    ''' root object names. Ctrl+Space passes True, and the language trigger passes False.
    ''' </summary>
    Private Sub ShowMemberList(ByVal AllowShowRoot As Boolean)
        Dim MemberList As IntelliPromptMemberList = editor.IntelliPrompt.MemberList
        MemberList.Clear()
        MemberList.ImageList = intelliPromptImageList

        'get interface info for the final object in the chain if available
        Dim SourceObjectName As String = ""
        Dim IsInSubString As Boolean = False
        Dim ObjInfo As TLI.InterfaceInfo = GetFinalObjectInterfaceInfo(SourceObjectName, IsInSubString)
        If ObjInfo Is Nothing Then
            ' The root list appears only when no chain has started (no source name) and the caret
            ' is not inside a string, so typing an unknown name followed by a dot shows nothing.
            ' Each key of m_objectsName becomes an entry with image 0.
            If AllowShowRoot AndAlso m_objects Is Nothing = False AndAlso SourceObjectName = Nothing And IsInSubString = False Then
                Dim imgIndex As Integer = 0
                For Each obj As DictionaryEntry In m_objectsName
                    MemberList.Add(New IntelliPromptMemberListItem(CStr(obj.Key), imgIndex))
                Next
            End If
        Else
            ' Image 0 marks properties whose type comes from type information, image 1 methods and
            ' event functions, and image 2 constants, value-typed properties and unknown kinds.
            ' ImageIndex is declared outside the loop, so a kind that none of these cases covers
            ' keeps the previous member's index.
            Dim ImageIndex As Integer
            For Each Member As TLI.MemberInfo In ObjInfo.Members
                If (Member.AttributeMask And 64) <> 0 Then Continue For 'FUNCFLAG_FHIDDEN
                If (Member.AttributeMask And 1) = 1 Then Continue For 'FUNCFLAG_FRESTRICTED
                ' A name already listed is skipped, so members that share a name appear only once.
                If MemberListItemExists(MemberList, Member.Name) = False Then
                    Select Case Member.InvokeKind
                        Case TLI.InvokeKinds.INVOKE_CONST : ImageIndex = 2
                        Case TLI.InvokeKinds.INVOKE_EVENTFUNC
                            ImageIndex = 1
                        Case TLI.InvokeKinds.INVOKE_FUNC
                            ImageIndex = 1
                        Case TLI.InvokeKinds.INVOKE_PROPERTYGET, TLI.InvokeKinds.INVOKE_PROPERTYPUT, TLI.InvokeKinds.INVOKE_PROPERTYPUTREF
                            Select Case Member.ReturnType.VarType
                                Case TLI.TliVarType.VT_EMPTY
                                    ImageIndex = 0
                                Case Else
                                    ImageIndex = 2
                            End Select
                        Case TLI.InvokeKinds.INVOKE_UNKNOWN : ImageIndex = 2
                    End Select
                    MemberList.Add(New IntelliPromptMemberListItem(Member.Name, ImageIndex))
                End If
            Next
        End If
        'show the member list
        If MemberList.Count > 0 Then
            editor.IntelliPrompt.InfoTip.Hide()
            MemberList.Show()
        End If
    End Sub

    ''' <summary>
    ''' Only the trigger keyed MemberListTrigger is handled. It opens the list without the
    ''' root-level fallback, so a chain that cannot be resolved shows nothing.
    ''' </summary>
    Private Sub editor_Trigger(ByVal sender As Object, ByVal e As TriggerEventArgs) Handles editor.Trigger
        Select Case CType(e.Trigger, KeyedHierarchyObjectBase).Key

            Case "MemberListTrigger"
                ShowMemberList(False)

        End Select
    End Sub

    ''' <summary>
    ''' Supplies a signature tooltip for an identifier token while the member list is closed. The
    ''' token's language is read from its first character. The member is resolved from the chain
    ''' that ends at TokenRange.Max, and no tooltip is set when it cannot be resolved.
    ''' </summary>
    Private Sub editor_IntelliPromptQuickInfoRequested(ByVal sender As Object, ByVal e As IntelliPromptQuickInfoEventArgs) Handles editor.IntelliPromptQuickInfoRequested

        Dim c As Character = Me.editor.Document.Characters(e.TokenRange.Min)
        Dim language As SyntaxLanguage = Me.editor.LanguageDomain(c.LanguageIndex)
        ' Restricting the tooltip to identifier tokens avoids resolving keywords, strings or
        ' comments as member chains.
        If (Not Me.editor.IntelliPrompt.MemberList.Visible) AndAlso (CType(language.LexicalTokens(c.TokenIndex), KeyedHierarchyObjectBase).Key = "IdentifierToken") Then
            Dim MemberInfo As TLI.MemberInfo = GetFinalObjectMemberInfo(e.TokenRange.Max)
            If MemberInfo Is Nothing = False Then e.ToolTipText = GetMemberDeclare(MemberInfo)
        End If
    End Sub

    Private Sub editor_TextChanged(ByVal sender As Object, ByVal e As ActiproSoftware.SyntaxEditor.DocumentModificationEventArgs) Handles editor.TextChanged
        m_isDirty = True
    End Sub

    ''' <summary>
    ''' Begin and Replace events need nothing. End restores the ready text and unchecks the
    ''' incremental-search menu item.
    ''' </summary>
    Private Sub editor_IncrementalSearch(ByVal sender As Object, ByVal e As ActiproSoftware.SyntaxEditor.IncrementalSearchEventArgs) Handles editor.IncrementalSearch
        Select Case e.EventType
            Case IncrementalSearchEventType.Begin

            Case IncrementalSearchEventType.Find
                searchIncrementalSearchMenuItem.Checked = True
                ' "(not found)" is appended only when the search text is non-empty and the result
                ' set is empty. An empty search text always shows the plain prompt.
                If editor.Document.FindReplace.IncrementalSearch.FindText.Length = 0 Or e.ResultSet.Count > 0 Then
                    Me.SetStatusMessage(GetText(LNG_INCREMENTAL_SEARCH) & " " & editor.Document.FindReplace.IncrementalSearch.FindText)
                Else
                    Me.SetStatusMessage(GetText(LNG_INCREMENTAL_SEARCH) & " " & editor.Document.FindReplace.IncrementalSearch.FindText & " (not found)")
                End If
            Case IncrementalSearchEventType.End
                Me.SetStatusMessage(GetText(LNG_READY))
                Me.searchIncrementalSearchMenuItem.Checked = False

            Case IncrementalSearchEventType.Replace

        End Select
    End Sub

    ''' <summary>
    ''' Shows the caret's line, column and character positions separated by tabs, and the key of the
    ''' language at the caret offset.
    ''' </summary>
    Private Sub editor_SelectionChanged(ByVal sender As Object, ByVal e As ActiproSoftware.SyntaxEditor.SelectionEventArgs) Handles editor.SelectionChanged
        Me.positionPanel.Text = "Ln " & Me.editor.Caret.DisplayPosition.Line.ToString & vbTab + "Col " + Me.editor.Caret.DisplayCharacterColumn.ToString + vbTab + "Ch " + Me.editor.Caret.DisplayPosition.Character.ToString
        Dim char_ As Character
        char_ = Me.editor.Document.Characters(Me.editor.Caret.Offset)

        Dim language As SyntaxLanguage = Me.editor.LanguageDomain(char_.LanguageIndex)
        Me.languagePanel.Text = CType(language, KeyedHierarchyObjectBase).Key
    End Sub

    ''' <summary>
    ''' Ctrl+Space opens the member list with the root-level fallback, unless the list is already
    ''' visible. In both cases it arms m_cancelNextKeyPress so the space is not typed. Every other
    ''' key disarms it.
    ''' </summary>
    Private Sub editor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles editor.KeyDown
        If (e.Control) And (e.KeyCode = Keys.Space) Then
            m_cancelNextKeyPress = True
            If editor.IntelliPrompt.MemberList.Visible = False Then ShowMemberList(True)
        Else
            m_cancelNextKeyPress = False
        End If
    End Sub

    Private Sub editor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles editor.KeyPress
        ' If input has been anticipated, cancel the current key press to pervent the default key from entering the buffer
        If m_cancelNextKeyPress Then
            e.Handled = True
        End If
    End Sub

    Private Sub editor_IntelliPromptMemberListClosing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles editor.IntelliPromptMemberListClosing
        m_lastMemberListClosing = Environment.TickCount
    End Sub

    ''' <summary>
    ''' Fills the undo drop-down with the names of up to five entries from the undo stack.
    ''' </summary>
    Private Sub undoNamesMenuItem_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles undoNames.Popup
        Dim stackSize As Integer = editor.Document.UndoRedo.UndoStack.Count

        ' An empty stack still shows one disabled item with the no-actions text, so the menu never
        ' opens empty.
        If stackSize = 0 Then
            undoName1MenuItem.Visible = True
            undoName1MenuItem.Enabled = False
            undoName1MenuItem.Text = GetText(LNG_NO_ACTIONS)

            undoName2MenuItem.Visible = False
            undoName3MenuItem.Visible = False
            undoName4MenuItem.Visible = False
            undoName5MenuItem.Visible = False

        Else
            ' Items are shown up to the stack size. A stack of 3 shows items 1 to 3, labelled from
            ' indices 2, 1 and 0, so item n names the entry at index stackSize - n.
            undoName1MenuItem.Visible = stackSize >= 1
            undoName1MenuItem.Enabled = True
            undoName2MenuItem.Visible = stackSize >= 2
            undoName3MenuItem.Visible = stackSize >= 3
            undoName4MenuItem.Visible = stackSize >= 4
            undoName5MenuItem.Visible = stackSize >= 5

            If stackSize >= 1 Then undoName1MenuItem.Text = editor.Document.UndoRedo.UndoStack.GetName(stackSize - 1)
            If stackSize >= 2 Then undoName2MenuItem.Text = editor.Document.UndoRedo.UndoStack.GetName(stackSize - 2)
            If stackSize >= 3 Then undoName3MenuItem.Text = editor.Document.UndoRedo.UndoStack.GetName(stackSize - 3)
            If stackSize >= 4 Then undoName4MenuItem.Text = editor.Document.UndoRedo.UndoStack.GetName(stackSize - 4)
            If stackSize >= 5 Then undoName5MenuItem.Text = editor.Document.UndoRedo.UndoStack.GetName(stackSize - 5)
        End If
    End Sub

    ''' <summary>
    ''' Same layout as the undo drop-down, built from the redo stack: item n names the entry at
    ''' index stackSize - n, and an empty stack shows one disabled no-actions item.
    ''' </summary>
    Private Sub redoNamesMenuItem_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles redoNames.Popup
        Dim stackSize As Integer = editor.Document.UndoRedo.RedoStack.Count

        If stackSize = 0 Then
            redoName1MenuItem.Visible = True
            redoName1MenuItem.Enabled = False
            redoName1MenuItem.Text = GetText(LNG_NO_ACTIONS)

            redoName2MenuItem.Visible = False
            redoName3MenuItem.Visible = False
            redoName4MenuItem.Visible = False
            redoName5MenuItem.Visible = False

        Else
            redoName1MenuItem.Visible = stackSize >= 1
            redoName1MenuItem.Enabled = True
            redoName2MenuItem.Visible = stackSize >= 2
            redoName3MenuItem.Visible = stackSize >= 3
            redoName4MenuItem.Visible = stackSize >= 4
            redoName5MenuItem.Visible = stackSize >= 5

            If stackSize >= 1 Then redoName1MenuItem.Text = editor.Document.UndoRedo.RedoStack.GetName(stackSize - 1)
            If stackSize >= 2 Then redoName2MenuItem.Text = editor.Document.UndoRedo.RedoStack.GetName(stackSize - 2)
            If stackSize >= 3 Then redoName3MenuItem.Text = editor.Document.UndoRedo.RedoStack.GetName(stackSize - 3)
            If stackSize >= 4 Then redoName4MenuItem.Text = editor.Document.UndoRedo.RedoStack.GetName(stackSize - 4)
            If stackSize >= 5 Then redoName5MenuItem.Text = editor.Document.UndoRedo.RedoStack.GetName(stackSize - 5)
        End If
    End Sub

    ''' <summary>
    ''' Item n runs n undo steps, going back through the entry it names. Item 3, for example, calls
    ''' Undo three times.
    ''' </summary>
    Private Sub undoName1MenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles undoName1MenuItem.Click
        For I As Integer = 0 To 0
            Me.editor.Document.UndoRedo.Undo()
        Next
    End Sub

    Private Sub undoName2MenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles undoName2MenuItem.Click
        For I As Integer = 0 To 1
            Me.editor.Document.UndoRedo.Undo()
        Next
    End Sub

    Private Sub undoName3MenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles undoName3MenuItem.Click
        For I As Integer = 0 To 2
            Me.editor.Document.UndoRedo.Undo()
        Next
    End Sub

    Private Sub undoName4MenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles undoName4MenuItem.Click
        For I As Integer = 0 To 3
            Me.editor.Document.UndoRedo.Undo()
        Next
    End Sub

    Private Sub undoName5MenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles undoName5MenuItem.Click
        For I As Integer = 0 To 4
            Me.editor.Document.UndoRedo.Undo()
        Next
    End Sub

    ''' <summary>
    ''' Item n runs n redo steps, the mirror image of the undo items. Item 2, for example, calls
    ''' Redo twice.
    ''' </summary>
    Private Sub redoName1MenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles redoName1MenuItem.Click
        For I As Integer = 0 To 0
            Me.editor.Document.UndoRedo.Redo()
        Next
    End Sub

    Private Sub redoName2MenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles redoName2MenuItem.Click
        For I As Integer = 0 To 1
            Me.editor.Document.UndoRedo.Redo()
        Next
    End Sub

    Private Sub redoName3MenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles redoName3MenuItem.Click
        For I As Integer = 0 To 2
            Me.editor.Document.UndoRedo.Redo()
        Next
    End Sub

    Private Sub redoName4MenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles redoName4MenuItem.Click
        For I As Integer = 0 To 3
            Me.editor.Document.UndoRedo.Redo()
        Next
    End Sub

    Private Sub redoName5MenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles redoName5MenuItem.Click
        For I As Integer = 0 To 4
            Me.editor.Document.UndoRedo.Redo()
        Next
    End Sub

#End Region

End Class
