' Looks up translated texts in file-based resource files and applies them to Windows Forms and
' Janus controls whose tags carry a text id. One shared ResourceManager serves every lookup:
' GetText creates it on demand from the application's language path, and Clear releases it so the
' next lookup builds a new one. TranslateControl walks a control tree, sets each control's text
' from its tag, and passes command bars, button bars, grids, tool strips and explorer bars to
' helpers that reach items held outside Controls. A missing text shows as the id wrapped in
' asterisks.
Imports System.Resources
Imports Janus.Windows.GridEX
Imports Janus.Windows.UI.CommandBars
Imports Janus.Windows.ButtonBar
Imports Tordezo.Foundation.Utils

Namespace Foundation
Public Class Resources

#Region " Fields "

    ''' <summary>
    ''' This manager is shared by all lookups. It is Nothing until GetText first runs, and again
    ''' after Clear.
    ''' </summary>
    Private Shared _manager As ResourceManager

#End Region

#Region " Public Shared Methods "

    Public Shared Sub Clear()
        If Not _manager Is Nothing Then
            ' ReleaseAllResources closes the resource sets the manager has opened, and then the
            ' reference is dropped.
            _manager.ReleaseAllResources()
            _manager = Nothing
        End If
    End Sub

    Public Shared Function GetText(ByVal id As String, ByVal project As String) As String
        Static s As String = ""
        Try
            ' A new manager is built when none exists or when s differs from the requested
            ' project. It reads resource files with the project as base name from the language
            ' folder.
            If _manager Is Nothing OrElse s <> project Then
                _manager = ResourceManager.CreateFileBasedResourceManager( _
                    project, _
                    Application.AppObject.Languages.LanguagePath, _
                    Nothing)
            End If
            ' GetString gives Nothing for an unknown id. A missing file or any other failure goes
            ' to the Catch, so both cases end as Nothing.
            GetText = _manager.GetString(id)
        Catch ex As Exception
            GetText = Nothing
        End Try
        ' Nothing becomes a visible marker: an id "BtnSave" with no text gives "*BtnSave*".
        ' Untranslated labels then stand out instead of going blank.
        If GetText Is Nothing Then
            Return "*" & id & "*"
        Else
            Return GetText
        End If
    End Function

    Public Overloads Shared Sub TranslateDataGrid(ByVal grid As GridEX)
        ' Only the group-by box hint is translated, and always from the Lang project, not a
        ' caller's project.
        grid.BuiltInTexts(GridEXBuiltInText.GroupByBoxInfo) = GetText(Lang.GroupByBoxInfoText, Lang.Project)
    End Sub

    Friend Overloads Shared Sub TranslateControl(ByVal ctrl As Control, ByVal project As String)
        ' A control with no string tag or no language id keeps its designer text.
        Dim value As String = ExtractLanguageID(ctrl.Tag)
        If value <> Nothing AndAlso value.Length > 0 Then
            ctrl.Text = GetText(value, project)
        End If
        Dim child As Control
        Dim liste As Boolean = False
        ' Children are translated before this control's type-specific handling, so the whole
        ' subtree is covered even for the container types below.
        For Each child In ctrl.Controls
            TranslateControl(child, project)
        Next

        Select Case True
            Case TypeOf ctrl Is UICommandBar
                If Not liste Then
                    Dim manager As UICommandManager = CType(ctrl, UICommandBar).CommandManager
                    If Not manager Is Nothing Then
                        TranslateJanusUICommandManager(manager, project)
                        liste = True
                    End If
                End If
            Case TypeOf ctrl Is ButtonBar
                TranslateJanusButtonBar(CType(ctrl, ButtonBar), project)
            Case TypeOf ctrl Is Janus.Windows.GridEX.GridEX
                TranslateDataGrid(CType(ctrl, Janus.Windows.GridEX.GridEX))
            Case TypeOf ctrl Is ToolStrip
                TranslateToolStripItems(CType(ctrl, ToolStrip).Items, project)
            Case TypeOf ctrl Is Janus.Windows.ExplorerBar.ExplorerBar
                TranslateJanusExplorerBar(CType(ctrl, Janus.Windows.ExplorerBar.ExplorerBar), project)
            Case TypeOf ctrl Is Janus.Windows.EditControls.UIButton
                ' Buttons also get a tooltip from the tag's separate tooltip id, in addition to
                ' the text set above.
                value = ExtractTooltipID(ctrl.Tag)
                If value <> Nothing AndAlso value.Length > 0 Then
                    CType(ctrl, Janus.Windows.EditControls.UIButton).ToolTipText = GetText(value, project)
                End If
        End Select
    End Sub

    Public Shared Function ExtractLanguageID(ByVal tag As Object) As String
        ' A tag that is not a string gives an empty id, which every caller treats as nothing to
        ' translate.
        If Not tag Is Nothing AndAlso TypeOf tag Is String Then
            Return ExtractTagValue(CStr(tag), "lng")
        Else
            Return ""
        End If
    End Function

    Public Shared Function ExtractTooltipID(ByVal tag As Object) As String
        If Not tag Is Nothing AndAlso TypeOf tag Is String Then
            Return ExtractTagValue(CStr(tag), "ttl")
        Else
            Return ""
        End If
    End Function

