' Shared dashboard helpers that gate features by the licensed dashboard edition, build numeric
' display masks and prepare a SQL syntax editor. The edition read from the licensing helper
' decides MaxLayoutCount, IsLimitsAvailable and IsActionsAvailable. CanCreateNewLayout and
' ShowMaxLayoutMessage both read MaxLayoutCount, so changing the limit changes the check and the
' message together. The class cannot be created and keeps no state of its own.
Imports Tordezo.Foundation.Instances
Imports ActiproSoftware.SyntaxEditor
Imports Tordezo.Foundation

Public NotInheritable Class Utils
    Private Sub New()
    End Sub

    Public Shared ReadOnly Property MaxLayoutCount() As Integer
        Get
            ' The Standard edition allows one layout; every other edition gets a cap of 100000.
            If Foundation.Instances.Application.LicensingHelper.DashboardEdition = RalleRix.DashboardEditionEnum.ddeStandard Then Return 1
            Return 100000
        End Get
    End Property

    <CLSCompliant(False)> _
    Public Shared Function Mask(ByVal dataType As EvmeVio.DataTypeEnum, ByVal outputFormat As String) As String
        ' With no format given, the pattern comes from the data type: money gets a trailing $ and
        ' float or real always show at least two decimals, while all other types show from zero to
        ' four decimals.
        If outputFormat = "" Then
            Select Case dataType
                Case EvmeVio.DataTypeEnum.dtMoney
                    Return "###,###,###,###,###,###,###,##0.00##$"
                Case EvmeVio.DataTypeEnum.dtFloat, EvmeVio.DataTypeEnum.dtReal
                    Return "###,###,###,###,###,###,###,##0.00##"
                Case Else
                    Return "###,###,###,###,###,###,###,##0.####"
            End Select
        Else
            ' Select Case 0 takes the first case whose case-insensitive, invariant-culture
            ' comparison returns 0, meaning equal; "currency" gives the money pattern, and any
            ' unrecognised format passes through unchanged.
            Select Case 0
                Case String.Compare(outputFormat, "General Number", True, Globalization.CultureInfo.InvariantCulture)
                    Return "###,###,###,###,###,###,###,##0.####"
                Case String.Compare(outputFormat, "Currency", True, Globalization.CultureInfo.InvariantCulture)
                    Return "###,###,###,###,###,###,###,##0.00##$"
                Case Else
                    Return outputFormat
            End Select
        End If
    End Function

    Public Shared Function IsLimitsAvailable() As Boolean
        Return Foundation.Instances.Application.LicensingHelper.DashboardEdition = RalleRix.DashboardEditionEnum.ddePro
    End Function

    Public Shared Function IsActionsAvailable() As Boolean
        Return Foundation.Instances.Application.LicensingHelper.DashboardEdition = RalleRix.DashboardEditionEnum.ddePro
    End Function

    Public Shared Function CanCreateNewLayout() As Boolean
        ' Without an open connection no layout may be created.
        If Foundation.Instances.Application.Database.Connection Is Nothing Then Return False
        Dim cmd As System.Data.IDbCommand = Foundation.Instances.Application.Database.Connection.CreateCommand
        cmd.CommandText = "SELECT COUNT(*) FROM DynaDashboardLayouts"
        cmd.CommandType = CommandType.Text
        Dim iCount As Integer = CInt(cmd.ExecuteScalar)
        ' Counts the existing layout rows against the edition limit; in the Standard edition one
        ' stored layout already gives 1 < 1, which is False.
        Return iCount < Utils.MaxLayoutCount
    End Function

    Public Shared Sub ShowMaxLayoutMessage()
        Dim msg As String
        ' A limit of 1 uses resource text 376 as it is, while any other limit is put into the
        ' formatted text 377.
        If Utils.MaxLayoutCount = 1 Then
            msg = Foundation.Instances.Resources.GetText(376, "Common")
        Else
            msg = String.Format(Foundation.Instances.Resources.GetText(377, "Common"), Utils.MaxLayoutCount)
        End If
        ' Answering Yes leads on to the pro edition features.
        If MessageBox.Show(msg, Foundation.Instances.Application.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then ShowProFeaturesPublicity()
    End Sub

    Public Shared Sub ShowProFeaturesPublicity()
        Foundation.Instances.Application.Utils.UtilsObject.ShowProEditionFeatures()
    End Sub

    <CLSCompliant(False)> _
     Public Shared Sub InitSQLSyntaxEditor(ByVal editor As SyntaxEditor)
        With editor
            ' Reads the SQL language definition from a binary file in the application's base
            ' directory; FileMode.Open throws if that file is not there.
            Dim st As System.IO.Stream = New System.IO.FileStream(AppDomain.CurrentDomain.BaseDirectory & "ActiproSoftware.SQL.language", IO.FileMode.Open, IO.FileAccess.Read)
            .LoadLanguageDomainFromBinary(st)
            .AutoCharacterCasing = CharacterCasing.Normal
            .BracketHighlightingVisible = True
            .LineNumberMarginVisible = True
            .IndicatorMarginVisible = False
        End With
    End Sub

End Class
