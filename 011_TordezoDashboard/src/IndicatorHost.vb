' Window that shows one chart or data grid indicator, lets the user refresh or close it with the
' keyboard, and saves its window settings. A caller attaches the indicator before showing the
' form. The indicator is kept in the single _indicator field, which the refresh, drill-back and
' close handlers share.
Imports Tordezo.Foundation

Partial Public Class IndicatorHost

  Public Sub New()
    MyBase.New()
    InitializeComponent()
    Me.Text = Instances.Resources.GetText(Lang.IndicatorHost, "Common")
  End Sub

#Region " Public Methods "

  ''' <summary>
  ''' Sends the chart's own refresh request to RefreshData, so refreshes started from the chart also
  ''' show the wait cursor.
  ''' </summary>
  Public Sub AttachChart(ByVal chart As Chart)
    _indicator = chart
    AddHandler chart.DoRefreshData, AddressOf OnRefreshData
  End Sub

  ''' <summary>
  ''' Escape pressed while the grid has focus is handled by OnGridKeyDown, which closes the window.
  ''' </summary>
  Public Sub AttachDataGrid(ByVal dataGrid As DataGrid)
    _indicator = dataGrid
    AddHandler dataGrid.KeyDown, AddressOf OnGridKeyDown
  End Sub

#End Region

#Region " Private Methods "

#Region " Event Handlers "

  Private Sub OnRefreshData(ByVal sender As Chart)
    Me.RefreshData()
  End Sub

  Private Sub RefreshData()
    Cursor.Current = Cursors.WaitCursor
    _indicator.RefreshData()
    Cursor.Current = Cursors.Default
  End Sub

  Private Sub IndicatorHost_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Instances.Application.Utils.InitializeForm(Me, "Common")
    Instances.Application.Utils.RestoreWindowSettings(Me, "Dashboard\Indicator Host")
  End Sub

  ''' <summary>
  ''' Saves settings under the same key used on load, then detaches whichever indicator was attached
  ''' last.
  ''' </summary>
  Private Sub IndicatorHost_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
    Instances.Application.Utils.SaveWindowSettings(Me, "Dashboard\Indicator Host")
    If Not (_indicator Is Nothing) Then
      Me._indicator.Detach()
    End If
  End Sub

  Private Sub IndicatorHost_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
    Select Case e.KeyCode
      Case Keys.Escape
        Me.Close()
      Case Keys.F5
        RefreshData()
      Case Keys.Back

        ' Alt+Backspace goes back one drilldown level, only for a chart that is below the top
        ' level (DrilldownLevel above 0).
        If e.Alt AndAlso (_indicator.Type = Tordezo.Dashboard.IndicatorType.Chart) Then
          Dim chart As Chart = CType(_indicator, Tordezo.Dashboard.Chart)
          If chart.DrilldownLevel > 0 Then
            chart.DrilldownBack()
          End If
        End If
    End Select
  End Sub

  Private Sub OnGridKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    Select Case e.KeyCode
      Case Keys.Escape
        Me.Close()
    End Select
  End Sub

#End Region

#End Region

#Region " Private Fields "
  Private _indicator As Tordezo.Dashboard.IIndicator
#End Region

End Class
