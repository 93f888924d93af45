Imports Tordezo.Core

Partial Public Class ControlsContainer
  Inherits TranslatableForm

  Private components As System.ComponentModel.IContainer

  Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing Then
      If Not (components Is Nothing) Then
        components.Dispose()
      End If
    End If
    MyBase.Dispose(disposing)
  End Sub

  <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    '
    'ChartsContainer
    '
    Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
    Me.ClientSize = New System.Drawing.Size(464, 326)
    Me.Name = "ChartsContainer"
    Me.Text = "ChartsContainer"

  End Sub

End Class