#End Region

#Region " Private "

    Private Shared Sub TranslateJanusUICommandManager(ByVal manager As UICommandManager, ByVal project As String)
        Dim command As UICommand
        Dim value As String
        For Each command In manager.Commands
            ' A command's TagString may carry a text id, a tooltip id, both or neither, and each
            ' is applied on its own.
            value = ExtractLanguageID(command.TagString)
            If value <> Nothing AndAlso value.Length > 0 Then
                command.Text = GetText(value, project)
            End If
            value = ExtractTooltipID(command.TagString)
            If value <> Nothing AndAlso value.Length > 0 Then
                command.ToolTipText = GetText(value, project)
            End If
        Next
    End Sub

    Private Shared Sub TranslateJanusButtonBar(ByVal bar As ButtonBar, ByVal project As String)
        Dim group As ButtonBarGroup
        Dim value As String
        For Each group In bar.Groups
            ' Button bar groups work like commands: the text id and the tooltip id are read
            ' separately from the group's TagString.
            value = ExtractLanguageID(group.TagString)
            If value <> Nothing AndAlso value.Length > 0 Then
                group.Text = GetText(value, project)
            End If
            value = ExtractTooltipID(group.TagString)
            If value <> Nothing AndAlso value.Length > 0 Then
                group.ToolTipText = GetText(value, project)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Menu and tool strip items are not in Controls: their tags, and those of their drop-down
    ''' items at any depth, are reached here.
    ''' </summary>
    Private Shared Sub TranslateToolStripItems(ByVal items As ToolStripItemCollection, ByVal project As String)
        Dim value As String
        For Each item As ToolStripItem In items
            value = ExtractLanguageID(item.Tag)
            If value <> Nothing AndAlso value.Length > 0 Then
                item.Text = GetText(value, project)
            End If
            If TypeOf item Is ToolStripDropDownItem Then
                TranslateToolStripItems(CType(item, ToolStripDropDownItem).DropDownItems, project)
            End If
        Next
    End Sub

    Private Shared Sub TranslateJanusExplorerBar(ByVal bar As Janus.Windows.ExplorerBar.ExplorerBar, ByVal project As String)
        Dim value As String
        ' Explorer bar groups and their items get text only. Tooltip ids are not read here.
        For Each group As Janus.Windows.ExplorerBar.ExplorerBarGroup In bar.Groups
            value = ExtractLanguageID(group.TagString)
            If value <> Nothing AndAlso value.Length > 0 Then
                group.Text = GetText(value, project)
            End If
            For Each item As Janus.Windows.ExplorerBar.ExplorerBarItem In group.Items
                value = ExtractLanguageID(item.TagString)
                If value <> Nothing AndAlso value.Length > 0 Then
                    item.Text = GetText(value, project)
                End If
            Next
        Next
    End Sub

#End Region

End Class
End Namespace
