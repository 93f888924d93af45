' Exports the accounting database's open to-dos (Done is 0 or null) into the default Outlook Tasks
' folder, acting as the task ISyncAction. OnSynchronize first checks that open to-dos exist. It
' then either shows the AskQuestion dialog or reuses the answer stored in application settings,
' and on consent displays a progress object from a new LormeVio.CUtils, handing it this handler.
' Execute runs the import, which rebuilds one Outlook task per to-do record and removes each
' record from the data set as it goes. m_LormeVio holds that CUtils from consent until the import
' completes.
Option Explicit On
Imports Office = Microsoft.Office.Interop.Outlook

Friend Class TaskSynchronizeHandler
    Implements LormeVio.ISyncAction

    ''' <summary>
    ''' User property that tags each Outlook task with its to-do id; both the Find filter and the
    ''' property written on new tasks use this name, so renaming it means earlier tasks are no
    ''' longer matched and replaced.
    ''' </summary>
    Private Const TaskIdParamater As String = "Tordezo.InToDoId"
    ''' <summary>
    ''' Written on every created task but never used in the lookup.
    ''' </summary>
    Private Const EntityIdParamater As String = "Tordezo.ExEntityId"
    Private Const ImportTaskDontAskKey As String = "TaskDontAsk"
    Private Const ImportTaskKey As String = "ImportTasks"

    ''' <summary>
    ''' Set by OnSynchronize when the user consents, and set back to Nothing only after the import
    ''' runs without an exception.
    ''' </summary>
    Private m_LormeVio As LormeVio.CUtils

    ''' <summary>
    ''' Returns True in every case through the Finally block, even after an exception was shown, so
    ''' the result carries no success information.
    ''' </summary>
    Private Function _
    ImportsTordezoTasks(ByVal ProgressBar As LormeVio.IProgress) As Boolean
        Dim Ind As Integer
        Dim NumOfItems As Integer
        Dim Task As Office.TaskItem
        Dim CUtils As LormeVio.CUtils
        Dim Folder As Office.MAPIFolder
        Dim DataObject As RalleRix.CDataObject
        Dim DataSet As EvmeVio.IDataSet
        Dim NewProperty As Office.UserProperty

        Try
            With ProgressBar
                .Value = 0
                .Status = Tordezo.Accounting.Foundation.Application.AppObject.GetText(7309, Nothing)
            End With
            DataObject = _
            Tordezo.Foundation.Instances.Application.BusinessObjectsUtils.GetDataObject(Tordezo.Accounting.Foundation.Application.AppObject.Declares.DATA_TO_DO)

            CUtils = New LormeVio.CUtils()

            If DataObject IsNot Nothing Then
                ' Uses the same open-to-do filter as CheckForTaskInDatabase, but the default open
                ' mode instead of forward-only; the loop below reads Count and deletes rows while
                ' moving through them.
                If DataObject.Sections.Header.DataSet.OpenObject(EvmeVio.OpenModeEnum.omDefault, _
                "Done = 0 OR Done IS NULL", 0, "", EvmeVio.OpenOptionsEnum.ooDefault, Reflection.Missing.Value, False) Then

                    DataSet = DataObject.Sections.Header.DataSet

                    If Not DataSet.EOF Then
                        ' get Task folder
                        Folder = GetTaskFolder()

                        If Folder IsNot Nothing Then
                            ' Count is read once before any row is deleted, so progress is
                            ' measured against the starting number of rows.
                            NumOfItems = DataSet.Count
                            Do While Not DataSet.EOF
                                ' if exists Tordezo ToDoId then delete that
                                ' use that method cause the coming Task has no Outlook ID. So delete the previous Task
                                Try
                                    ' For to-do 42 the filter reads [Tordezo.InToDoId]=42 AND
                                    ' [Tordezo.DbId]='<database id>'; requiring the database id as
                                    ' well leaves tasks from another database with the same to-do
                                    ' id untouched.
                                    Task = CType(Folder.Items.Find("[" & TaskIdParamater & "]=" & _
                                    CStr(DataSet.Section.Members.Item( _
                                    "InToDoId").Value.CurrentValue) & " AND [Tordezo.DbId]='" & Tordezo.Foundation.Instances.Application.Database.DatabaseID & "'"), _
                                    Office.TaskItem)
                                Catch
                                    ' Any error from Find counts as no match, so a fresh task is
                                    ' created.
                                    Task = Nothing
                                End Try

                                If Task Is Nothing Then
                                    Task = CType(Folder.Items.Add(Office.OlItemType.olTaskItem), _
                                    Office.TaskItem)
                                Else
                                    ' A matching task is deleted and recreated rather than
                                    ' updated, so changes made to it in Outlook are replaced by
                                    ' the database values.
                                    Task.Delete()
                                    Task = CType(Folder.Items.Add(Office.OlItemType.olTaskItem), _
                                    Office.TaskItem)
                                End If

                                If Task IsNot Nothing Then
                                    ' Comp
                                    Task.Complete = CBool(DataSet.Section.Members.Item( _
                                    "Done").Value.CurrentValue)

                                    ' Date
                                    If DataSet.Section.Members.Item( _
                                    "Date").Value.CurrentValue IsNot Nothing Then
                                        ' Start and due date both take the single to-do date; when
                                        ' the date is Nothing neither is set on the new task.
                                        Task.StartDate = CDate(DataSet.Section.Members.Item( _
                                        "Date").Value.CurrentValue)
                                        Task.DueDate = CDate(DataSet.Section.Members.Item( _
                                        "Date").Value.CurrentValue)
                                    End If

                                    ' Set Subject
                                    Task.Subject = _
                                        CUtils.ConvertRTF2Text(CStr(DataSet.Section.Members.Item( _
                                        "Descr").Value.CurrentValue))
                                    ' Set Body
                                    ' convert format from RTF to Text
                                    ' In Office 2003 the Body is null if it is in RTF format
                                    Task.Body = _
                                        CUtils.ConvertRTF2Text( _
                                        CStr(DataSet.Section.Members.Item( _
                                        "Descr").Value.CurrentValue))

                                    ' Set Category
                                    Task.Categories = AddInCommon.GetMessageTitle() & " - " & _
                                    Tordezo.Accounting.Foundation.Application.AppObject.Company.Name

                                    ' Create special user properties
                                    ' Create first special user property (that one to identify the todo)
                                    NewProperty = Task.UserProperties.Add(TaskIdParamater, _
                                    Office.OlUserPropertyType.olNumber, Reflection.Missing.Value, Reflection.Missing.Value)
                                    ' The to-do id is stored as a number and the database id as
                                    ' text, which matches the Find filter: the id is compared
                                    ' unquoted and the database id quoted.
                                    If NewProperty IsNot Nothing Then
                                        NewProperty.Value = DataSet.Section.Members.Item( _
                                        "InToDoId").Value.CurrentValue
                                    End If
                                    ' Create second special user property (that one to identify the database that obj belongs)
                                    NewProperty = Task.UserProperties.Add("Tordezo.DbId", _
                                    Office.OlUserPropertyType.olText, Reflection.Missing.Value, Reflection.Missing.Value)
                                    If NewProperty IsNot Nothing Then
                                        NewProperty.Value = Tordezo.Foundation.Instances.Application.Database.DatabaseID
                                    End If

                                    ' Create third special user property (that one to identify the entity)
                                    NewProperty = Task.UserProperties.Add( _
                                    EntityIdParamater, _
                                    Office.OlUserPropertyType.olText, Reflection.Missing.Value, Reflection.Missing.Value)
                                    If NewProperty IsNot Nothing Then
                                        NewProperty.Value = DataSet.Section.Members.Item( _
                                        "ExEntityId").Value.CurrentValue
                                    End If

                                    ' Only after this save does the task carry the properties that
                                    ' let a later sync find and replace it.
                                    Task.Save()

                                    AddInCommon.DisposeObject(NewProperty)
                                End If
                                Ind = Ind + 1
                                ' Runs for every row, whether or not a task was created, so each
                                ' open to-do is handed to Outlook once per run.
                                DataSet.Delete(Nothing)
                                DataSet.MoveNext()

                                ' With 3 rows the bar moves to 33, 67 and 100 (CInt of 33.3, 66.7
                                ' and 100).
                                ProgressBar.Value = CInt(Ind / NumOfItems * 100)
                            Loop
                            DataSet.CloseObject()

                            AddInCommon.DisposeObject(Task)
                        End If
                        AddInCommon.DisposeObject(Folder)
                    End If
                End If
            End If

            ' Reaches 100 also when there were no open rows or no Tasks folder.
            With ProgressBar
                .Value = 100
            End With

            m_LormeVio = Nothing
        Catch ex As Exception
            ' An exception stops the loop at the current row and leaves m_LormeVio set.
            MsgBox(ex.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle())
        Finally
            ImportsTordezoTasks = True
        End Try
    End Function

    ''' <summary>
    ''' Returns the default Tasks folder of the MAPI namespace, or Nothing when the namespace is
    ''' missing or an error occurs; the import skips all rows when it gets Nothing.
    ''' </summary>
    Private Function GetTaskFolder() As Office.MAPIFolder
        Dim Folder As Office.MAPIFolder
        Dim [NameSpace] As Office.NameSpace

        Try
            [NameSpace] = AddIn.OutlookApplication.GetNamespace("MAPI")

            If [NameSpace] Is Nothing Then
                Folder = Nothing
            Else
                Folder = [NameSpace].GetDefaultFolder(Office.OlDefaultFolders.olFolderTasks)
            End If

            ' The namespace is released once the folder has been taken from it.
            AddInCommon.DisposeObject([NameSpace])
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle())
            Folder = Nothing
        End Try

        Return Folder
    End Function

    ''' <summary>
    ''' A true showQuestion always brings up the dialog. Without it, the stored answer is used only
    ''' when the don't-ask setting is on.
    ''' </summary>
    Public Sub OnSynchronize(ByVal showQuestion As Boolean) _
    Implements LormeVio.ISyncAction.OnSynchronize
        ' Declare variables
        Dim Progress As LormeVio.IProgress
        Dim DisplayQuestForm As Boolean


        Try
            ' With showQuestion False and don't-ask True the stored import answer decides. Every
            ' other combination shows the dialog.
            If CheckForTaskInDatabase() Then
                If showQuestion Or (GetDontAskRegistryValue() = False) Then
                    DisplayQuestForm = OpenAskQuestionForm()
                Else
                    DisplayQuestForm = GetImportTaskRegistryValue()
                End If

                If DisplayQuestForm = True Then
                    m_LormeVio = New LormeVio.CUtils()
                    Progress = m_LormeVio.ProgressObject
                    With Progress
                        .Caption = AddInCommon.GetMessageTitle()
                        ' Passes this handler, whose Execute performs the import, to the progress
                        ' object's Display.
                        .Display(Me, True)
                    End With
                End If
            Else
                ' When there are no open to-dos the user is told so only on an explicit request;
                ' background syncs stay silent.
                If showQuestion Then
                    MsgBox(Tordezo.Accounting.Foundation.Application.AppObject.GetText(7325, Nothing), MsgBoxStyle.Information, AddInCommon.GetMessageTitle())
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle())
        End Try
    End Sub

    ''' <summary>
    ''' ISyncAction entry point; the caller's progress object receives all status and percentage
    ''' updates.
    ''' </summary>
    Private Function Execute(ByRef Progress As LormeVio.IProgress) As Boolean Implements LormeVio.ISyncAction.Execute
        Return ImportsTordezoTasks(Progress)
    End Function

    ''' <summary>
    ''' Returns True only when the dialog closes with Yes; any other result or an exception yields
    ''' False.
    ''' </summary>
    Private Function OpenAskQuestionForm() As Boolean
        Dim CheckboxValue As Boolean

        Try
            ' The checkbox starts from the stored don't-ask setting.
            CheckboxValue = CBool(Tordezo.Accounting.Foundation.Application.AppObject.Settings.GetSetting(ValraTro.DynaPhoenixAppSettings.pasAskQuestionsDisplayImportdontaskOutlookQuestion))

            With New AskQuestion()
                .chkDontAskAgain.Checked = CheckboxValue

                If .ShowDialog() = Windows.Forms.DialogResult.Yes Then
                    OpenAskQuestionForm = True
                End If

                ' The don't-ask setting is written only when the box goes from unchecked to
                ' checked, so unchecking it here never turns the setting off again.
                If .chkDontAskAgain.Checked = True And CheckboxValue = False Then
                    Tordezo.Accounting.Foundation.Application.AppObject.Settings.LetSetting(ValraTro.DynaPhoenixAppSettings.pasAskQuestionsDisplayImportdontaskOutlookQuestion, "true")
                End If
                ' The answer given with the box checked is the one the syncs that do not ask take.
                If .chkDontAskAgain.Checked = True Then Tordezo.Accounting.Foundation.Application.AppObject.Settings.LetSetting(ValraTro.DynaPhoenixAppSettings.pasAskQuestionsDisplayImportOutlookQuestion, CStr(OpenAskQuestionForm).ToLower())

                ' Disposing inside the With block releases the dialog before the setting handling
                ' finishes.
                .Dispose()
            End With
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle())
        End Try
    End Function

    ''' <summary>
    ''' True only when the data set opens and holds at least one open to-do; a failed open or an
    ''' exception leaves the default False.
    ''' </summary>
    Private Function CheckForTaskInDatabase() As Boolean
        Dim DataObject As RalleRix.CDataObject

        Try
            DataObject = Tordezo.Foundation.Instances.Application.BusinessObjectsUtils.GetDataObject(Tordezo.Accounting.Foundation.Application.AppObject.Declares.DATA_TO_DO)

            If DataObject IsNot Nothing Then
                If DataObject.Sections.Header.DataSet.OpenObject(EvmeVio.OpenModeEnum.omForwardOnly, _
                "Done = 0 OR Done IS NULL", 0, "", EvmeVio.OpenOptionsEnum.ooDefault, Reflection.Missing.Value, False) Then
                    CheckForTaskInDatabase = (DataObject.Sections.Header.DataSet.EOF = False)
                    ' Closed straight away, because ImportsTordezoTasks reopens the data set
                    ' itself.
                    DataObject.Sections.Header.DataSet.CloseObject()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle())
        End Try
    End Function

    ''' <summary>
    ''' Shared so it can be read without a handler instance; here it decides whether a sync without
    ''' showQuestion shows the dialog.
    ''' </summary>
    Public Shared Function GetDontAskRegistryValue() As Boolean
        Return CBool(Tordezo.Accounting.Foundation.Application.AppObject.Settings.GetSetting(ValraTro.DynaPhoenixAppSettings.pasAskQuestionsDisplayImportdontaskOutlookQuestion))
    End Function

    Private Function GetImportTaskRegistryValue() As Boolean
        ' Holds the lowercased True/False answer that OpenAskQuestionForm saved while the box was
        ' checked.
        Return CBool(Tordezo.Accounting.Foundation.Application.AppObject.Settings.GetSetting(ValraTro.DynaPhoenixAppSettings.pasAskQuestionsDisplayImportOutlookQuestion))
    End Function
End Class
