' Builds a filter toolbar for dashboard chart series and turns its controls into SQL criteria.
' CreateFilterToolbarCommands turns each Filter into a label, one to three value controls and a
' separator. The Fill methods load the combo lists, and the two Handle methods react to edits and
' button clicks by setting control values and a refresh flag. ParseFilters then replaces each
' %Filter(...) token in a criteria string with a condition read from the controls, so it needs the
' toolbar those commands were created on. A control is linked to its filter only by holding that
' Filter object in Tag and by its position on the bar; GetValueCommandFromFilter relies on both to
' find a filter's first, second and third value control.
Imports System.Runtime.InteropServices
Imports Janus.Windows.UI.CommandBars
Imports Tordezo.Foundation.Instances

''' <summary>
''' Most members are Shared. CreateFilterToolbarCommands, UpdateReferences and
''' HandleCommandControlValueChanged are instance members because they reach the overridable
''' FillDateDropDownList and HandleDateOptionChanged or the Modifiyng field, so a subclass can
''' change how date presets are listed and applied.
''' </summary>
Public Class FilterUtils

   ''' <summary>
   ''' Item value of the "(All)" entry in ExternalID, Boolean and distinct-value lists. ParseFilter
   ''' compares the control's value text with it and writes the all-values condition.
   ''' </summary>
   Private Const OptionAll As String = "-1"
   ''' <summary>
   ''' Item value of the "(None)"/"(Null)" entry in the same lists. ParseFilter maps a matching
   ''' value to "field IS NULL".
   ''' </summary>
   Private Const OptionNone As String = "0"

   ''' <summary>
   ''' HandleCommandControlValueChanged sets this to True while HandleDateOptionChanged writes the
   ''' From/To controls. Any change event raised during that write finds the flag set, does nothing
   ''' and returns False.
   ''' </summary>
   Private Modifiyng As Boolean

   ''' <summary>
   ''' Creates the manager and the toolbar only when the ByRef arguments are Nothing, so existing
   ''' ones are reused. In every case it clears the toolbar's commands and the command collection of
   ''' the toolbar's own manager, so later command creation starts from an empty bar. It always
   ''' returns True.
   ''' </summary>
   Friend Shared Function CreateFilterToolbar(ByRef commandManager As Janus.Windows.UI.CommandBars.UICommandManager, ByRef toolbar As Janus.Windows.UI.CommandBars.UICommandBar) As Boolean
      If commandManager Is Nothing Then
         commandManager = New Janus.Windows.UI.CommandBars.UICommandManager
         With commandManager
            ' The manager is locked down: no merging, customizing, closing or quick-customize
            ' menu. Users therefore cannot add, remove or rearrange the generated filter controls,
            ' whose order matters to GetValueCommandFromFilter.
            .AllowMerge = False
            .AllowCustomize = Janus.Windows.UI.InheritableBoolean.[False]
            .AllowClose = Janus.Windows.UI.InheritableBoolean.[False]
            .ShowQuickCustomizeMenu = False
            .ShowAddRemoveButton = Janus.Windows.UI.InheritableBoolean.False
            .ShowCustomizeButton = Janus.Windows.UI.InheritableBoolean.False
            .VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
            .UseThemes = True
         End With
      End If
      If toolbar Is Nothing Then
         ' The bar is created under the key "Toolbar" on the given manager; a new bar is only
         ' needed when the caller passes none.
         toolbar = New Janus.Windows.UI.CommandBars.UICommandBar(commandManager, "Toolbar")
         With toolbar
            .AllowDelete = False
            ' The bar is locked in place but may wrap, so a long row of filter controls flows onto
            ' more lines instead of being cut off.
            .LockCommandBar = Janus.Windows.UI.InheritableBoolean.[True]
            .Wrappable = Janus.Windows.UI.InheritableBoolean.[True]
         End With
      End If
      ' The bar's commands are cleared before its manager's commands, which removes the controls
      ' from any earlier build and keeps their count-based keys starting from zero again.
      toolbar.Commands.Clear()
      toolbar.CommandManager.Commands.Clear()
      Return True
   End Function

   ''' <summary>
   ''' For each filter, in collection order, this adds a caption label, the value controls chosen by
   ''' member data type and filter option, optional select/delete buttons and a separator.
   ''' LastFilter entries get no controls. It stops and returns False, with a message, at the first
   ''' filter that has no Member; controls already added for earlier filters stay on the bar.
   ''' Otherwise it returns True, also for an empty collection. fillData False skips filling the
   ''' combo lists, and title is appended to every value control's tooltip.
   ''' </summary>
   Friend Function CreateFilterToolbarCommands(ByVal toolbar As UICommandBar, ByVal filters As FiltersCollection, Optional ByVal title As String = "", Optional ByVal fillData As Boolean = True) As Boolean
      Dim command1 As Janus.Windows.UI.CommandBars.UICommand
      Dim command2 As Janus.Windows.UI.CommandBars.UICommand
      If filters.Count > 0 Then
         For Each currentFilter As Filter In filters
            ' Control commands for last filter were created in first filter
            If currentFilter.Option <> FilterOption.LastFilter Then
               ' Every later step reads Member (its description, data type, data source), so a
               ' filter whose member name did not resolve ends the whole build here.
               If currentFilter.Member Is Nothing Then
                  MessageBox.Show(String.Format(Foundation.Instances.Resources.GetText(Lang.InvalidMemberForFilterFunction, "Common"), currentFilter.MemberName),
                    Foundation.Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
                  Return False
               End If

               ' The label also carries the Filter in Tag, but it is a Label-type command, so
               ' GetValueCommandFromFilter skips it and the position count starts at the first
               ' value control.
               AddLabelCommand(toolbar, currentFilter, currentFilter.Member.Description)
               ' First filter command
               command1 = Nothing

               ' command1 is set only for the control that gets a list or extra buttons. Branches
               ' that call AddInvalidCommand leave it Nothing, so that filter gets only its label,
               ' the disabled placeholder and a separator.
               Select Case currentFilter.Member.DataType
                  Case EvmeVio.DataTypeEnum.dtExternalID
                     Select Case currentFilter.Option
                        ' A combo of every data-source item plus "(All)" and "(None)". The item
                        ' value is the record ID that ParseFilter writes as field=ID.
                        Case FilterOption.None, FilterOption.ExternalIDList
                           ' This is the filter of first value
                           command1 = AddFilterCommand(toolbar, currentFilter, CommandType.ComboBox, True, title)

                        Case FilterOption.ExternalIDButton
                           ' A disabled button that only shows the chosen record's text. The value
                           ' is set through the Select and Delete buttons added below, never
                           ' typed.
                           command1 = AddFilterCommand(toolbar, currentFilter, CommandType.Button, False, title)

                        Case Else
                           AddInvalidCommand(toolbar, currentFilter)
                     End Select

                  Case EvmeVio.DataTypeEnum.dtBoolean
                     command1 = AddFilterCommand(toolbar, currentFilter, CommandType.ComboBox, True, title)

                  Case EvmeVio.DataTypeEnum.dtDate, EvmeVio.DataTypeEnum.dtDateTime
                     Select Case currentFilter.Option
                        Case FilterOption.MatchDate, FilterOption.MatchDateTime
                           ' A single date box at position 1; ParseFilter matches its whole day
                           ' for MatchDate or the exact value for MatchDateTime.
                           command1 = AddFilterCommand(toolbar, currentFilter, CommandType.Button, True, title)

                        Case FilterOption.BetweenDate, FilterOption.BetweenDateTime
                           ' Two date boxes at positions 1 and 2 with a "To" label between them.
                           ' command1 stays Nothing because there is no list to fill and no extra
                           ' buttons.
                           AddFilterCommand(toolbar, currentFilter, CommandType.Button, True, title)
                           AddLabelCommand(toolbar, currentFilter, Foundation.Instances.Resources.GetText(Lang.[To], "Common")) ' To
                           AddFilterCommand(toolbar, currentFilter, CommandType.Button, True, title)

                        Case FilterOption.None, FilterOption.DateFilter
                           ' A preset combo at position 1, then From at position 2 and To at
                           ' position 3. HandleDateOptionChanged fills From/To from the chosen
                           ' preset, and ParseFilter builds the range only from From/To.
                           command1 = AddFilterCommand(toolbar, currentFilter, CommandType.ComboBox, True, title)
                           ' Widened from the 70 that AddFilterCommand sets, because the preset
                           ' captions are longer than a date.
                           command1.ControlWidth = 200
                           AddLabelCommand(toolbar, currentFilter, Foundation.Instances.Resources.GetText(Lang.From, "Common")) ' From
                           AddFilterCommand(toolbar, currentFilter, CommandType.Button, True, title)
                           AddLabelCommand(toolbar, currentFilter, Foundation.Instances.Resources.GetText(Lang.[To], "Common")) ' To
                           AddFilterCommand(toolbar, currentFilter, CommandType.Button, True, title)

                        Case Else
                           AddInvalidCommand(toolbar, currentFilter)
                     End Select

                  Case Else
                     Select Case currentFilter.Option
                        Case FilterOption.DistinctList
                           ' A combo listing the distinct non-null values of the member's column,
                           ' after the "(All)" and "(Null)" entries.
                           command1 = AddFilterCommand(toolbar, currentFilter, CommandType.ComboBox, True, title)

                        Case FilterOption.None
                           ' A plain editable box; ParseFilter validates numeric input and quotes
                           ' text input.
                           command1 = AddFilterCommand(toolbar, currentFilter, CommandType.Button, True, title)

                        Case Else
                           AddInvalidCommand(toolbar, currentFilter)
                     End Select

               End Select

               If command1 IsNot Nothing Then
                  ' Only combo controls have a list. UpdateReferences passes fillData False
                  ' because it only needs the commands and their keys, not the lists, whose
                  ' data-source and distinct-value loads hit the database.
                  If fillData AndAlso command1.CommandType = CommandType.ComboBox Then
                     'Filling data
                     Select Case currentFilter.Member.DataType
                        Case EvmeVio.DataTypeEnum.dtExternalID
                           ' The combo control is taken from the bar's copy of the command, looked
                           ' up by the key just assigned.
                           FillExternalIDDropDownList(toolbar.Commands(command1.Key).GetUIComboBox, _
                              currentFilter.Member)

                        Case EvmeVio.DataTypeEnum.dtBoolean
                           FillBooleanDropDownList(toolbar.Commands(command1.Key).GetUIComboBox, _
                              currentFilter.Member)

                        Case EvmeVio.DataTypeEnum.dtDate, EvmeVio.DataTypeEnum.dtDateTime
                           FillDateDropDownList(toolbar.Commands(command1.Key).GetUIComboBox, _
                              currentFilter.Member)

                        Case Else
                           ' Other data types get a list only for DistinctList; the None option
                           ' made a button, which has no list.
                           If currentFilter.Option = FilterOption.DistinctList Then
                              FillDropDownListWithUniqueValues(toolbar.Commands(command1.Key).GetUIComboBox, currentFilter.Member)
                           End If
                     End Select
                  End If
                  ' The picker and clear buttons hold the value button (command1) in Tag rather
                  ' than the Filter. HandleCommandClick follows that Tag to write the pick back,
                  ' and HideOthersSeriesCommands follows it to reach the filter.
                  If currentFilter.Option = FilterOption.ExternalIDButton AndAlso currentFilter.Member.DataType = EvmeVio.DataTypeEnum.dtExternalID Then
                     ' The key prefix "Select" is what HandleCommandClick matches on its first six
                     ' characters. The count suffix keeps keys unique: with five commands already
                     ' on the bar this key is "SelectButton5", and the next one is
                     ' "DeleteButton6".
                     command2 = New Janus.Windows.UI.CommandBars.UICommand("SelectButton" & toolbar.Commands.Count, "...", CommandType.Command)
                     With command2
                        .CommandStyle = CommandStyle.ImageAndText
                        .Image = Foundation.Graphics.Glyphs.Search
                        .Tag = command1
                     End With
                     toolbar.Commands.Add(command2)

                     ' The "Delete" prefix routes clicks to the branch that clears the value
                     ' button back to all values.
                     command2 = New Janus.Windows.UI.CommandBars.UICommand("DeleteButton" & toolbar.Commands.Count, "...", CommandType.Command)
                     With command2
                        .CommandStyle = CommandStyle.ImageAndText
                        .Image = Foundation.Graphics.Glyphs.Delete
                        .Tag = command1
                     End With
                     toolbar.Commands.Add(command2)
                  End If
               End If
               'Button separator
               AddSeparatorCommand(toolbar)
            End If
         Next
      End If
      ' Also reached when filters is empty, leaving the cleared bar without filter controls.
      Return True
   End Function

   ''' <summary>
   ''' Adds a disabled command with localized "invalid" text and tooltip for a data-type/option pair
   ''' that has no control layout. It keeps the Filter in Tag so the series show/hide logic treats
   ''' it like the filter's other controls.
   ''' </summary>
   Private Shared Sub AddInvalidCommand(ByVal toolbar As Janus.Windows.UI.CommandBars.UICommandBar, ByVal currentFilter As Filter)
      Dim command As Janus.Windows.UI.CommandBars.UICommand
      ' The key is the command count before adding, so successive commands get "0", "1", "2" and
      ' so on; the same scheme is used by every Add helper here.
      command = New Janus.Windows.UI.CommandBars.UICommand(toolbar.Commands.Count)
      command.Tag = currentFilter
      command.Enabled = Janus.Windows.UI.InheritableBoolean.[False]
      command.Text = Foundation.Instances.Resources.GetText(Lang.Invalid, "Common") ' (Invalid filtering definition)
      command.ToolTipText = Foundation.Instances.Resources.GetText(Lang.InvalidFilterOptionForThisField, "Common") ' (Invalid filtering definition)
      toolbar.Commands.Add(command)
   End Sub

   ''' <summary>
   ''' Adds a caption tied to the filter through Tag so it hides and shows with that filter's
   ''' series. The returned command is unused by the callers here.
   ''' </summary>
   Private Shared Function AddLabelCommand(ByVal toolbar As Janus.Windows.UI.CommandBars.UICommandBar, ByVal currentFilter As Filter, ByVal title As String) As _
     Janus.Windows.UI.CommandBars.UICommand
      Dim labelCommand As Janus.Windows.UI.CommandBars.UICommand
      labelCommand = New Janus.Windows.UI.CommandBars.UICommand(toolbar.Commands.Count, title,
        Janus.Windows.UI.CommandBars.CommandType.Label)
      labelCommand.Tag = currentFilter
      toolbar.Commands.Add(labelCommand)
      Return labelCommand
   End Function

   ''' <summary>
   ''' The separator has no Tag, so HideOthersSeriesCommands never hides it and UpdateReferences
   ''' skips it.
   ''' </summary>
   Private Shared Sub AddSeparatorCommand(ByVal toolbar As Janus.Windows.UI.CommandBars.UICommandBar)
      'Button separator
      toolbar.Commands.Add(
       New Janus.Windows.UI.CommandBars.UICommand(toolbar.Commands.Count, "", Janus.Windows.UI.CommandBars.CommandType.Separator))
   End Sub

   ''' <summary>
   ''' Creates one value control for a filter. Its Tag points at the same Filter object; by that
   ''' reference, together with its position among the filter's ComboBox/Button commands,
   ''' GetValueCommandFromFilter, ParseFilter and the change handlers find it again. Default width
   ''' is 70 and the text is the member description. Example tooltip: description "Order date" with
   ''' title "Sales" gives "Order date (Sales)"; with an empty title it is just "Order date".
   ''' </summary>
   Private Shared Function AddFilterCommand(ByVal toolbar As _
     Janus.Windows.UI.CommandBars.UICommandBar, ByVal currentFilter As Filter, ByVal newCommandType As Janus.Windows.UI.CommandBars.CommandType, ByVal enabled As Boolean, ByVal title As String) As Janus.Windows.UI.CommandBars.UICommand
      Dim command As Janus.Windows.UI.CommandBars.UICommand
      command = New Janus.Windows.UI.CommandBars.UICommand(toolbar.Commands.Count)
      command.CommandType = newCommandType
      command.ControlWidth = 70
      command.Tag = currentFilter
      ' Only the ExternalIDButton layout passes False, so its value can change only through the
      ' Select/Delete buttons.
      If Not enabled Then
         command.Enabled = Janus.Windows.UI.InheritableBoolean.[False]
      End If
      command.Text = currentFilter.Member.Description
      If title = "" Then
         command.ToolTipText = command.Text
      Else
         command.ToolTipText = command.Text & " (" & title & ")"
      End If
      toolbar.Commands.Add(command)
      Return command
   End Function

   ''' <summary>
   ''' Adds the refresh button and a separator. The fixed key "RefreshButton" is what
   ''' HandleCommandClick checks in full after its "Refres" prefix match, and what
   ''' HideOthersSeriesCommands keeps visible.
   ''' </summary>
   Friend Shared Sub AddRefreshCommand(ByVal toolbar As _
     Janus.Windows.UI.CommandBars.UICommandBar)
      Dim refreshCommand As Janus.Windows.UI.CommandBars.UICommand
      refreshCommand = New Janus.Windows.UI.CommandBars.UICommand("RefreshButton", "...",
        Janus.Windows.UI.CommandBars.CommandType.Command)
      refreshCommand.CommandStyle = Janus.Windows.UI.CommandBars.CommandStyle.ImageAndText
      refreshCommand.Image = Foundation.Graphics.Glyphs.Refresh
      toolbar.Commands.Add(refreshCommand)

      'Button separator
      toolbar.Commands.Add(
       New Janus.Windows.UI.CommandBars.UICommand(toolbar.Commands.Count, "", Janus.Windows.UI.CommandBars.CommandType.Separator))
   End Sub

