Imports Microsoft.Office.Core

Partial Friend MustInherit Class ToolbarHandler

  ''' <summary>
  ''' The controls this handler put on the shared Tordezo bar, so that DeleteToolbar removes
  ''' only its own: every explorer handler builds on the same bar, one after another.
  ''' </summary>
  Private m_Controls As New ArrayList

#Region " Toolbar building "

  ''' <summary>
  ''' Finds the Tordezo bar (or adds it, temporary, at the top), then adds the open Tordezo
  ''' button, the company buttons and this handler's own buttons, and sets their state.
  ''' </summary>
  Protected Sub InitializeCommandBar(ByVal commandBars As CommandBars)
    Dim before As New ArrayList
    Dim ctrl As CommandBarControl

    Try
      m_CommandBar = GetCreatedToolbar(commandBars)

      If m_CommandBar Is Nothing Then
        m_CommandBar = commandBars.Add( _
          Tordezo.Accounting.Foundation.Application.AppObject.GetText(1561, Nothing), _
          MsoBarPosition.msoBarTop, , True)
      Else
        ' Buttons left by a handler that has not deleted its own yet.
        DeleteButtons(m_CommandBar)
      End If

      For Each ctrl In m_CommandBar.Controls
        before.Add(ctrl)
      Next

      m_OpenTordezoButton = AttachCommon.InitTordezoButton(m_CommandBar)
      If m_OpenTordezoButton IsNot Nothing Then
        AddHandler m_OpenTordezoButton.Click, AddressOf m_OpenTordezoButton_Click
      End If

      m_CompanyToolBar.OnInitializeToolbar(m_CommandBar)
      OnInitializeToolbar(m_CommandBar)

      m_Controls.Clear()
      For Each ctrl In m_CommandBar.Controls
        If Not before.Contains(ctrl) Then m_Controls.Add(ctrl)
      Next

      m_CommandBar.Visible = True
      ToolbarInitialized = True

      OnDatabaseStateChange()
    Catch e As Exception
      MsgBox(e.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
    End Try
  End Sub

  ''' <summary>
  ''' Removes this handler's buttons from the bar; with deleteCommandBar (the last handler) the
  ''' bar itself goes too.
  ''' </summary>
  Public Sub DeleteToolbar(ByVal deleteCommandBar As Boolean)
    WriteToTrace("ToolbarHandler::DeleteToolbar", InstanceGuid.ToString)

    Dim ctrl As CommandBarControl

    Try
      If ToolbarInitialized Then
        ToolbarInitialized = False

        If m_OpenTordezoButton IsNot Nothing Then
          RemoveHandler m_OpenTordezoButton.Click, AddressOf m_OpenTordezoButton_Click
        End If

        For Each ctrl In m_Controls
          ctrl.Delete()
        Next
        m_Controls.Clear()

        OnDeleteToolbar()
        m_CompanyToolBar.OnDeleteToolbar()
        DisposeObject(m_OpenTordezoButton)
        m_OpenTordezoButton = Nothing
      End If

      If m_CommandBar IsNot Nothing Then
        If deleteCommandBar Then m_CommandBar.Delete()
        DisposeObject(m_CommandBar)
        m_CommandBar = Nothing
      End If
    Catch e As Exception
      MsgBox(e.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
    End Try
  End Sub

#End Region

End Class
