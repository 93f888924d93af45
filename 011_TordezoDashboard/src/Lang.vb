''' <summary>
''' Lang maps named constants to integer text identifiers, so code asks for user-facing strings by
''' name rather than by number. A caller passes one of these IDs together with Project to
''' Instances.Resources.GetText, as Layout does for its conflict and version messages. Nothing here
''' is computed. The values are keys into the resource store, so each number must match the entry it
''' is meant to fetch.
''' </summary>
Public Class Lang

	' =================================================================================================================
	' CONSTANTS
	' ================================================================================================================= 

	' COMMON
	Friend Const Project As String = "Common"
	''' <summary>
	''' Values are not ascending across the class. MustCloseCurrentCompany, NewLayout, NewPanel,
	''' Series and DataSource use low numbers among much higher ones, so pick a new ID by checking
	''' the whole class for clashes, not by adding one to the last value.
	''' </summary>
	Friend Const LimitStart As Int32 = 89
	Friend Const LimitEnd As Int32 = 90
	Friend Const Limit As Int32 = 91
	''' <summary>
	''' Bracketed names such as [Event], [To], [True], [False] and [Style] escape Visual Basic
	''' keywords so they can be member names; after a qualifier they are written plainly, as
	''' Lang.Event or Lang.True.
	''' </summary>
	Friend Const [Event] As Int32 = 124
	Friend Const Actions As Int32 = 101
	Friend Const ActivationQuestion As Int32 = 138
	Friend Const LicenseWarning As Int32 = 139

	' LIMITS
	Friend Const InvalidFieldCount As Int32 = 140
	Friend Const SecondFieldMustBeNumeric As Int32 = 141
	Friend Const FieldDoesNotExists As Int32 = 142
	Friend Const LimitsMustBeSpecifiedForEachRow As Int32 = 143
	Friend Const TendencyInfo As Int32 = 144
	Friend Const TitleRequiredForTheChart As Int32 = 145
	Friend Const TitleRequiredForAllSeries As Int32 = 146
	Friend Const InvalidDataSourceForSeriesX As Int32 = 147

	' ACTIONS
	Friend Const OnFalling As Int32 = 148
	Friend Const OnLimitChanged As Int32 = 149
	Friend Const OnRising As Int32 = 150
	Friend Const OnValueChanged As Int32 = 151

	' DATA//MANAGER
	Friend Const NewSeries As Int32 = 152
	Friend Const DataObject As Int32 = 153
	Friend Const FreeQuery As Int32 = 154

	' FOLDED CHART TYPES

	Friend Const Pie As Int32 = 155
	Friend Const Donut As Int32 = 156
	Friend Const HistogramVertical As Int32 = 157
	Friend Const HistogramHorizontal As Int32 = 158
	Friend Const Gauge As Int32 = 159
	Friend Const GaugeHorizontal As Int32 = 160
	Friend Const GaugeVertical As Int32 = 161

	' DISAPPROVED BREAKDOWN TEMLATES : COLUMN, CYLINDER, LINE, MARKER, SPLINE
	Friend Const Column As Int32 = 162
	Friend Const Cylinder As Int32 = 163
	Friend Const Line As Int32 = 164
	Friend Const Marker As Int32 = 165
	Friend Const Spline As Int32 = 166

	' BREAKDOWN
	Friend Const ColumnsSelector As Int32 = 167
	Friend Const ShowInX As Int32 = 168
	Friend Const ShowGroupInX As Int32 = 169

	' FUNCTIONS
	Friend Const Average As Int32 = 170
	Friend Const Count As Int32 = 171
	Friend Const Max As Int32 = 172
	Friend Const Min As Int32 = 173
	Friend Const Sum As Int32 = 174

	' DATE-TIME BREAKDOWNS
	Friend Const NoSplit As Int32 = 175
	Friend Const Year As Int32 = 176
	Friend Const YearQuarter As Int32 = 177
	Friend Const YearMonth As Int32 = 178
	Friend Const YearWeek As Int32 = 179
	Friend Const YearMonthDay As Int32 = 180
	Friend Const Quarter As Int32 = 181
	Friend Const Month As Int32 = 182
	Friend Const MonthDay As Int32 = 183
	Friend Const Week As Int32 = 184
	Friend Const Day As Int32 = 185
	Friend Const Time As Int32 = 186
	Friend Const Hour As Int32 = 187
	Friend Const DefaultBreakDownField As Int32 = 188
	Friend Const DisplayFieldSlowWarning As Int32 = 189

	' FILTERS
	Friend Const None As Int32 = 190
	Friend Const From As Int32 = 191
	Friend Const [To] As Int32 = 192
	Friend Const InvalidMemberForFilterFunction As Int32 = 193
	Friend Const Invalid As Int32 = 194
	Friend Const InvalidFilterOptionForThisField As Int32 = 195
	Friend Const All As Int32 = 196
	Friend Const Null As Int32 = 197
	Friend Const [True] As Int32 = 198
	Friend Const [False] As Int32 = 199

	' RELATIVE TIME

	Friend Const Today As Int32 = 200
	Friend Const TodayLastYear As Int32 = 201
	Friend Const Yesterday As Int32 = 202
	Friend Const YesterdayLastYear As Int32 = 203
	Friend Const ThisWeek As Int32 = 204
	Friend Const ThisWeekToDate As Int32 = 205
	Friend Const ThisWeekLastYear As Int32 = 206
	Friend Const ThisWeekToDateLastYear As Int32 = 207
	Friend Const Last7Days As Int32 = 208
	Friend Const Last7DaysLastYear As Int32 = 209
	Friend Const ThisMonth As Int32 = 210
	Friend Const ThisMonthToDate As Int32 = 211
	Friend Const ThisMonthLastYear As Int32 = 212
	Friend Const ThisMonthToDateLastYear As Int32 = 213
	Friend Const Last30Days As Int32 = 214
	Friend Const Last30DaysLastYear As Int32 = 215
	Friend Const LastMonth As Int32 = 216
	Friend Const LastMonthLastYear As Int32 = 217
	Friend Const ThisYear As Int32 = 218
	Friend Const ThisYearToDate As Int32 = 219
	Friend Const LastYear As Int32 = 220
	Friend Const LastYearToDate As Int32 = 221
	Friend Const ThisQuarter As Int32 = 222
	Friend Const ThisQuarterToDate As Int32 = 223
	Friend Const ThisQuarterLastYear As Int32 = 224
	Friend Const ThisQuarterToDateLastYear As Int32 = 225
	Friend Const NextWeek As Int32 = 226
	Friend Const NextMonth As Int32 = 227
	Friend Const NextQuarter As Int32 = 228

	' TIME FILTERS

	Friend Const Custom As Int32 = 229

	' OTHER FILTERS
	Friend Const MemberXisADisplayFieldAndCannotBeUsedAsFilter As Int32 = 230
	Friend Const ValueForFieldXIsInvalidFilterIgnored As Int32 = 231

	' NOTES
	Friend Const NoteFreeQueryGauge As Int32 = 232
	Friend Const NoteFreeQueryHistogram As Int32 = 233
	''' <summary>
	''' Layout.Save formats this text with String.Format and a single argument, the display name of
	''' the user who last updated the stored row, so the text may use only the {0} placeholder.
	''' </summary>
	Friend Const LayoutUpdatedByXSince As Int32 = 234
	''' <summary>
	''' Numbering jumps from 234 to 240 here, and later from 243 to 249; the skipped values are not
	''' declared in this class.
	''' </summary>
	Friend Const DeleteLayoutX As Int32 = 240

	Friend Const CreatedbyXAtXUpdatedByXAtX As Int32 = 241

	' MENUS AND BUTTONS
	Friend Const Copy As Int32 = 242

	' TIPS AND HINTS
	Friend Const LayoutPermissions As Int32 = 243

	' WARNINGS AND ERROR MESSAGES
	Friend Const CannotOpenLastUsedLayoutAccessDenied As Int32 = 249
	Friend Const LayoutHasChangedDoyouWantToSaveChanges As Int32 = 251

	Friend Const MustCloseCurrentCompany As Int32 = 35

	' EXTRA 

	Friend Const NewChart As Int32 = 253
	Friend Const NewDataGrid As Int32 = 254
	Friend Const NewLayout As Int32 = 58
	Friend Const NewPanel As Int32 = 66

	Friend Const TabStyleHelp As Int32 = 370
	Friend Const TabSeriesHelp As Int32 = 371
	Friend Const TabAdvancedHelp As Int32 = 372

	Friend Const DashboardStandardTitle As Int32 = 373
	Friend Const DashboardProTitle As Int32 = 374
	Friend Const DashboardTitle As Int32 = 375
	Friend Const MaxOfOneLayoutReach As Int32 = 376
	Friend Const MaxOfXLayoutsReach As Int32 = 377

	Friend Const AdvancedFeaturesInPro As Int32 = 383
	Friend Const AdvancedFeaturesInProDescr As Int32 = 384
	Friend Const FreeQueryModeNotAvailableWithStandardEdition As Int32 = 385


	Friend Const [Style] As Int32 = 401
	Friend Const Advanced As Int32 = 402
	Friend Const Series As Int32 = 103
	Friend Const Preview As Int32 = 403
	Friend Const DataSource As Int32 = 110
	Friend Const NoData As Int32 = 408

	' EXTRA FOR CONVERSION
	Friend Const LayoutAlreadyExists As Int32 = 472

	' ONLY IN PRO

	Friend Const NoteFreeQueryDrillDownCriteriaGauge As Int32 = 475
	Friend Const NoteFreeQueryDrillDownCriteriaHistogram As Int32 = 476
	Friend Const NoteFreeQueryMoreOptions As Int32 = 477

	' EXTRA
	Friend Const ShowMarkersDescLong As Int32 = 479

	' LEVEL LIMITS
	Friend Const Level1 As Int32 = 544
	Friend Const Level2 As Int32 = 543
	Friend Const Level3 As Int32 = 542
	Friend Const Level4 As Int32 = 541
	Friend Const Level5 As Int32 = 540

	' HELP LINKS
	Friend Const CriteriasHelpLink1 As Int32 = 554
	Friend Const CriteriasHelpLink2 As Int32 = 555
	Friend Const CriteriasHelpLink3 As Int32 = 556
	Friend Const CriteriasHelpLink4 As Int32 = 557
	Friend Const CriteriasHelpLink5 As Int32 = 558
	Friend Const CriteriasHelpLink6 As Int32 = 559
	Friend Const CriteriasHelpLink7 As Int32 = 560
	Friend Const CriteriasHelpLink8 As Int32 = 561
	Friend Const CriteriasHelpLink9 As Int32 = 562
	Friend Const CriteriasHelpLink10 As Int32 = 563
	Friend Const CriteriasHelpLink11 As Int32 = 564
	Friend Const CriteriasHelpLink12 As Int32 = 565
	Friend Const CriteriasHelpLink13 As Int32 = 566
	Friend Const CriteriasHelpLink14 As Int32 = 567
	Friend Const ChartDoubleClick1 As Int32 = 568
	Friend Const ChartDoubleClick2 As Int32 = 569
	''' <summary>
	''' Layout.Deserialize shows TooRecent when a stored Version is above LayoutVersion, and TooOld
	''' when it is below 5.
	''' </summary>
	Friend Const TooRecent As Int32 = 570
	Friend Const TooOld As Int32 = 571
	Friend Const DataSourceRequired As Int32 = 572
	Friend Const ListEditorClosing As Int32 = 573
	Friend Const NoWorkingDirectory As Int32 = 574
	Friend Const NotLoadConfigurationFile As Int32 = 575
	Friend Const IndicatorHost As Int32 = 576
	Friend Const TitleRequiredDataGrid As Int32 = 577

End Class