#Region "Filling Data Methods"

   ''' <summary>
   ''' Fills an ExternalID combo with "(All)", "(None)" and then every item of the member's data
   ''' source. Each item shows its Value and carries its ID as item value, which ParseFilter inserts
   ''' as field=ID.
   ''' </summary>
   Private Shared Sub FillExternalIDDropDownList(ByVal combo As Janus.Windows.EditControls.UIComboBox, ByVal member As EvmeVio.IMember)
      Dim dataSource As EvmeVio.IDataSource
      Dim dataSourceItem As EvmeVio.IDataSourceItem

      ' DropDownList stops free typing, so the value is always one of the item values. Sorted
      ' False keeps the two special entries at the top.
      combo.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
      combo.Sorted = False

      dataSource = Foundation.Instances.Application.BusinessObjectsUtils.GetDataSource(member.DataSource, Nothing, True, Nothing, 0, Nothing, Nothing)
      combo.Items.Add(Foundation.Instances.Resources.GetText(Lang.All, "Common"), OptionAll) ' (All)
      combo.Items.Add(Foundation.Instances.Resources.GetText(Lang.None, "Common"), OptionNone) ' (None)
      ' Sorting happens in the data source rather than the combo, so the data items come out
      ' ordered while "(All)" and "(None)" stay first.
      dataSource.Sort()
      For Each dataSourceItem In dataSource
         combo.Items.Add(dataSourceItem.Value, dataSourceItem.ID)
      Next
   End Sub

   ''' <summary>
   ''' Item values are OptionAll, optional OptionNone, then 1 for True and 2 for False. ParseFilter
   ''' turns 1 into field=-1 and 2 into field=0. The member is read only for Required.
   ''' </summary>
   Private Shared Sub FillBooleanDropDownList(ByVal combo As Janus.Windows.EditControls.UIComboBox, ByVal member As EvmeVio.IMember)
      combo.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
      combo.Sorted = False

      combo.Items.Add(Foundation.Instances.Resources.GetText(Lang.All, "Common"), OptionAll) ' (All)
      ' The null entry is offered only when the member is not required and the database is
      ' deSQLServer; otherwise the list has just "(All)", True and False.
      If Not member.Required AndAlso Foundation.Instances.Application.Database.DBMS = SysaFen.DBMSEnum.deSQLServer Then
         combo.Items.Add(Foundation.Instances.Resources.GetText(Lang.Null, "Common"), OptionNone) ' (Null)
      End If
      combo.Items.Add(Foundation.Instances.Resources.GetText(Lang.[True], "Common"), 1) ' (True)
      combo.Items.Add(Foundation.Instances.Resources.GetText(Lang.[False], "Common"), 2) ' (False)
   End Sub

   ''' <summary>
   ''' Lists the date presets with DateFilterOption values as item values. HandleDateOptionChanged
   ''' converts the selected value to Integer to set the From/To controls. The null entry follows
   ''' the same rule as in the Boolean list. The order here is only display order; a subclass may
   ''' override this to change the set.
   ''' </summary>
   <CLSCompliant(False)> _
   Protected Overridable Sub FillDateDropDownList(ByVal combo As Janus.Windows.EditControls.UIComboBox, ByVal member As EvmeVio.IMember)
      combo.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
      combo.Sorted = False

      combo.Items.Add(Foundation.Instances.Resources.GetText(Lang.All, "Common"), DateFilterOption.All) ' (All)
      If Not member.Required AndAlso Foundation.Instances.Application.Database.DBMS = SysaFen.DBMSEnum.deSQLServer Then
         combo.Items.Add(Foundation.Instances.Resources.GetText(Lang.Null, "Common"), DateFilterOption.None) ' (Null)
      End If
      combo.Items.Add(Foundation.Instances.Resources.GetText(Lang.Today, "Common"), DateFilterOption.Today)
      combo.Items.Add(Foundation.Instances.Resources.GetText(Lang.TodayLastYear, "Common"), DateFilterOption.TodayLastYear)
      combo.Items.Add(Foundation.Instances.Resources.GetText(Lang.Yesterday, "Common"), DateFilterOption.Yesterday)
      combo.Items.Add(Foundation.Instances.Resources.GetText(Lang.YesterdayLastYear, "Common"), DateFilterOption.YesterdayLastYear)
      combo.Items.Add(Foundation.Instances.Resources.GetText(Lang.ThisWeek, "Common"), DateFilterOption.ThisWeek)
      combo.Items.Add(Foundation.Instances.Resources.GetText(Lang.ThisWeekToDate, "Common"), DateFilterOption.ThisWeekToDate)
      combo.Items.Add(Foundation.Instances.Resources.GetText(Lang.ThisWeekLastYear, "Common"), DateFilterOption.ThisWeekLastYear)
      combo.Items.Add(Foundation.Instances.Resources.GetText(Lang.ThisWeekToDateLastYear, "Common"), DateFilterOption.ThisWeekToDateLastYear)
      combo.Items.Add(Foundation.Instances.Resources.GetText(Lang.Last7Days, "Common"), DateFilterOption.Last7Days)
      combo.Items.Add(Foundation.Instances.Resources.GetText(Lang.Last7DaysLastYear, "Common"), DateFilterOption.Last7DaysLastYear)
      combo.Items.Add(Foundation.Instances.Resources.GetText(Lang.ThisMonth, "Common"), DateFilterOption.ThisMonth)
      combo.Items.Add(Foundation.Instances.Resources.GetText(Lang.ThisMonthToDate, "Common"), DateFilterOption.ThisMonthToDate)
      combo.Items.Add(Foundation.Instances.Resources.GetText(Lang.ThisMonthLastYear, "Common"), DateFilterOption.ThisMonthLastYear)
      combo.Items.Add(Foundation.Instances.Resources.GetText(Lang.ThisMonthToDateLastYear, "Common"), DateFilterOption.ThisMonthToDateLastYear)
      combo.Items.Add(Foundation.Instances.Resources.GetText(Lang.Last30Days, "Common"), DateFilterOption.Last30Days)
      combo.Items.Add(Foundation.Instances.Resources.GetText(Lang.Last30DaysLastYear, "Common"), DateFilterOption.Last30DaysLastYear)
      combo.Items.Add(Foundation.Instances.Resources.GetText(Lang.LastMonth, "Common"), DateFilterOption.LastMonth)
      combo.Items.Add(Foundation.Instances.Resources.GetText(Lang.LastMonthLastYear, "Common"), DateFilterOption.LastMonthLastYear)
      combo.Items.Add(Foundation.Instances.Resources.GetText(Lang.ThisYear, "Common"), DateFilterOption.ThisYear)
      combo.Items.Add(Foundation.Instances.Resources.GetText(Lang.ThisYearToDate, "Common"), DateFilterOption.ThisYearToDate)
      combo.Items.Add(Foundation.Instances.Resources.GetText(Lang.LastYear, "Common"), DateFilterOption.LastYear)
      combo.Items.Add(Foundation.Instances.Resources.GetText(Lang.LastYearToDate, "Common"), DateFilterOption.LastYearToDate)
      combo.Items.Add(Foundation.Instances.Resources.GetText(Lang.ThisQuarter, "Common"), DateFilterOption.ThisQuarter)
      combo.Items.Add(Foundation.Instances.Resources.GetText(Lang.ThisQuarterToDate, "Common"), DateFilterOption.ThisQuarterToDate)
      combo.Items.Add(Foundation.Instances.Resources.GetText(Lang.ThisQuarterLastYear, "Common"), DateFilterOption.ThisQuarterLastYear)
      combo.Items.Add(Foundation.Instances.Resources.GetText(Lang.ThisQuarterToDateLastYear, "Common"), DateFilterOption.ThisQuarterToDateLastYear)
      combo.Items.Add(Foundation.Instances.Resources.GetText(Lang.NextWeek, "Common"), DateFilterOption.NextWeek)
      combo.Items.Add(Foundation.Instances.Resources.GetText(Lang.NextMonth, "Common"), DateFilterOption.NextMonth)
      combo.Items.Add(Foundation.Instances.Resources.GetText(Lang.NextQuarter, "Common"), DateFilterOption.NextQuarter)
      ' Custom keeps whatever dates are in From/To. HandleCommandControlValueChanged selects it
      ' when the user edits one of those boxes by hand.
      combo.Items.Add(Foundation.Instances.Resources.GetText(Lang.Custom, "Common"), DateFilterOption.Custom)
   End Sub

   ''' <summary>
   ''' Fills a combo with "(All)", "(Null)" and the distinct non-null values of the member's column,
   ''' read from the table named after the member's section. The query orders the values by that
   ''' column, and the combo keeps that order.
   ''' </summary>
   Private Shared Sub FillDropDownListWithUniqueValues(ByVal combo As Janus.Windows.EditControls.UIComboBox, ByVal member As EvmeVio.IMember)
      Dim table As DataTable
      Dim row As DataRow

      combo.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
      combo.Sorted = False

      ' A member with no SourceField has no column to query; the user is told, and the combo is
      ' left without even the All/Null entries.
      If member.SourceField = "" Then
         MessageBox.Show(String.Format(Foundation.Instances.Resources.GetText(Lang.MemberXisADisplayFieldAndCannotBeUsedAsFilter, "Common"), member.Description),
           Foundation.Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
         '(Operation not allowed for member {0} because it is not related to any field)
         Return
      End If

      combo.Items.Add(Foundation.Instances.Resources.GetText(Lang.All, "Common"), OptionAll) ' (All)
      ' Nulls are excluded from the query below, so this entry is the only way to select rows with
      ' no value. In ParseFilter it is recognised by both its value and its index 1.
      combo.Items.Add(Foundation.Instances.Resources.GetText(Lang.Null, "Common"), OptionNone) ' (Null)
      'Get Query for unique values
      Try
         table = Foundation.Instances.Application.Database.GetDataTable("SELECT DISTINCT " & member.SourceField &
           " FROM " & member.Section.Name & " WHERE " & member.SourceField & " IS NOT NULL ORDER BY " & member.SourceField)

         ' Each value is added with display text only, converted by CStr; the DISTINCT and IS NOT
         ' NULL in the query keep row(0) non-null and each value single.
         If Not table Is Nothing Then
            For Each row In table.Rows
               combo.Items.Add(CStr(row(0)))
            Next
         End If
      Catch ex As DataException
         ' Database errors of type DataException are shown to the user and leave the list with
         ' only the entries added so far; any other exception goes to the application's
         ' ThrowException.
         MessageBox.Show(ex.Message, Foundation.Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
      Catch ex As Exception
         Foundation.Instances.Application.ThrowException(ex)
      End Try
   End Sub

#End Region

   ''' <summary>
   ''' Applies filters in collection order. Each ParseFilter call replaces the first %Filter(...)
   ''' token still left, so the Nth filter fills the Nth token. Example: "A=1 AND %Filter(x) AND
   ''' %Filter(y)" with filters F1, F2 first becomes "A=1 AND &lt;F1&gt; AND %Filter(y)" and then
   ''' has F2's condition in place of the second token. With no filters the string is returned
   ''' unchanged. If there are more filters than tokens, ParseFilter returns an empty string, and
   ''' later calls keep returning it.
   ''' </summary>
   Friend Shared Function ParseFilters(ByVal toolbar As Janus.Windows.UI.CommandBars.UICommandBar, ByVal filters As FiltersCollection, ByVal criterias As String) As String
      Dim lastFilterCriteria As String

      If filters.Count = 0 Then
         Return criterias
      Else
         lastFilterCriteria = criterias
         For Each currentFilter As Filter In filters
            ' A LastFilter has no controls of its own, so it is parsed with the first filter in
            ' the collection whose MemberName matches (case-insensitive, invariant culture), using
            ' that filter's controls. If the match is the LastFilter itself, no control is found
            ' and ParseFilter writes "1=1".
            If currentFilter.Option = FilterOption.LastFilter Then
               ' This filter must be added in the last one
               For Each sourceFilter As Filter In filters
                  ' Find the other filter to replicate it's control
                  If String.Compare(sourceFilter.MemberName, currentFilter.MemberName, True,
                    Globalization.CultureInfo.InvariantCulture) = 0 Then
                     ' Replicate the other filter with this one
                     lastFilterCriteria = ParseFilter(toolbar, sourceFilter,
                       GetValueCommandFromFilter(toolbar, sourceFilter), lastFilterCriteria)
                     Exit For
                  End If
               Next
            Else
               ' Position 1 is the filter's first value control: the combo, the first date box or
               ' the ExternalID value button.
               lastFilterCriteria = ParseFilter(toolbar, currentFilter, GetValueCommandFromFilter(toolbar, currentFilter), lastFilterCriteria)
            End If
         Next
         Return lastFilterCriteria
      End If
   End Function

   ''' <summary>
   ''' Replaces the first "%Filter(" token, up to the first ")" after it, with a condition built
   ''' from the filter's controls; whatever stood inside the parentheses is discarded. Example: in
   ''' "Active=1 AND %Filter(Region)" InStr finds the token at 14 and ")" at 28, so the result is
   ''' "Active=1 AND " plus the condition. It returns "" when there is no token or no closing
   ''' parenthesis. Invalid input shows a message and uses the all-values condition, so the query
   ''' stays valid.
   ''' </summary>
   Private Shared Function ParseFilter(ByVal toolbar As UICommandBar, ByVal currentFilter As Filter, ByVal command As UICommand, ByVal criterias As String) As String
      Dim command1 As Janus.Windows.UI.CommandBars.UICommand
      Dim command2 As Janus.Windows.UI.CommandBars.UICommand
      Dim initialIndex As Integer
      Dim endIndex As Integer
      Dim pattern2 As String
      Dim sourceField As String
      Dim value1 As String
      Dim useValue As Boolean

      ' InStr positions are 1-based, and CompareMethod.Text makes the token match
      ' case-insensitive, so "%filter(" is also found.
      initialIndex = InStr(1, criterias, "%Filter(", CompareMethod.Text)
      If initialIndex > 0 Then
         'Search for end token
         endIndex = InStr(initialIndex, criterias, ")", CompareMethod.Text)
         If endIndex > 0 Then
            pattern2 = ""
            value1 = ""
            If Not command Is Nothing Then
               ' The control's current value as text. For combos it is the selected item's value;
               ' for boxes it is the typed or programmatically set text.
               value1 = CStr(command.ControlValue)
            End If
            sourceField = ""
            If Not currentFilter.Member Is Nothing Then
               ' The field is qualified as Section.SourceField. It is empty only when the filter
               ' has no Member, because the "." is always added.
               sourceField = currentFilter.Member.Section.Name & "." & currentFilter.Member.SourceField
            End If
            ' With no member or no control the token becomes "1=1", which matches every row and
            ' keeps the surrounding criteria valid.
            If sourceField = "" Or command Is Nothing Then
               'Invalid filter criteria, return @All criteria
               pattern2 = "1=1"
            Else
               Select Case currentFilter.Member.DataType
                  Case EvmeVio.DataTypeEnum.dtExternalID
                     ' The combo holds an ID as item value. The ExternalIDButton box shows
                     ' descriptive text, so its ID is read from command.Description, where
                     ' HandleCommandClick stores it. After Delete the box text is "", which
                     ' selects all values.
                     Select Case value1
                        Case OptionNone
                           pattern2 = sourceField & " IS NULL"
                        Case OptionAll, ""
                           pattern2 = GetAllValueCriteria(sourceField)
                        Case Else
                           If command.CommandType = CommandType.ComboBox Then
                              pattern2 = sourceField & "=" & value1
                           Else
                              pattern2 = sourceField & "=" & command.Description
                           End If
                     End Select

                  Case EvmeVio.DataTypeEnum.dtBoolean
                     ' "1" and "2" are the item values FillBooleanDropDownList gives True and
                     ' False. Any other value leaves pattern2 empty, so the token is removed
                     ' without a condition.
                     Select Case value1
                        Case OptionNone
                           pattern2 = sourceField & " IS NULL"
                        Case OptionAll, ""
                           pattern2 = GetAllValueCriteria(sourceField)
                        Case "1"
                           pattern2 = sourceField & "=-1"
                        Case "2"
                           pattern2 = sourceField & "=0"
                     End Select

                  Case EvmeVio.DataTypeEnum.dtDate, EvmeVio.DataTypeEnum.dtDateTime
                     Select Case currentFilter.Option
                        ' For the preset layout only "(All)" and "(Null)" are read from the combo;
                        ' every other preset uses the From box at position 2 and the To box at
                        ' position 3. The range is field >= From and field < To plus one day, so
                        ' the whole To day is included. Example: From 1 March and To 31 March give
                        ' >= 1 March and < 1 April.
                        Case FilterOption.DateFilter, FilterOption.None
                           Select Case value1
                              Case OptionNone
                                 pattern2 = sourceField & " IS NULL"
                              Case OptionAll, ""
                                 pattern2 = GetAllValueCriteria(sourceField)
                              Case Else
                                 command1 = GetValueCommandFromFilter(toolbar, currentFilter, 2)
                                 ' An empty or invalid From box cancels the whole filter with a
                                 ' message and the all-values condition rather than building a
                                 ' one-sided range.
                                 If Foundation.Instances.Application.Utils.UtilsObject.ValidateValue(command1.ControlValue, currentFilter.Member.DataType, currentFilter.Member.MaxLen, True, False) And CStr(command1.ControlValue) <> "" Then
                                    command2 = GetValueCommandFromFilter(toolbar, currentFilter, 3)
                                    ' The Try covers the CDate conversions, so a To value that
                                    ' passes validation but cannot be converted is handled like an
                                    ' invalid value.
                                    Try
                                       If Foundation.Instances.Application.Utils.UtilsObject.ValidateValue(command2.ControlValue, currentFilter.Member.DataType, currentFilter.Member.MaxLen, True, False) And CStr(command2.ControlValue) <> "" Then
                                          pattern2 = "(" & _
                                             sourceField & ">=" & _
                                             Foundation.Instances.Application.Database.DatabaseObject.Connection.FormatSQLDate(CDate(command1.ControlValue), False) & _
                                             " AND " & sourceField & "<" & _
                                             Foundation.Instances.Application.Database.DatabaseObject.Connection.FormatSQLDate(CDate(command2.ControlValue).AddDays(1), False) & _
                                             ")"
                                       Else
                                          MessageBox.Show(String.Format(Foundation.Instances.Resources.GetText(Lang.ValueForFieldXIsInvalidFilterIgnored, "Common"), currentFilter.Member.Description), Foundation.Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                          pattern2 = GetAllValueCriteria(sourceField)
                                       End If
                                    Catch
                                       MessageBox.Show(String.Format(Foundation.Instances.Resources.GetText(Lang.ValueForFieldXIsInvalidFilterIgnored, "Common"), currentFilter.Member.Description), Foundation.Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                       pattern2 = GetAllValueCriteria(sourceField)
                                    End Try
                                 Else
                                    MessageBox.Show(String.Format(Foundation.Instances.Resources.GetText(Lang.ValueForFieldXIsInvalidFilterIgnored, "Common"), currentFilter.Member.Description), Foundation.Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    pattern2 = GetAllValueCriteria(sourceField)
                                 End If
                           End Select

                        Case Else
                           ' The MatchDate, MatchDateTime and Between layouts read position 1
                           ' directly; an empty first box means no restriction.
                           If value1 = "" Then
                              pattern2 = GetAllValueCriteria(sourceField)
                           Else
                              If Foundation.Instances.Application.Utils.UtilsObject.ValidateValue(command.ControlValue, currentFilter.Member.DataType, currentFilter.Member.MaxLen, True, False) Then
                                 Select Case currentFilter.Option
                                    Case FilterOption.MatchDate
                                       ' Matches the whole calendar day, from midnight of that day
                                       ' up to but not including the next day.
                                       pattern2 = GetDatePartCriteria(DateSplitFunction.YearMonthDay, sourceField, value1)
                                    Case FilterOption.MatchDateTime
                                       ' Compares the stored value with the full date and time
                                       ' entered, for an exact match.
                                       pattern2 = GetDatePartCriteria(DateSplitFunction.None, sourceField, value1)
                                    Case FilterOption.BetweenDate, FilterOption.BetweenDateTime
                                       ' The second date box of a Between layout is position 2,
                                       ' just after the "To" label.
                                       command1 = GetValueCommandFromFilter(toolbar, currentFilter, 2)
                                       If Foundation.Instances.Application.Utils.UtilsObject.ValidateValue(command1.ControlValue, currentFilter.Member.DataType, currentFilter.Member.MaxLen, True, False) And CStr(command1.ControlValue) <> "" Then
                                          If currentFilter.Option = FilterOption.BetweenDate Then
                                             ' BetweenDate includes the whole end day by comparing
                                             ' with the next day's start. BetweenDateTime compares
                                             ' both ends inclusively with the full date/time
                                             ' values.
                                             pattern2 = "(" & sourceField & ">=" & Foundation.Instances.Application.Database.DatabaseObject.Connection.FormatSQLDate(CDate(value1), False) & " AND " & sourceField & "<" & Foundation.Instances.Application.Database.DatabaseObject.Connection.FormatSQLDate(CDate(command1.ControlValue).AddDays(1), False) & ")"
                                          Else
                                             pattern2 = "(" & sourceField & ">=" & Foundation.Instances.Application.Database.DatabaseObject.Connection.FormatSQLDate(CDate(value1), True) & " AND " & sourceField & "<=" & Foundation.Instances.Application.Database.DatabaseObject.Connection.FormatSQLDate(CDate(command1.ControlValue), True) & ")"
                                          End If
                                       Else
                                          MessageBox.Show(String.Format(Foundation.Instances.Resources.GetText(Lang.ValueForFieldXIsInvalidFilterIgnored, "Common"), currentFilter.Member.Description), Foundation.Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                          pattern2 = GetAllValueCriteria(sourceField)
                                       End If
                                 End Select
                              Else
                                 MessageBox.Show(String.Format(Foundation.Instances.Resources.GetText(Lang.ValueForFieldXIsInvalidFilterIgnored, "Common"), currentFilter.Member.Description), Foundation.Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                 pattern2 = GetAllValueCriteria(sourceField)
                              End If
                           End If
                     End Select
                  Case Else
                     ' The index checks tell the special entries from real column values with the
                     ' same text. Index 0 is "(All)" and index 1 is "(Null)", matching the fill
                     ' order. If the column holds the value "0" at index 3, value1 is "0" but the
                     ' index is 3, so it filters on that value instead of IS NULL.
                     If currentFilter.Option = FilterOption.DistinctList Then
                        Select Case True
                           Case value1 = OptionNone And toolbar.Commands(command.Key).GetUIComboBox.SelectedIndex = 1
                              pattern2 = sourceField & " IS NULL"
                           Case (value1 = OptionAll And toolbar.Commands(command.Key).GetUIComboBox.SelectedIndex = 0) Or value1 = ""
                              pattern2 = GetAllValueCriteria(sourceField)
                           Case Else
                              useValue = True
                        End Select
                     Else
                        useValue = True
                     End If
                     If useValue Then
                        ' Numeric members are validated and then inserted unquoted. An empty
                        ' numeric box means all values.
                        If Foundation.Instances.Application.BusinessObjectsUtils.IsNumericDataType(currentFilter.Member.DataType) Then
                           If value1 = "" Then
                              pattern2 = GetAllValueCriteria(sourceField)
                           Else
                              If Foundation.Instances.Application.Utils.UtilsObject.ValidateValue(command.ControlValue, currentFilter.Member.DataType, currentFilter.Member.MaxLen, True, False) Then
                                 pattern2 = sourceField & "=" & value1
                              Else
                                 MessageBox.Show(String.Format(Foundation.Instances.Resources.GetText(Lang.ValueForFieldXIsInvalidFilterIgnored, "Common"), currentFilter.Member.Description), Foundation.Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                 pattern2 = GetAllValueCriteria(sourceField)
                              End If
                           End If
                        Else
                           ' Text values are quoted, with embedded single quotes doubled: O'Brien
                           ' becomes 'O''Brien'. An empty box on this path gives field=''.
                           pattern2 = sourceField & "='" & Replace(value1, "'", "''") & "'"
                        End If
                     End If
               End Select
            End If
            ' Joins the text before the token with the condition and the text after the ")".
            ' endIndex is 1-based, so using it as a 0-based start skips the parenthesis itself.
            Return criterias.Substring(0, initialIndex - 1) & pattern2 & criterias.Substring(endIndex, criterias.Length - endIndex)
         End If
      End If
      Return ""
   End Function

   ''' <summary>
   ''' The condition is true for every row, including rows where the field is null. Example:
   ''' "Orders.Region" gives "(Orders.Region=Orders.Region OR Orders.Region IS NULL)".
   ''' </summary>
   Private Shared Function GetAllValueCriteria(ByVal field As String) As String
      Return "(" & field & "=" & field & " OR " & field & " IS NULL)"
   End Function

   ''' <summary>
   ''' Walks the bar in order and counts only ComboBox and Button commands whose Tag is this exact
   ''' Filter object, returning the commandPos-th. For the preset date layout 1 is the combo, 2 From
   ''' and 3 To. Labels, separators and the Select/Delete buttons, whose Tag is a command, are never
   ''' counted. It returns Nothing for a Nothing toolbar or when the filter has fewer controls.
   ''' </summary>
   Private Shared Function GetValueCommandFromFilter(ByVal toolbar As Janus.Windows.UI.CommandBars.UICommandBar, ByVal currentFilter As Filter, _
     Optional ByVal commandPos As Integer = 1) As Janus.Windows.UI.CommandBars.UICommand
      Dim filterCount As Integer
      If Not toolbar Is Nothing Then
         For Each command As Janus.Windows.UI.CommandBars.UICommand In toolbar.Commands
            Select Case command.CommandType
               Case CommandType.ComboBox, CommandType.Button
                  If command.Tag Is currentFilter Then
                     filterCount += 1
                     If filterCount = commandPos Then
                        Return command
                     End If
                  End If
            End Select
         Next
      End If
      Return Nothing
   End Function

   ''' <summary>
   ''' Empties the collection and, for a non-empty criteria string, first expands its dynamic
   ''' variables in SQL format, then loads filters from it against the source object's Header
   ''' section. An empty criteria string leaves the collection empty.
   ''' </summary>
   <CLSCompliant(False)> _
   Friend Shared Function CreateFilters(ByVal filters As FiltersCollection, ByVal criteria As String, ByVal sourceObject As RalleRix.CDataObject) As Boolean
      filters.Clear()
      If criteria <> "" Then
         'Replace Special variables
         criteria = Foundation.Instances.Application.Utils.ParseDynamicString(criteria, RalleRix.StringFormatEnum.sfSQL)
         filters.Load(criteria, sourceObject.Sections.Header)
      End If
   End Function

   ''' <summary>
   ''' Returns False without doing anything while Modifiyng is set or for command types other than
   ''' ComboBox and Button; otherwise it returns True and reports through shouldRefreshData whether
   ''' data should be reloaded. A date combo applies its preset to the From/To boxes; a non-date
   ''' combo asks for a refresh.
   ''' </summary>
   Friend Function HandleCommandControlValueChanged(ByVal toolbar As Janus.Windows.UI.CommandBars.UICommandBar, ByVal commandArgs As Janus.Windows.UI.CommandBars.CommandEventArgs, ByRef shouldRefreshData As Boolean) As Boolean
      If Not Modifiyng Then
         Select Case commandArgs.Command.CommandType
            Case CommandType.ComboBox
               Dim currentFilter As Filter
               Dim command2 As Janus.Windows.UI.CommandBars.UICommand
               Dim command3 As Janus.Windows.UI.CommandBars.UICommand

               ' Relies on the Tag that AddFilterCommand sets; combo commands on this bar are
               ' expected to hold a Filter.
               currentFilter = commandArgs.Command.Tag
               Select Case currentFilter.Member.DataType
                  Case EvmeVio.DataTypeEnum.dtDate, EvmeVio.DataTypeEnum.dtDateTime
                     ' An empty selection needs no From/To update and just triggers a refresh.
                     If CStr(commandArgs.Command.ControlValue) = "" Then
                        shouldRefreshData = True
                     Else
                        command2 = GetValueCommandFromFilter(toolbar, currentFilter, 2)
                        command3 = GetValueCommandFromFilter(toolbar, currentFilter, 3)
                        ' The flag brackets the preset write so that changes to From/To are not
                        ' taken as manual edits, which would switch the combo to Custom.
                        Modifiyng = True
                        HandleDateOptionChanged(commandArgs.Command, commandArgs.Command.ControlValue, command2, command3, shouldRefreshData)
                        Modifiyng = False
                     End If
                  Case Else
                     shouldRefreshData = True
               End Select
               Return True

            Case CommandType.Button
               Dim currentFilter As Filter
               Dim command1 As Janus.Windows.UI.CommandBars.UICommand

               currentFilter = commandArgs.Command.Tag
               Select Case currentFilter.Option
                  ' Editing a From/To box of the preset date layout switches its combo to Custom,
                  ' so the list no longer names a preset that the dates do not match. For this
                  ' layout, and for plain None boxes of any type, no refresh is requested on each
                  ' keystroke. Other button layouts leave shouldRefreshData unchanged.
                  Case FilterOption.None, FilterOption.DateFilter
                     Select Case currentFilter.Member.DataType
                        Case EvmeVio.DataTypeEnum.dtDate, EvmeVio.DataTypeEnum.dtDateTime
                           command1 = GetValueCommandFromFilter(toolbar, currentFilter)
                           command1.ControlValue = DateFilterOption.Custom
                     End Select
                     shouldRefreshData = False
               End Select
               Return True
         End Select
      End If
      Return False
   End Function

   ''' <summary>
   ''' Turns a preset into From/To text via FormatFilterDate; ParseFilter later includes the whole
   ''' To day. Weeks run Sunday to Saturday, because Weekday is called with Sunday as first day.
   ''' "LastYear" variants move the same dates back with AddYears(-1), which turns 29 February into
   ''' 28 February. All and None clear both boxes, and Custom leaves them as they are with no
   ''' refresh. A value with no case changes nothing.
   ''' </summary>
   Protected Overridable Sub HandleDateOptionChanged(ByVal combo As Janus.Windows.UI.CommandBars.UICommand, ByVal optionValue As Object, ByVal commandFrom As Janus.Windows.UI.CommandBars.UICommand, ByVal commandTo As Janus.Windows.UI.CommandBars.UICommand, ByRef shouldRefreshData As Boolean)
      Select Case CType(optionValue, Integer)
         Case DateFilterOption.All
            commandFrom.ControlValue = ""
            commandTo.ControlValue = ""
            shouldRefreshData = True
         Case DateFilterOption.None
            commandFrom.ControlValue = ""
            commandTo.ControlValue = ""
            shouldRefreshData = True
         Case DateFilterOption.Today
            commandFrom.ControlValue = FilterUtils.FormatFilterDate(DateTime.Today)
            commandTo.ControlValue = commandFrom.ControlValue
            shouldRefreshData = True
         Case DateFilterOption.TodayLastYear
            commandFrom.ControlValue = FilterUtils.FormatFilterDate(DateTime.Today.AddYears(-1))
            commandTo.ControlValue = commandFrom.ControlValue
            shouldRefreshData = True
         Case DateFilterOption.Yesterday
            commandFrom.ControlValue = FilterUtils.FormatFilterDate(DateTime.Today.AddDays(-1))
            commandTo.ControlValue = commandFrom.ControlValue
            shouldRefreshData = True
         Case DateFilterOption.YesterdayLastYear
            commandFrom.ControlValue = FilterUtils.FormatFilterDate(DateTime.Today.AddYears(-1).AddDays(-1))
            commandTo.ControlValue = commandFrom.ControlValue
            shouldRefreshData = True
         Case DateFilterOption.Last30Days
            ' Example: today 10 June gives From 10 May and To 10 June, and both days are included
            ' by ParseFilter.
            commandFrom.ControlValue = FilterUtils.FormatFilterDate(DateTime.Today.AddDays(-30))
            commandTo.ControlValue = FilterUtils.FormatFilterDate(DateTime.Today)
            shouldRefreshData = True
         Case DateFilterOption.Last30DaysLastYear
            commandFrom.ControlValue = FilterUtils.FormatFilterDate(DateTime.Today.AddDays(-30).AddYears(-1))
            commandTo.ControlValue = FilterUtils.FormatFilterDate(DateTime.Today.AddYears(-1))
            shouldRefreshData = True
         Case DateFilterOption.Last7Days
            ' Example: today 10 June gives From 3 June and To 10 June, both included.
            commandFrom.ControlValue = FilterUtils.FormatFilterDate(DateTime.Today.AddDays(-7))
            commandTo.ControlValue = FilterUtils.FormatFilterDate(DateTime.Today)
            shouldRefreshData = True
         Case DateFilterOption.Last7DaysLastYear
            commandFrom.ControlValue = FilterUtils.FormatFilterDate(DateTime.Today.AddDays(-7).AddYears(-1))
            commandTo.ControlValue = FilterUtils.FormatFilterDate(DateTime.Today.AddYears(-1))
            shouldRefreshData = True
         Case DateFilterOption.LastMonth
            ' DateSerial carries month 0 into December of the year before. Example: today 15
            ' January gives From 1 December and To 31 December of last year.
            commandFrom.ControlValue = FilterUtils.FormatFilterDate(DateSerial(DateTime.Today.Year, DateTime.Today.Month - 1, 1))
            commandTo.ControlValue = FilterUtils.FormatFilterDate(DateSerial(DateTime.Today.Year, DateTime.Today.Month, 1).AddDays(-1))
            shouldRefreshData = True
         Case DateFilterOption.LastMonthLastYear
            commandFrom.ControlValue = FilterUtils.FormatFilterDate(DateSerial(DateTime.Today.Year - 1, DateTime.Today.Month - 1, 1))
            commandTo.ControlValue = FilterUtils.FormatFilterDate(DateSerial(DateTime.Today.Year - 1, DateTime.Today.Month, 1).AddDays(-1))
            shouldRefreshData = True
         Case DateFilterOption.LastYear
            ' From 1 January of last year to the day before 1 January of this year, which is 31
            ' December of last year.
            commandFrom.ControlValue = FilterUtils.FormatFilterDate(DateSerial(DateTime.Today.Year - 1, 1, 1))
            commandTo.ControlValue = FilterUtils.FormatFilterDate(DateSerial(DateTime.Today.Year, 1, 1).AddDays(-1))
            shouldRefreshData = True
         Case DateFilterOption.LastYearToDate
            ' From 1 January of last year up to today's date one year ago.
            commandFrom.ControlValue = FilterUtils.FormatFilterDate(DateSerial(DateTime.Today.Year - 1, 1, 1))
            commandTo.ControlValue = FilterUtils.FormatFilterDate(DateTime.Today.AddYears(-1))
            shouldRefreshData = True
         Case DateFilterOption.NextMonth
            ' DateSerial carries month 13 into January. Example: today 20 November gives From 1
            ' December and To DateSerial(month 13, day 1) minus one day, which is 31 December.
            commandFrom.ControlValue = FilterUtils.FormatFilterDate(DateSerial(DateTime.Today.Year, DateTime.Today.Month + 1, 1))
            commandTo.ControlValue = FilterUtils.FormatFilterDate(DateSerial(DateTime.Today.Year, DateTime.Today.Month + 2, 1).AddDays(-1))
            shouldRefreshData = True
         Case DateFilterOption.NextQuarter
            ' DatePart gives the current quarter q from 1 to 4, and adding q quarters to 1 January
            ' gives the next quarter's start. Example: a day in May has q=2, giving From 1 July
            ' and To 30 September; in quarter 4 this reaches into next year.
            commandFrom.ControlValue = FilterUtils.FormatFilterDate(DateAdd(DateInterval.Quarter, DatePart(DateInterval.Quarter, Date.Today), DateSerial(Date.Today.Year, 1, 1)))
            commandTo.ControlValue = FilterUtils.FormatFilterDate(DateAdd(DateInterval.Quarter, DatePart(DateInterval.Quarter, Date.Today) + 1, DateSerial(Date.Today.Year, 1, 1)).AddDays(-1))
            shouldRefreshData = True
         Case DateFilterOption.NextWeek
            Dim firstDay As Date
            ' Weekday counts Sunday as 1. Example: on a Wednesday (4), today minus 3 days is this
            ' Sunday, and 7 more days give next Sunday; To is the Saturday after it.
            firstDay = DateTime.Today.AddDays(-Weekday(DateTime.Today, FirstDayOfWeek.Sunday) + 1 + 7)
            commandFrom.ControlValue = FilterUtils.FormatFilterDate(firstDay)
            commandTo.ControlValue = FilterUtils.FormatFilterDate(firstDay.AddDays(6))
            shouldRefreshData = True
         Case DateFilterOption.ThisMonth
            commandFrom.ControlValue = FilterUtils.FormatFilterDate(DateSerial(DateTime.Today.Year, DateTime.Today.Month, 1))
            ' The next month's first day minus one day gives the last day of this month, whatever
            ' its length; in December DateSerial carries month 13 into January.
            commandTo.ControlValue = FilterUtils.FormatFilterDate(DateSerial(DateTime.Today.Year, DateTime.Today.Month + 1, 1).AddDays(-1))
            shouldRefreshData = True
         Case DateFilterOption.ThisMonthLastYear
            commandFrom.ControlValue = FilterUtils.FormatFilterDate(DateSerial(DateTime.Today.Year, DateTime.Today.Month, 1).AddYears(-1))
            ' The month's last day is found first and then moved back a year, so February of a
            ' leap year ends on 28 February of the year before.
            commandTo.ControlValue = FilterUtils.FormatFilterDate(DateSerial(DateTime.Today.Year, DateTime.Today.Month + 1, 1).AddDays(-1).AddYears(-1))
            shouldRefreshData = True
         Case DateFilterOption.ThisMonthToDate
            commandFrom.ControlValue = FilterUtils.FormatFilterDate(DateSerial(DateTime.Today.Year, DateTime.Today.Month, 1))
            commandTo.ControlValue = FilterUtils.FormatFilterDate(DateTime.Today)
            shouldRefreshData = True
         Case DateFilterOption.ThisMonthToDateLastYear
            commandFrom.ControlValue = FilterUtils.FormatFilterDate(DateSerial(DateTime.Today.Year, DateTime.Today.Month, 1).AddYears(-1))
            commandTo.ControlValue = FilterUtils.FormatFilterDate(DateTime.Today.AddYears(-1))
            shouldRefreshData = True
         Case DateFilterOption.ThisQuarter
            ' Adding q-1 quarters to 1 January gives this quarter's start. Example: a day in May
            ' has q=2, giving From 1 April and To 30 June.
            commandFrom.ControlValue = FilterUtils.FormatFilterDate(DateAdd(DateInterval.Quarter, DatePart(DateInterval.Quarter, Date.Today) - 1, DateSerial(Date.Today.Year, 1, 1)))
            commandTo.ControlValue = FilterUtils.FormatFilterDate(DateAdd(DateInterval.Quarter, DatePart(DateInterval.Quarter, Date.Today), DateSerial(Date.Today.Year, 1, 1)).AddDays(-1))
            shouldRefreshData = True
         Case DateFilterOption.ThisQuarterLastYear
            commandFrom.ControlValue = FilterUtils.FormatFilterDate(DateAdd(DateInterval.Quarter, DatePart(DateInterval.Quarter, Date.Today) - 1, DateSerial(Date.Today.Year, 1, 1)).AddYears(-1))
            commandTo.ControlValue = FilterUtils.FormatFilterDate(DateAdd(DateInterval.Quarter, DatePart(DateInterval.Quarter, Date.Today), DateSerial(Date.Today.Year, 1, 1)).AddDays(-1).AddYears(-1))
            shouldRefreshData = True
         Case DateFilterOption.ThisQuarterToDate
            commandFrom.ControlValue = FilterUtils.FormatFilterDate(DateAdd(DateInterval.Quarter, DatePart(DateInterval.Quarter, Date.Today) - 1, DateSerial(Date.Today.Year, 1, 1)))
            commandTo.ControlValue = FilterUtils.FormatFilterDate(Date.Today)
            shouldRefreshData = True
         Case DateFilterOption.ThisQuarterToDateLastYear
            commandFrom.ControlValue = FilterUtils.FormatFilterDate(DateAdd(DateInterval.Quarter, DatePart(DateInterval.Quarter, Date.Today) - 1, DateSerial(Date.Today.Year, 1, 1)).AddYears(-1))
            commandTo.ControlValue = FilterUtils.FormatFilterDate(Date.Today.AddYears(-1))
            shouldRefreshData = True
         Case DateFilterOption.ThisWeek
            Dim firstDay As Date
            ' From this week's Sunday to the Saturday six days later.
            firstDay = DateTime.Today.AddDays(-Weekday(DateTime.Today, FirstDayOfWeek.Sunday) + 1)
            commandFrom.ControlValue = FilterUtils.FormatFilterDate(firstDay)
            commandTo.ControlValue = FilterUtils.FormatFilterDate(firstDay.AddDays(6))
            shouldRefreshData = True
         Case DateFilterOption.ThisWeekLastYear
            Dim firstDay As Date
            firstDay = DateTime.Today.AddDays(-Weekday(DateTime.Today, FirstDayOfWeek.Sunday) + 1).AddYears(-1)
            commandFrom.ControlValue = FilterUtils.FormatFilterDate(firstDay)
            commandTo.ControlValue = FilterUtils.FormatFilterDate(firstDay.AddDays(6))
            shouldRefreshData = True
         Case DateFilterOption.ThisWeekToDate
            commandFrom.ControlValue = FilterUtils.FormatFilterDate(DateTime.Today.AddDays(-Weekday(DateTime.Today, FirstDayOfWeek.Sunday) + 1))
            commandTo.ControlValue = FilterUtils.FormatFilterDate(DateTime.Today)
            shouldRefreshData = True
         Case DateFilterOption.ThisWeekToDateLastYear
            commandFrom.ControlValue = FilterUtils.FormatFilterDate(DateTime.Today.AddDays(-Weekday(DateTime.Today, FirstDayOfWeek.Sunday) + 1).AddYears(-1))
            commandTo.ControlValue = FilterUtils.FormatFilterDate(DateTime.Today.AddYears(-1))
            shouldRefreshData = True
         Case DateFilterOption.ThisYear
            commandFrom.ControlValue = FilterUtils.FormatFilterDate(DateSerial(DateTime.Today.Year, 1, 1))
            ' From 1 January to the day before next 1 January, which is 31 December of this year.
            commandTo.ControlValue = FilterUtils.FormatFilterDate(DateSerial(DateTime.Today.Year + 1, 1, 1).AddDays(-1))
            shouldRefreshData = True
         Case DateFilterOption.ThisYearToDate
            commandFrom.ControlValue = FilterUtils.FormatFilterDate(DateSerial(DateTime.Today.Year, 1, 1))
            commandTo.ControlValue = FilterUtils.FormatFilterDate(DateTime.Today)
            shouldRefreshData = True
         Case DateFilterOption.Custom
            shouldRefreshData = False
      End Select
   End Sub

   ''' <summary>
   ''' CStr writes the date in the current culture's format, and a midnight value such as Today
   ''' gives only the date part. ParseFilter reads it back with CDate in the same culture.
   ''' </summary>
   Public Shared Function FormatFilterDate(ByVal value As DateTime) As String
      Return CStr(value)
   End Function


   ''' <summary>
   ''' Dispatches clicks on the first six characters of the key: "Select", "Delete" or "Refres".
   ''' Keys shorter than six characters, such as the count-based keys of filter controls, return
   ''' False at once. Select and Delete always return True, whether or not a value changed.
   ''' </summary>
   Friend Shared Function HandleCommandClick(ByVal commandArgs As Janus.Windows.UI.CommandBars.CommandEventArgs, ByRef shouldRefreshData As Boolean) As Boolean
      Dim fields As String
      Dim doID As String
      If commandArgs.Command.Key.Length >= 6 Then
         Select Case commandArgs.Command.Key.Substring(0, 6)
            Case "Select"
               Dim command1 As Janus.Windows.UI.CommandBars.UICommand
               Dim currentFilter As Filter
               Dim viewField As String
               Dim doField As String
               Dim separator As String
               Dim searchUtils As DynaSearchLib.CSearchUtils
               Dim selectedValue As String
               Dim selectedDescription As String
               Dim section As EvmeVio.ISection

               fields = ""
               doID = ""
               viewField = ""
               doField = ""
               separator = ""
               ' The Select button's Tag is the disabled value button, and that button's Tag is
               ' the Filter, as set up by CreateFilterToolbarCommands.
               command1 = commandArgs.Command.Tag

               currentFilter = command1.Tag
               ' Fills fields, viewField, doField, separator and doID from the member's
               ' data-source settings; they drive the quick list and the text built below.
               Foundation.Instances.Application.BusinessObjectsUtils.RetrieveDataSourceSetting(currentFilter.Member.DataSource, fields, Nothing, _
                  viewField, "", doField, separator, False, doID, "", True, Nothing, Nothing)
               section = Foundation.Instances.Application.BusinessObjectsUtils.GetSectionFromDataSource(currentFilter.Member.DataSource, "")

               searchUtils = New DynaSearchLib.CSearchUtilsClass
               ' If the user cancels the quick list, nothing changes and no refresh is requested.
               If searchUtils.ShowQuickList(fields, section, False, True, "", Nothing, _
                  DynaSearchLib.MultiSelectMode.msmNone, Nothing, doID, Nothing, Nothing, False) Then
                  ' The picked ID goes into Description, where ParseFilter reads it for the button
                  ' layout, and the readable text goes into the box. Without doField the text is
                  ' viewField's formatted value; with it, viewField's value, the separator and
                  ' doField's value are joined, for example "Smith", " - " and "42" give "Smith -
                  ' 42".
                  selectedValue = Foundation.Instances.Application.BusinessObjectsUtils.GetSectionIDValue(section)
                  If doField = "" Then
                     selectedDescription = CStr(section.Members(viewField).Value.FormattedValue)
                  Else
                     selectedDescription = CStr(section.Members(viewField).Value.CurrentValue) & separator & CStr(section.Members(doField).Value.CurrentValue)
                  End If
                  command1.Description = selectedValue
                  command1.ControlValue = selectedDescription
                  shouldRefreshData = True
               End If
               Return True

            Case "Delete"
               Dim command1 As Janus.Windows.UI.CommandBars.UICommand

               command1 = commandArgs.Command.Tag
               ' The cleared text is what ParseFilter checks: an empty value yields the all-values
               ' condition for this filter.
               command1.Description = OptionAll
               command1.ControlValue = ""
               shouldRefreshData = True
               Return True

            Case "Refres"
               ' The full-key check keeps any other key that happens to start with "Refres" from
               ' being handled here.
               If commandArgs.Command.Key = "RefreshButton" Then
                  shouldRefreshData = True
                  Return True
               End If
         End Select
      End If
      Return False
   End Function

   ''' <summary>
   ''' Builds one condition for a date field according to how the value is split. Year takes the
   ''' first four characters of value; quarter, month, week and minute take the last one or two.
   ''' YearMonthDay spans the whole day and None compares the exact value. An unknown split returns
   ''' "".
   ''' </summary>
   Friend Shared Function GetDatePartCriteria(ByVal splitFunction As DateSplitFunction, ByVal sourceField As String, ByVal value As Object) As String
      Select Case splitFunction
         Case DateSplitFunction.None
            Return "(" & sourceField & "=" & Foundation.Instances.Application.Database.DatabaseObject.Connection.FormatSQLDate(CDate(value), True) & ")"
         Case DateSplitFunction.Year
            ' The DatePart part names are written into the SQL text as given, so the database must
            ' accept these names.
            Return "(DatePart(""yyyy"", " & sourceField & ")=" & Left(CStr(value), 4) & ")"
         Case DateSplitFunction.YearQuarter
            Return "(DatePart(""yyyy"", " & sourceField & ")=" & Left(CStr(value), 4) & " AND DatePart(""q"", " & sourceField & ")=" & Right(CStr(value), 1) & ")"
         Case DateSplitFunction.YearMonth
            Return "(DatePart(""yyyy"", " & sourceField & ")=" & Left(CStr(value), 4) & " AND DatePart(""m"", " & sourceField & ")=" & Right(CStr(value), 2) & ")"
         Case DateSplitFunction.YearMonthDay
            Return "(" & sourceField & ">=" & Foundation.Instances.Application.Database.DatabaseObject.Connection.FormatSQLDate(CDate(value), False) & " AND " & sourceField & "<" & Foundation.Instances.Application.Database.DatabaseObject.Connection.FormatSQLDate(CDate(value).AddDays(1), False) & ")"
         Case DateSplitFunction.YearWeek
            Return "(DatePart(""yyyy"", " & sourceField & ")=" & Left(CStr(value), 4) & " AND DatePart(""ww"", " & sourceField & ")=" & Right(CStr(value), 2) & ")"
         Case DateSplitFunction.Quarter
            Return "(DatePart(""q"", " & sourceField & ")=" & CStr(value) & ")"
         Case DateSplitFunction.Month
            Return "(DatePart(""m"", " & sourceField & ")=" & CStr(value) & ")"
         Case DateSplitFunction.MonthDay
            Return "(DatePart(""m"", " & sourceField & ")=" & Left(CStr(value), 2) & " AND DatePart(""d"", " & sourceField & ")=" & Right(CStr(value), 2) & ")"
         Case DateSplitFunction.Week
            Return "(DatePart(""ww"", " & sourceField & ")=" & CStr(value) & ")"
         Case DateSplitFunction.Day
            Return "(DatePart(""d"", " & sourceField & ")=" & CStr(value) & ")"
         Case DateSplitFunction.Hour
            ' Hour and minute part names depend on the database: "h" and "n" for deAccess, "hh"
            ' and "mi" otherwise.
            If Foundation.Instances.Application.Database.DBMS = SysaFen.DBMSEnum.deAccess Then
               Return "(DatePart(""h"", " & sourceField & ")=" & CStr(value) & ")"
            Else
               Return "(DatePart(""hh"", " & sourceField & ")=" & CStr(value) & ")"
            End If
         Case DateSplitFunction.Time
            If Foundation.Instances.Application.Database.DBMS = SysaFen.DBMSEnum.deAccess Then
               Return "(DatePart(""h"", " & sourceField & ")=" & Left(CStr(value), 2) & " AND DatePart(""n"", " & sourceField & ")=" & Right(CStr(value), 2) & ")"
            Else
               Return "(DatePart(""hh"", " & sourceField & ")=" & Left(CStr(value), 2) & " AND DatePart(""mi"", " & sourceField & ")=" & Right(CStr(value), 2) & ")"
            End If
         Case Else
            Return ""
      End Select
   End Function

   ''' <summary>
   ''' Reads the year from the first four characters, the same position GetDatePartCriteria uses;
   ''' CInt throws if those characters are not a number.
   ''' </summary>
   Friend Shared Function GetYearFromDatePart(ByVal value As Object) As Integer
      Return CInt(Left(CStr(value), 4))
   End Function

   ''' <summary>
   ''' Reads the quarter from the last character, as GetDatePartCriteria does for YearQuarter.
   ''' </summary>
   Friend Shared Function GetQuarterFromDatePart(ByVal value As Object) As Integer
      Return CInt(Right(CStr(value), 1))
   End Function

   ''' <summary>
   ''' Reads the month from the last two characters, as GetDatePartCriteria does for YearMonth.
   ''' </summary>
   Friend Shared Function GetMonthFromDatePart(ByVal value As Object) As Integer
      Return CInt(Right(CStr(value), 2))
   End Function

   ''' <summary>
   ''' Returns the first series whose Filters contain this exact Filter object, compared by
   ''' reference, or Nothing when no series holds it.
   ''' </summary>
   Friend Shared Function GetFilterSeries(ByVal currentFilter As Filter, ByVal seriesCollection As ChartSeriesCollection) As ChartSeries
      For Each series As ChartSeries In seriesCollection
         For Each chartFilter As Filter In series.Filters
            If currentFilter Is chartFilter Then
               Return series
            End If
         Next
      Next
      Return Nothing
   End Function

   ''' <summary>
   ''' Hides every command tied to a filter that does not belong to visibleSeries; it never makes
   ''' anything visible. The refresh button, separators and other commands without a Filter stay as
   ''' they are. A filter that belongs to no series is hidden too, unless visibleSeries is Nothing.
   ''' </summary>
   Friend Shared Sub HideOthersSeriesCommands(ByVal toolbar As Janus.Windows.UI.CommandBars.UICommandBar, ByVal visibleSeries As ChartSeries, ByVal seriesCollection As ChartSeriesCollection)
      Dim command As Janus.Windows.UI.CommandBars.UICommand
      Dim currentFilter As Filter
      For Each command In toolbar.Commands
         Select Case True
            ' The refresh button is checked first and never hidden.
            Case command.Key = "RefreshButton"
               currentFilter = Nothing
            Case TypeOf command.Tag Is Filter
               currentFilter = command.Tag
            ' Select and Delete buttons reach their filter through the value button held in their
            ' Tag.
            Case TypeOf command.Tag Is Janus.Windows.UI.CommandBars.UICommand
               If TypeOf CType(command.Tag, Janus.Windows.UI.CommandBars.UICommand).Tag Is Filter Then
                  currentFilter = CType(CType(command.Tag, Janus.Windows.UI.CommandBars.UICommand).Tag, Filter)
               Else
                  currentFilter = Nothing
               End If
            Case Else
               currentFilter = Nothing
         End Select
         If currentFilter IsNot Nothing AndAlso Not GetFilterSeries(currentFilter, seriesCollection) Is visibleSeries Then
            command.Visible = Janus.Windows.UI.InheritableBoolean.False
         End If
      Next
   End Sub

   ''' <summary>
   ''' Makes every hidden command visible again, regardless of what hid it, which undoes
   ''' HideOthersSeriesCommands.
   ''' </summary>
   Friend Shared Sub RestoreOthersSeriesCommand(ByVal toolbar As Janus.Windows.UI.CommandBars.UICommandBar)
      Dim command As Janus.Windows.UI.CommandBars.UICommand
      For Each command In toolbar.Commands
         If command.Visible = Janus.Windows.UI.InheritableBoolean.False Then
            command.Visible = Janus.Windows.UI.InheritableBoolean.True
         End If
      Next
   End Sub

   ''' <summary>
   ''' Rebuilds the commands of all series on a temporary bar, without filling lists, and copies
   ''' each Filter Tag onto the real toolbar command with the same key. This points the live
   ''' controls at the collection's current Filter objects. It relies on the real bar having been
   ''' built by the same calls in the same order, because keys come from the command count at
   ''' creation.
   ''' </summary>
   Friend Sub UpdateReferences(ByVal toolbar As UICommandBar, ByVal seriesCollection As ChartSeriesCollection)
      Dim tempToolbar As New UICommandBar
      Dim lastFilterCommand As UICommand
      For Each series As ChartSeries In seriesCollection
         CreateFilterToolbarCommands(tempToolbar, series.Filters, "", False)
      Next
      lastFilterCommand = Nothing
      For Each command As UICommand In tempToolbar.Commands
         If Not command.Tag Is Nothing Then
            Select Case True
               ' On the temporary bar, Select/Delete buttons are pointed at the last Filter-tagged
               ' command before them. A label is also Filter-tagged but comes before the value
               ' button, so the value button is the one found.
               Case TypeOf command.Tag Is UICommand
                  'Replace with lastFilter
                  command.Tag = lastFilterCommand
               Case TypeOf command.Tag Is Filter
                  'Save Last Filter
                  lastFilterCommand = command
                  ' The lookup by key expects the real bar to hold a command with this key; labels
                  ' and placeholders are updated along with value controls, since they also carry
                  ' a Filter.
                  toolbar.Commands(command.Key).Tag = command.Tag
            End Select
         End If
      Next
   End Sub

End Class
