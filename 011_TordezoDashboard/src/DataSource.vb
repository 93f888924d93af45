' A modal dialog that lets the user choose the data source for a dashboard indicator: a data
' object, an optional detail section, X and Y fields, an aggregate, a date split, criteria and a
' linked form. Either Display overload copies its ByRef arguments into private fields, shows the
' dialog and disposes it. It writes the edited values back to the arguments only when OK was
' accepted. While the dialog is open, the control values are the working state; SaveInfo copies
' them back into the fields. A _loading flag lets the Load handler fill the combos without the
' change handlers clearing the restored selections.
Imports VBA

Imports DynaSearchLib

Imports BrimeNia

Imports RalleRix
Imports EvmeVio

Imports Tordezo

Imports Tordezo.Common

''' <summary>
''' Chart and data-grid indicators share this dialog. _indicatorType selects which controls are
''' active and which inputs the OK button requires.
''' </summary>
Public Class DataSource
    Inherits Tordezo.Core.TranslatableForm

    ''' <summary>
    ''' The private fields hold the caller's values until OK. The combo fill routines read them to
    ''' preselect items, so they still hold the original values until SaveInfo runs.
    ''' </summary>
    Private _summaryType As SummaryType
    Private _dataObjectID As String
    Private _formID As String
    Private _detailSection As String
    Private _memberX As String
    Private _memberY As String
    Private _criteria As String
    Private _dateSplitFunction As DateSplitFunction
    Private _fillMissingPeriod As Boolean
    Private _chartType As ChartType
    Private _indicatorType As IndicatorType
    ''' <summary>
    ''' Set to True for the length of the Load handler. While it is True, selection-change handlers
    ''' restore the stored detail and form instead of resetting the dependent fields.
    ''' </summary>
    Private _loading As Boolean
    ''' <summary>
    ''' Becomes True only in OKButton_Click after SaveInfo succeeds. Closing the dialog any other
    ''' way leaves it False, so Display returns False and the caller's variables stay untouched.
    ''' </summary>
    Private _saved As Boolean

    ''' <summary>
    ''' Chart overload. If the dialog is cancelled, the function ends without an explicit return, so
    ''' the Boolean result is False and none of the ByRef arguments change.
    ''' </summary>
    Public Function Display(ByVal chartType As ChartType, ByRef dataObjectID As String, ByRef detailSection As String, ByRef summaryType As SummaryType, ByRef memberX As String, ByRef memberY As String, ByRef criteria As String, ByRef formID As String, ByRef dateSplitFunction As DateSplitFunction, ByRef fillMissingPeriod As Boolean) As Boolean
        _indicatorType = IndicatorType.Chart
        ' A None summary type is replaced by the chart default before it is stored, so
        ' AddSummaryTypeTypeItem finds a matching entry to preselect. The ByRef argument itself is
        ' also changed at this point, even if the user later cancels.
        If summaryType = SummaryType.None Then
            summaryType = ChartUtils.DefaultSummaryType
        End If

        _chartType = chartType
        _dataObjectID = dataObjectID
        _detailSection = detailSection
        _summaryType = summaryType
        _memberX = memberX
        _memberY = memberY
        _criteria = criteria
        _formID = formID
        _dateSplitFunction = dateSplitFunction
        _fillMissingPeriod = fillMissingPeriod

        ShowDialog()

        Dispose()

        If _saved Then
            dataObjectID = _dataObjectID
            detailSection = _detailSection
            summaryType = _summaryType
            memberX = _memberX
            memberY = _memberY
            ' Only this overload trims the criteria text; the data-grid overload returns it
            ' exactly as typed.
            criteria = _criteria.Trim()
            formID = _formID
            dateSplitFunction = _dateSplitFunction
            fillMissingPeriod = _fillMissingPeriod
            Return True
        End If
    End Function

    ''' <summary>
    ''' Data-grid overload. Only the data object, criteria and form are edited; the aggregate, X
    ''' field and detail controls stay disabled because _indicatorType is DataGrid.
    ''' </summary>
    Public Function Display(ByRef dataObjectID As String, ByRef criteria As String, ByRef formID As String) As Boolean
        _indicatorType = IndicatorType.DataGrid
        _dataObjectID = dataObjectID
        _criteria = criteria
        _formID = formID

        ShowDialog()

        Dispose()

        If _saved Then
            dataObjectID = _dataObjectID
            criteria = _criteria
            formID = _formID
            Return True
        End If
    End Function

    ''' <summary>
    ''' Fills the data-object combo and selects the entry whose ID matches the stored ID, ignoring
    ''' case. Selecting that entry raises DataObjectsCombo_SelectedIndexChanged, which is why Load
    ''' sets _loading before calling this.
    ''' </summary>
    Private Sub FillDataObjectsList()
        Dim dataObjectInfo As CDataObjectInfo
        Dim index As Integer

        DataObjectsCombo.Items.Clear()
        DataObjectsCombo.Sorted = True
        For Each dataObjectInfo In Tordezo.Foundation.Instances.Application.BusinessObjectsUtils.GetDataObjectsInfo
            index = DataObjectsCombo.Items.Add(New ToStringWrapper(dataObjectInfo, dataObjectInfo.Description))
            If String.Compare(dataObjectInfo.ID, _dataObjectID, True, System.Globalization.CultureInfo.InvariantCulture) = 0 Then
                DataObjectsCombo.SelectedIndex = index
            End If
        Next
    End Sub

    ''' <summary>
    ''' The combo is sorted, so the five aggregates appear in the alphabetical order of their
    ''' translated labels rather than in the order they are added here.
    ''' </summary>
    Private Sub FillSummaryTypeList()
        AggregateFunctionCombo.Items.Clear()
        AggregateFunctionCombo.Sorted = True

        AddSummaryTypeTypeItem(Tordezo.Foundation.Instances.Resources.GetText(Lang.Average, "Common"), SummaryType.Average)
        AddSummaryTypeTypeItem(Tordezo.Foundation.Instances.Resources.GetText(Lang.Count, "Common"), SummaryType.Count)
        AddSummaryTypeTypeItem(Tordezo.Foundation.Instances.Resources.GetText(Lang.Max, "Common"), SummaryType.Maximum)
        AddSummaryTypeTypeItem(Tordezo.Foundation.Instances.Resources.GetText(Lang.Min, "Common"), SummaryType.Minimum)
        AddSummaryTypeTypeItem(Tordezo.Foundation.Instances.Resources.GetText(Lang.Sum, "Common"), SummaryType.Sum)
    End Sub

    ''' <summary>
    ''' Each item wraps the enum value with its display text. The item equal to _summaryType becomes
    ''' selected; if none matches, nothing is selected.
    ''' </summary>
    Private Sub AddSummaryTypeTypeItem(ByVal desc As String, ByVal summaryType As SummaryType)
        Dim index As Integer

        index = AggregateFunctionCombo.Items.Add(New ToStringWrapper(summaryType, desc))
        If summaryType = _summaryType Then
            AggregateFunctionCombo.SelectedIndex = index
        End If
    End Sub

    ''' <summary>
    ''' Sorted is turned off so the splits keep the order they are added in, from coarse to fine.
    ''' Time and Hour are offered only for date-time fields.
    ''' </summary>
    Private Sub FillDateSplitFunctions(ByVal allowTimeFunctions As Boolean)
        DateSplitComboBox.Items.Clear()
        DateSplitComboBox.Sorted = False
        AddDateSplitFunctions(Tordezo.Foundation.Instances.Resources.GetText(Lang.NoSplit, "Common"), DateSplitFunction.None)
        AddDateSplitFunctions(Tordezo.Foundation.Instances.Resources.GetText(Lang.Year, "Common"), DateSplitFunction.Year)
        AddDateSplitFunctions(Tordezo.Foundation.Instances.Resources.GetText(Lang.YearQuarter, "Common"), DateSplitFunction.YearQuarter)
        AddDateSplitFunctions(Tordezo.Foundation.Instances.Resources.GetText(Lang.YearMonth, "Common"), DateSplitFunction.YearMonth)
        AddDateSplitFunctions(Tordezo.Foundation.Instances.Resources.GetText(Lang.YearWeek, "Common"), DateSplitFunction.YearWeek)
        AddDateSplitFunctions(Tordezo.Foundation.Instances.Resources.GetText(Lang.YearMonthDay, "Common"), DateSplitFunction.YearMonthDay)
        AddDateSplitFunctions(Tordezo.Foundation.Instances.Resources.GetText(Lang.Quarter, "Common"), DateSplitFunction.Quarter)
        AddDateSplitFunctions(Tordezo.Foundation.Instances.Resources.GetText(Lang.Month, "Common"), DateSplitFunction.Month)
        AddDateSplitFunctions(Tordezo.Foundation.Instances.Resources.GetText(Lang.MonthDay, "Common"), DateSplitFunction.MonthDay)
        AddDateSplitFunctions(Tordezo.Foundation.Instances.Resources.GetText(Lang.Week, "Common"), DateSplitFunction.Week)
        AddDateSplitFunctions(Tordezo.Foundation.Instances.Resources.GetText(Lang.Day, "Common"), DateSplitFunction.Day)
        If allowTimeFunctions Then
            AddDateSplitFunctions(Tordezo.Foundation.Instances.Resources.GetText(Lang.Time, "Common"), DateSplitFunction.Time)
            AddDateSplitFunctions(Tordezo.Foundation.Instances.Resources.GetText(Lang.Hour, "Common"), DateSplitFunction.Hour)
        End If
    End Sub

    ''' <summary>
    ''' Selecting the item that matches _dateSplitFunction raises
    ''' DateSplitComboBox_SelectedIndexChanged, which sets whether the fill-missing-period box is
    ''' enabled.
    ''' </summary>
    Private Sub AddDateSplitFunctions(ByVal desc As String, ByVal dateSplitFunction As DateSplitFunction)
        Dim index As Integer

        index = DateSplitComboBox.Items.Add(New ToStringWrapper(dateSplitFunction, desc))
        If dateSplitFunction = _dateSplitFunction Then
            DateSplitComboBox.SelectedIndex = index
        End If
    End Sub

    ''' <summary>
    ''' The aggregate and X-field links work only for charts. Gauge charts relabel the X link as the
    ''' default break-down field, which matches SetOKButtonEnableState letting gauges through
    ''' without an X field.
    ''' </summary>
    Private Sub SetControlStateFromChartStyle()
        AggregateFunctionCombo.Enabled = _indicatorType = IndicatorType.Chart
        XFieldLink.Enabled = _indicatorType = IndicatorType.Chart
        If ChartUtils.IsGaugeChartStyle(_chartType) Then
            XFieldLink.Text = Tordezo.Foundation.Instances.Resources.GetText(Lang.DefaultBreakDownField, "Common")
        End If
        SetYFieldLinkEnabled()
    End Sub

    ''' <summary>
    ''' The date-split combo is enabled only when the X field resolves, through the header section,
    ''' to a date or date-time member. For example, a dtDateTime member enables it with all thirteen
    ''' splits, while a dtDate member gets eleven.
    ''' </summary>
    Private Sub SetDateSplitFunctionsEnabled()
        Dim dataObject As CDataObject
        Dim member As IMember

        If XFieldTextBox.Text = "" Then
            DateSplitComboBox.Enabled = False
        Else
            dataObject = GetSelectedDataObject()
            If dataObject Is Nothing Then
                DateSplitComboBox.Enabled = False
            Else
                member = Tordezo.Foundation.Instances.Application.BusinessObjectsUtils.GetMember(dataObject.Sections.Header, XFieldTextBox.Text)
                If member Is Nothing Then
                    DateSplitComboBox.Enabled = False
                Else
                    Select Case member.DataType
                        Case DataTypeEnum.dtDate
                            DateSplitComboBox.Enabled = True
                            FillDateSplitFunctions(False)
                        Case DataTypeEnum.dtDateTime
                            DateSplitComboBox.Enabled = True
                            FillDateSplitFunctions(True)
                        ' A non-date X field also unticks the fill-missing-period box, so a value
                        ' left over from an earlier date field is not saved.
                        Case Else
                            DateSplitComboBox.Enabled = False
                            NoSkipCheckBox.Checked = False
                    End Select
                End If
            End If
        End If

        ' Clearing the items means GetSelectedDateSplitFunction finds no selection. SaveInfo then
        ' stores the enum's default value.
        If Not DateSplitComboBox.Enabled Then
            DateSplitComboBox.Items.Clear()
            NoSkipCheckBox.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The result is Nothing when no data object is selected or the member is not found. In that
    ''' case sectionArea keeps the value the caller passed in.
    ''' </summary>
    Private Function GetMemberSectionName(ByVal memberName As String, Optional ByRef sectionArea As SectionArea = SectionArea.saHeader) As String
        Dim member As IMember
        Dim dataObject As CDataObject

        dataObject = GetSelectedDataObject()
        If dataObject Is Nothing Then
            Exit Function
        End If

        member = Tordezo.Foundation.Instances.Application.BusinessObjectsUtils.GetMember(dataObject.Sections.Header, memberName)
        If member Is Nothing Then
            Exit Function
        End If

        sectionArea = member.Section.Area
        Return member.Section.Name
    End Function

    ''' <summary>
    ''' Header members are valid under any detail choice. A detail member is valid only if its
    ''' section name equals the text currently shown in DetailCombo. An empty or unknown name gives
    ''' Nothing, which compares equal to "" in Visual Basic, so it returns False.
    ''' </summary>
    Private Function ValidateMemberSection(ByVal memberName As String) As Boolean
        Dim sectionArea As SectionArea
        Dim sectionName As String

        sectionName = GetMemberSectionName(memberName, sectionArea)
        If sectionName = "" Then
            Return False
        ElseIf sectionArea = SectionArea.saHeader Then
            Return True
        ElseIf sectionName = DetailCombo.Text Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Opens the binding picker seeded with the control's current text and the chosen detail
    ''' section. Whatever selectedMember holds after the picker returns True is written into the
    ''' control. The function returns True only on that path, and callers refresh dependent state
    ''' only then.
    ''' </summary>
    Private Function ShowDataBinding(ByVal control As TextBox, Optional ByVal supportedDataTypes As DataTypeEnum = Nothing) As Boolean
        Dim dialog As New BrimeNia.CUtils
        Dim dataObject As CDataObject
        Dim selectedMember As String
        Dim selectedDetail As ISection

        dataObject = GetSelectedDataObject()
        If dataObject Is Nothing Then
            Exit Function
        End If

        selectedMember = control.Text
        selectedDetail = GetSelectedDetailSection()
        ' The detail section is looked up by name in the same data object that is passed to the
        ' picker, so the section handed over belongs to it.
        If selectedDetail IsNot Nothing Then
            selectedDetail = dataObject.Sections(selectedDetail.Name)
        End If

        If Not dialog.ShowDataBinding(supportedDataTypes, dataObject, dataObject.Sections.Header, selectedDetail, selectedMember) Then
            Exit Function
        End If

        If selectedMember <> "" Then
            ' Picking a DynaEnum member shows an information message about slow display, but the
            ' choice is still accepted.
            If Tordezo.Foundation.Instances.Application.BusinessObjectsUtils.GetMember(dataObject.Sections.Header, selectedMember).MemberType = MemberTypeEnum.DynaEnum Then
                MessageBox.Show(Tordezo.Foundation.Instances.Resources.GetText(Lang.DisplayFieldSlowWarning, "Common"), Tordezo.Foundation.Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If

        control.Text = selectedMember

        ShowDataBinding = True
    End Function

    ''' <summary>
    ''' Returns Nothing when no data object is selected. Most other routines check for this and stop
    ''' early.
    ''' </summary>
    Private Function GetSelectedDataObject() As CDataObject
        If DataObjectsCombo.SelectedItem Is Nothing Then
            Exit Function
        End If

        GetSelectedDataObject = CType(CType(DataObjectsCombo.SelectedItem, ToStringWrapper).WrappedObject, CDataObjectInfo).GetDataObject
    End Function

    Private Function GetSelectedDetailSection() As ISection
        If DetailCombo.SelectedItem Is Nothing Then
            Exit Function
        End If
        ' The first detail item is the plain translated "None" string, not a wrapper. This check
        ' makes that choice return Nothing, which SaveInfo stores as an empty detail section.
        If Not TypeOf DetailCombo.SelectedItem Is ToStringWrapper Then
            Exit Function
        End If

        GetSelectedDetailSection = CType(CType(DetailCombo.SelectedItem, ToStringWrapper).WrappedObject, ISection)
    End Function

    Private Function GetSelectedFormID() As String
        If FormIDComboBox.SelectedItem Is Nothing Then
            Return ""
        End If
        ' As with the detail combo, the leading "None" item is a plain string, so choosing it
        ' gives an empty form ID.
        If Not TypeOf FormIDComboBox.SelectedItem Is ToStringWrapper Then
            Return ""
        End If

        Return CType(CType(FormIDComboBox.SelectedItem, ToStringWrapper).WrappedObject, String)
    End Function

    ''' <summary>
    ''' Only the text and check-box values are restored here. The combo selections are restored
    ''' while the combos are filled from the fields.
    ''' </summary>
    Private Sub LoadInfo()
        XFieldTextBox.Text = _memberX
        YFieldTextBox.Text = _memberY
        CriteriasTextBox.Text = _criteria
        NoSkipCheckBox.Checked = _fillMissingPeriod
    End Sub

    ''' <summary>
    ''' Fails only when no data object is selected; the OK button is normally disabled in that case.
    ''' Values from disabled combos come back as their enum defaults.
    ''' </summary>
    Private Function SaveInfo() As Boolean
        Dim dataObject As CDataObject
        Dim ss As ISection

        dataObject = GetSelectedDataObject()
        If dataObject Is Nothing Then
            Exit Function
        End If

        _summaryType = GetSelectedSummaryType()
        _memberX = XFieldTextBox.Text
        _memberY = YFieldTextBox.Text
        _dataObjectID = dataObject.ID
        _criteria = CriteriasTextBox.Text
        _dateSplitFunction = GetSelectedDateSplitFunction()
        _fillMissingPeriod = NoSkipCheckBox.Checked

        ss = GetSelectedDetailSection()
        If ss Is Nothing Then
            _detailSection = ""
        Else
            _detailSection = ss.Name
        End If

        _formID = GetSelectedFormID()

        Return True
    End Function

    ''' <summary>
    ''' Needs a data object. Grids need nothing more. Charts also need an X field, or a gauge style,
    ''' plus a Y field unless the aggregate is Count. For example, a bar chart with X filled, Y
    ''' empty and Count selected is accepted, while the same chart with Sum is not.
    ''' </summary>
    Private Sub SetOKButtonEnableState()
        If GetSelectedDataObject() Is Nothing Then
            OKButton.Enabled = False
        ElseIf _indicatorType = IndicatorType.DataGrid Then
            OKButton.Enabled = True
        ElseIf (XFieldTextBox.Text <> "") Or ChartUtils.IsGaugeChartStyle(_chartType) Then
            If (YFieldTextBox.Text <> "") Or (GetSelectedSummaryType() = SummaryType.Count) Then
                OKButton.Enabled = True
            Else
                OKButton.Enabled = False
            End If
        Else
            OKButton.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' When the combo is disabled, as it is for grids, the function returns the enum's default
    ''' value.
    ''' </summary>
    Private Function GetSelectedSummaryType() As SummaryType
        If AggregateFunctionCombo.Enabled Then
            GetSelectedSummaryType = CType(CType(AggregateFunctionCombo.SelectedItem, ToStringWrapper).WrappedObject, SummaryType)
        End If
    End Function

    Private Function GetSelectedDateSplitFunction() As DateSplitFunction
        If DateSplitComboBox.Enabled AndAlso DateSplitComboBox.SelectedItem IsNot Nothing Then
            GetSelectedDateSplitFunction = CType(CType(DateSplitComboBox.SelectedItem, ToStringWrapper).WrappedObject, DateSplitFunction)
        End If
    End Function

    ''' <summary>
    ''' Y is not needed for Count, and grids have no Y field, so the link is disabled in both cases.
    ''' </summary>
    Private Sub SetYFieldLinkEnabled()
        YFieldLink.Enabled = (GetSelectedSummaryType() <> SummaryType.Count) And (_indicatorType = IndicatorType.Chart)
    End Sub

    ''' <summary>
    ''' The order matters. Setting _loading before the fills lets the cascaded selection events
    ''' restore the stored detail and form. LoadInfo must run before SetDateSplitFunctionsEnabled,
    ''' which reads the X field text. The OK state is worked out only after loading ends.
    ''' </summary>
    Private Sub DataSource_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Tordezo.Foundation.Instances.Application.Utils.InitializeForm(Me, "Common")
        _loading = True

        ' The criteria help link is shown only when the application debug level is at least 2.
        CriteriasHelpLinkLabel.Visible = (Tordezo.Foundation.Instances.Application.DebugLevel >= 2)

        DetailCombo.Enabled = False

        FillDataObjectsList()
        FillSummaryTypeList()
        SetControlStateFromChartStyle()
        LoadInfo()
        SetDateSplitFunctionsEnabled()

        _loading = False
        SetOKButtonEnableState()
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        ' If SaveInfo fails, the dialog stays open and _saved stays False.
        If SaveInfo() Then
            _saved = True
            Close()
        End If
    End Sub

    Private Sub YFieldLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles YFieldLink.LinkClicked
        ' Only integer or numeric members are offered for Y, because Y is the aggregated value.
        If ShowDataBinding(YFieldTextBox, DataTypeEnum.dtInteger Or DataTypeEnum.dtNumeric) Then
            SetOKButtonEnableState()
        End If
    End Sub

    Private Sub XFieldLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles XFieldLink.LinkClicked
        If ShowDataBinding(XFieldTextBox, DataTypeEnum.dtVarchar Or DataTypeEnum.dtVarchar Or DataTypeEnum.dtVarchar Or DataTypeEnum.dtDate Or DataTypeEnum.dtDateTime) Then
            ' A new X field can change which date splits apply, so the split combo is rebuilt
            ' before the OK state is recomputed.
            SetDateSplitFunctionsEnabled()
            SetOKButtonEnableState()
        End If
    End Sub

    Private Sub DataObjectsCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataObjectsCombo.SelectedIndexChanged
        Dim dataObject As CDataObject
        Dim itemIndex As Integer
        Dim hasDetails As Boolean
        Dim detailSection As ISection
        Dim module_ As IModule

        ' Outside loading, a new data object invalidates the fields, so they are cleared. During
        ' loading they keep the values LoadInfo restored.
        If Not _loading Then
            SetOKButtonEnableState()
            YFieldTextBox.Text = ""
            XFieldTextBox.Text = ""
            FormIDComboBox.SelectedItem = Nothing
        End If

        dataObject = GetSelectedDataObject()

        CriteriasLink.Enabled = True

        ' Detail sections are listed only for charts. The combo stays disabled if the data object
        ' has no detail sections.
        If _indicatorType = IndicatorType.Chart Then
            DetailCombo.Items.Clear()
            DetailCombo.Sorted = True
            If dataObject IsNot Nothing Then
                'Add a blank item at the top
                itemIndex = DetailCombo.Items.Add(Tordezo.Foundation.Instances.Resources.GetText(Lang.None, "Common"))
                DetailCombo.SelectedIndex = itemIndex

                'Then add the details with the corresponding control
                For Each detailSection In dataObject.Sections.Details
                    hasDetails = True
                    itemIndex = DetailCombo.Items.Add(New ToStringWrapper(detailSection, detailSection.Description))
                    ' The stored detail is reselected only while loading. After a user change, the
                    ' "None" entry stays selected.
                    If _loading AndAlso String.Compare(detailSection.Name, _detailSection, True, System.Globalization.CultureInfo.InvariantCulture) = 0 Then
                        DetailCombo.SelectedIndex = itemIndex
                    End If
                Next

                DetailCombo.Enabled = hasDetails
            End If
        End If

        'Add controls for selection of data forms
        FormIDComboBox.Items.Clear()
        FormIDComboBox.Sorted = True

        'Add a blank item at the top
        itemIndex = FormIDComboBox.Items.Add(Tordezo.Foundation.Instances.Resources.GetText(Lang.None, "Common"))
        FormIDComboBox.SelectedIndex = itemIndex

        'Then add the forms 
        For Each module_ In Tordezo.Foundation.Instances.Application.Modules
            ' Only form modules whose data-object key matches the selected object's ID, ignoring
            ' case, are offered.
            If String.Compare(module_.DataObjectKey, dataObject.ID, True, System.Globalization.CultureInfo.InvariantCulture) = 0 AndAlso module_.ObjectType = DynaObjectType.dotForm Then
                itemIndex = FormIDComboBox.Items.Add(New ToStringWrapper(module_.ID, module_.Name))
                If _loading AndAlso String.Compare(module_.ID, _formID, True, System.Globalization.CultureInfo.InvariantCulture) = 0 Then
                    FormIDComboBox.SelectedIndex = itemIndex
                End If
            End If
        Next

        'If we don't have a grid with multiple additional forms attached, we default to the only form found.
        If Not _loading AndAlso FormIDComboBox.Items.Count = 2 Then
            FormIDComboBox.SelectedIndex = itemIndex
        End If
    End Sub

    ''' <summary>
    ''' Changing the detail section clears any X or Y field that no longer belongs to the header or
    ''' the newly chosen section.
    ''' </summary>
    Private Sub DetailCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DetailCombo.SelectedIndexChanged
        If Not _loading Then
            SetOKButtonEnableState()

            If Not ValidateMemberSection(XFieldTextBox.Text) Then
                XFieldTextBox.Text = ""
            End If
            If Not ValidateMemberSection(YFieldTextBox.Text) Then
                YFieldTextBox.Text = ""
            End If

            SetOKButtonEnableState()
        End If
    End Sub

    Private Sub AggregateFunctionCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AggregateFunctionCombo.SelectedIndexChanged
        If Not _loading Then
            ' Choosing Count clears Y, since SetOKButtonEnableState accepts Count without a Y
            ' field.
            If GetSelectedSummaryType() = SummaryType.Count Then
                YFieldTextBox.Text = ""
            End If

            SetOKButtonEnableState()
        End If
        ' This runs during loading as well, so the Y link state follows the aggregate that was
        ' preselected from the stored value.
        SetYFieldLinkEnabled()
    End Sub

    Private Sub CriteriasHelpLinkLabel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles CriteriasHelpLinkLabel.LinkClicked
        Dim helpText As String

        ' The help text is built from translated fragments, with the system manager title inserted
        ' after the first one and the remaining fragments separated by line breaks.
        helpText = Tordezo.Foundation.Instances.Resources.GetText(Lang.CriteriasHelpLink1, "Common") & Tordezo.Foundation.Instances.Application.SystemManagerTitle & Tordezo.Foundation.Instances.Resources.GetText(Lang.CriteriasHelpLink14, "Common") & Tordezo.Foundation.Instances.Resources.GetText(Lang.CriteriasHelpLink2, "Common") & Tordezo.Foundation.Instances.Resources.GetText(Lang.CriteriasHelpLink3, "Common") & System.Environment.NewLine & System.Environment.NewLine & Tordezo.Foundation.Instances.Resources.GetText(Lang.CriteriasHelpLink4, "Common") & System.Environment.NewLine & Tordezo.Foundation.Instances.Resources.GetText(Lang.CriteriasHelpLink5, "Common") & System.Environment.NewLine & Tordezo.Foundation.Instances.Resources.GetText(Lang.CriteriasHelpLink6, "Common") & System.Environment.NewLine & Tordezo.Foundation.Instances.Resources.GetText(Lang.CriteriasHelpLink7, "Common") & System.Environment.NewLine & Tordezo.Foundation.Instances.Resources.GetText(Lang.CriteriasHelpLink8, "Common") & System.Environment.NewLine & Tordezo.Foundation.Instances.Resources.GetText(Lang.CriteriasHelpLink9, "Common") & System.Environment.NewLine & Tordezo.Foundation.Instances.Resources.GetText(Lang.CriteriasHelpLink10, "Common") & System.Environment.NewLine & Tordezo.Foundation.Instances.Resources.GetText(Lang.CriteriasHelpLink11, "Common") & System.Environment.NewLine & Tordezo.Foundation.Instances.Resources.GetText(Lang.CriteriasHelpLink12, "Common") & System.Environment.NewLine & Tordezo.Foundation.Instances.Resources.GetText(Lang.CriteriasHelpLink13, "Common")
        MessageBox.Show(helpText, Tordezo.Foundation.Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub DateSplitComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateSplitComboBox.SelectedIndexChanged
        ' Of the splits this form lists, only Year, YearQuarter, YearMonth and YearMonthDay enable
        ' the fill-missing-period box. Any other split disables it and, outside loading, unticks
        ' it, so a stored True survives loading but not a later change.
        Select Case GetSelectedDateSplitFunction()
            Case DateSplitFunction.None, DateSplitFunction.YearWeek, _
                DateSplitFunction.Quarter, DateSplitFunction.Month, _
                DateSplitFunction.Week, DateSplitFunction.Day, _
                DateSplitFunction.MonthDay, DateSplitFunction.Time, _
                DateSplitFunction.Hour
                NoSkipCheckBox.Enabled = False
                If Not _loading Then
                    NoSkipCheckBox.Checked = False
                End If
            Case Else
                NoSkipCheckBox.Enabled = True
        End Select
    End Sub

    ''' <summary>
    ''' Opens the query builder on the header section, seeded with the current criteria text. The
    ''' text box is replaced only when the builder returns True.
    ''' </summary>
    Private Sub CriteriasLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles CriteriasLink.LinkClicked
        Dim searchUtils As New CSearchUtils
        Dim query As New CQuery
        Dim reportFilter As Boolean
        Dim reportHasCustomCriteria As Boolean
        Dim dataObject As CDataObject

        dataObject = GetSelectedDataObject()
        If dataObject Is Nothing Then
            Exit Sub
        End If

        query.Query = CriteriasTextBox.Text

        If searchUtils.ShowQueryBuilder(dataObject.Sections.Header, query, True, False, reportFilter, reportHasCustomCriteria, Nothing, True, False, True, True) Then
            CriteriasTextBox.Text = query.Query
        End If
    End Sub
End Class
