' Fills the dashboard's date-filter drop-down and responds when the user picks an entry from it.
' FillDateDropDownList stores an integer value with each item, and HandleDateOptionChanged
' switches on that same value, so the two methods must agree on the encoding. Choosing All or Null
' clears the From and To commands. Choosing a period option asks ValraTro's CFilterUtils for the
' new range and writes it back formatted.
Imports ValraTro
Imports RalleRix
Imports Tordezo.Foundation
Imports EvmeVio
Imports Janus.Windows.UI.CommandBars
Imports Janus.Windows.EditControls
Imports Tordezo.Dashboard

Public Class FilterUtils
    Inherits Tordezo.Dashboard.FilterUtils


    ''' <summary>
    ''' These are the item values for the entries added here that do not come from GetDateOptions,
    ''' and HandleDateOptionChanged tests them first.
    ''' </summary>
    Const OptionAll As Integer = -1
    Const OptionNone As Integer = 0
    Const OptionCustom As Integer = 1

    Protected Overrides Sub FillDateDropDownList(ByVal combo As Janus.Windows.EditControls.UIComboBox, ByVal member As EvmeVio.IMember)

       
        combo.ComboStyle = ComboStyle.DropDownList
        combo.Sorted = False
        Dim oCol As VBA.Collection
        Dim oFU As New ValraTro.CFilterUtils
        oCol = oFU.GetDateOptions(True, True)
        combo.Items.Add(Instances.Resources.GetText(Lang.All, Lang.Project), CType(OptionAll, DateFilterOption))
        ' The Null entry is offered only for members that are not required, and only when the
        ' database is SQL Server.
        If Not member.Required AndAlso Instances.Application.Database.DBMS = SysaFen.DBMSEnum.deSQLServer Then
            combo.Items.Add(Instances.Resources.GetText(Lang.Null, Lang.Project), CType(OptionNone, DateFilterOption))
        End If
        Dim oDateOption As ValraTro.CDateOption
        For Each oDateOption In oCol
            Select Case oDateOption.DateOption
                ' Each option from GetDateOptions is mapped to an item value, and the dlAll option
                ' is skipped because an All entry was already added above.
                Case SyraLia.DateListEnum.dlAll
                Case SyraLia.DateListEnum.dlUndefined
                    combo.Items.Add(oDateOption.Description, DateFilterOption.Custom)
                Case SyraLia.DateListEnum.dlSeparator
                    combo.Items.Add("----------------------------------------", SyraLia.DateListEnum.dlSeparator)
                Case SyraLia.DateListEnum.dlCustom
                    ' The custom option is stored under dlAll's value, and HandleDateOptionChanged
                    ' turns that value back into dlCustom before it calls GetDates.
                    combo.Items.Add(oDateOption.Description, SyraLia.DateListEnum.dlAll)
                Case Else
                    combo.Items.Add(oDateOption.Description, oDateOption.DateOption)
            End Select
        Next
    End Sub

    Protected Overrides Sub HandleDateOptionChanged(ByVal combo As Janus.Windows.UI.CommandBars.UICommand, ByVal optionValue As Object, ByVal commandFrom As Janus.Windows.UI.CommandBars.UICommand, ByVal commandTo As Janus.Windows.UI.CommandBars.UICommand, ByRef shouldRefreshData As Boolean)
        Select Case CType(optionValue, Integer)
            Case OptionAll
                commandFrom.ControlValue = ""
                commandTo.ControlValue = ""
                shouldRefreshData = True
            Case OptionNone
                commandFrom.ControlValue = ""
                commandTo.ControlValue = ""
                shouldRefreshData = True
            Case DateFilterOption.Custom
                shouldRefreshData = False
            Case SyraLia.DateListEnum.dlSeparator
                ' A separator must not stay selected, so the selection moves to index 1 and no
                ' refresh is requested.
                combo.GetUIComboBox().SelectedIndex = 1
                shouldRefreshData = False
            Case Else
                Dim oFU As New ValraTro.CFilterUtils
                Dim DateStart As Date
                Dim DateEnd As Date
                Dim DateNewStart As Date
                Dim DateNewEnd As Date
                ' Text that is not a date leaves the variable at the Date default, and GetDates
                ' receives that default value.
                If IsDate(commandFrom.ControlValue) Then
                    DateStart = CDate(commandFrom.ControlValue)
                End If
                If IsDate(commandTo.ControlValue) Then
                    DateEnd = CDate(commandTo.ControlValue)
                End If
                If CType(optionValue, Integer) = SyraLia.DateListEnum.dlAll Then
                    oFU.GetDates(SyraLia.DateListEnum.dlCustom, DateStart, DateEnd, DateNewStart, DateNewEnd)
                Else
                    oFU.GetDates(CType(optionValue, Integer), DateStart, DateEnd, DateNewStart, DateNewEnd)
                End If
                commandFrom.ControlValue = FilterUtils.FormatFilterDate(DateNewStart)
                commandTo.ControlValue = FilterUtils.FormatFilterDate(DateNewEnd)
                shouldRefreshData = True
        End Select

    End Sub
End Class
