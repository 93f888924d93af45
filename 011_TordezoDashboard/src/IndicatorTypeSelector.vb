' Modal dialog where the user chooses whether a new indicator is a chart or a data grid. Display
' shows it, disposes it, and returns the choice through its ByRef argument. The return value is
' True only when Save ran.
Imports Tordezo.Foundation

''' <summary>
''' This windows allows the user to select an indicator type.
''' </summary>
Partial Public Class IndicatorTypeSelector

  Public Sub New()
    MyBase.New()

    'This call is required by the Windows Form Designer.
    InitializeComponent()

  End Sub

#Region " Public Methods "

  ''' <summary>
  ''' The fields are read after Dispose; they are plain values, so they are still available. If the
  ''' dialog closed without OK or a double-click, the method returns False.
  ''' </summary>
  Public Function Display(ByRef indicatorType As IndicatorType) As Boolean
    Me.ShowDialog()
    Me.Dispose()
    indicatorType = _indicatorType
    Return _ok
  End Function

#End Region

#Region " Private Methods "

  Private Sub Save()
    ' Select Case True takes the first checked option. If neither is checked, the previous type
    ' value is kept, but _ok still becomes True.
    Select Case True
      Case Me.ChartOption.Checked
        _indicatorType = Tordezo.Dashboard.IndicatorType.Chart
      Case Me.DataGridOption.Checked
        _indicatorType = Tordezo.Dashboard.IndicatorType.DataGrid
    End Select
    _ok = True
    Me.Close()
  End Sub

#Region " Event Handlers "

  Private Sub IndicatorTypeSelector_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Instances.Application.Utils.InitializeForm(Me, "Common")
  End Sub

  Private Sub ChartLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChartLabel.Click
    ChartOption.Checked = True
  End Sub

  Private Sub DataGridLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridLabel.Click
    DataGridOption.Checked = True
  End Sub

  Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
    Save()
  End Sub

  ''' <summary>
  ''' The first click of a double-click checks the option through the Click handler, so Save records
  ''' the type of the label that was clicked.
  ''' </summary>
  Private Sub ChartLabel_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChartLabel.DoubleClick
    Save()
  End Sub

  Private Sub DataGridLabel_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridLabel.DoubleClick
    Save()
  End Sub

#End Region

#End Region

#Region " Private Fields "

  Private _indicatorType As IndicatorType
  Private _ok As Boolean

#End Region

End Class
