' Tiles the container's children in a near-square grid of equal cells with one-pixel gaps. The
' layout is rebuilt on resize and whenever a control is added or removed. Children are placed in
' Controls order, row by row.
Imports System.Math

Partial Public Class ControlsContainer

  Public Sub New()
    MyBase.New()

    'This call is required by the Windows Form Designer.
    InitializeComponent()

  End Sub

#Region "AutoSize "

  Private Sub ChartsContainer_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
    Me.AutoSizeControls()
  End Sub

  Private Sub ChartsContainer_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles MyBase.ControlAdded
    Me.AutoSizeControls()
  End Sub

  Private Sub ChartsContainer_ControlRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles MyBase.ControlRemoved
    Me.AutoSizeControls()
  End Sub

  Private Sub AutoSizeControls()
    'get number of controls
    Dim count As Integer = Controls.Count
    If count <= 0 Then Exit Sub
    'get sqr of 1 and divide
    Dim rows As Integer = Int(Sqrt(count))
    Dim cols As Integer = rows
    'if rows*cols not enough, increase rows by 1
    If (rows * cols) < count Then rows = rows + 1
    If (rows * cols) < count Then cols = cols + 1

    Me.SuspendLayout()
    Dim newSize As Drawing.Size = New Size()
    ' The gaps are subtracted before dividing, and the Double is rounded to an Integer; 301 pixels
    ' over 3 rows gives 100.
    newSize.Height = ((Me.ClientSize.Height - (rows - 1) * 1) / rows)
    newSize.Width = ((Me.ClientSize.Width - (cols - 1) * 1) / cols)

    'layout
    Dim row As Integer = 1
    Dim col As Integer = 1

    For Each childControl As Windows.Forms.Control In Me.Controls
      Dim newLocation As New Drawing.Point
      ' Each cell after the first adds width plus a 1-pixel gap, so column 3 of 100-wide cells
      ' starts at 202.
      newLocation.X = (newSize.Width + CType(IIf(col > 1, 1, 0), Integer)) * (col - 1)
      newLocation.Y = (newSize.Height + CType(IIf(row > 1, 1, 0), Integer)) * (row - 1)
      childControl.Location = newLocation
      childControl.Size = newSize
      If col = cols Then
        col = 1
        row = row + 1
      Else
        col = col + 1
      End If
    Next
    Me.ResumeLayout()
  End Sub

#End Region


End Class
