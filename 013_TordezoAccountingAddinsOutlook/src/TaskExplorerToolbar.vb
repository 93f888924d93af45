' Adds an import button to the Tasks explorer toolbar. Clicking it makes sure the connection
' manager is connected and then runs a task synchronization. The base handler is built with the
' Tasks explorer type, and toolbar teardown releases the button.
Imports Microsoft.Office
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop.Outlook

Partial Friend Class TaskExplorerToolbar
    Inherits ExplorerToolbarHandler
    Private m_ImportButton As CommandBarButton

#Region "Constructor"

    ''' <summary>
    ''' Class Constructor
    ''' </summary>
    Public Sub New(ByVal explorer As Explorer, ByVal connectionManager As ConnectionManager)
        MyBase.New(explorer, connectionManager, ExplorerType.Tasks)
    End Sub

#End Region

#Region "Event handlers"

    Private Sub m_ImportButton_Click(ByVal Ctrl As Microsoft.Office.Core.CommandBarButton, ByRef CancelDefault As Boolean)
        Dim synchronizer As TaskSynchronizeHandler = New TaskSynchronizeHandler

        Try
            ' AndAlso means Connect is tried only when not already connected; if that attempt
            ' fails the click ends quietly without synchronizing.
            If Not ConnectionManager.Connected AndAlso Not ConnectionManager.Connect(False, False) Then
                Exit Sub
            End If

            ' synchronize folder
            synchronizer.OnSynchronize(True)
        Catch ex As System.Exception
            MsgBox(ex.ToString(), MsgBoxStyle.Critical, AddInCommon.GetMessageTitle())
        Finally
            synchronizer = Nothing
        End Try

    End Sub

#End Region

    Protected Overrides Sub OnDeleteToolbar()
        AddInCommon.DisposeObject(m_ImportButton)
    End Sub

    Protected Overrides Sub OnRefreshToolbar()


    End Sub
End Class
