' Shows a subclass's toolbar in an explorer only while the current folder's default item type
' matches the handler's ExplorerType, and removes it otherwise. The check runs in the constructor
' for the first explorer window and again on every folder switch. Buttons are built once, guarded
' by ToolbarInitialized. Closing the explorer runs the base OnClose, which deletes the toolbar and
' raises Close.
Imports Microsoft.Office.Interop.Outlook
Imports Tordezo.Accounting.Foundation.Addins.Outlook

Friend MustInherit Class ExplorerToolbarHandler
  Inherits ToolbarHandler

#Region " Data Members "

  Private WithEvents m_ActiveExplorer As Microsoft.Office.Interop.Outlook.Explorer
  Private m_ExplorerType As ExplorerType

#End Region

#Region " Public interface "

  Protected Sub New( _
    ByVal explorer As Microsoft.Office.Interop.Outlook.Explorer, _
    ByVal connectionManager As ConnectionManager, _
    ByVal explorerType As ExplorerType)

    MyBase.New(connectionManager)

    WriteToTrace("ExplorerToolbarHandler::New", InstanceGuid.ToString)

    Try
      m_ActiveExplorer = explorer
      m_ExplorerType = explorerType

      ' Later explorer windows wait for their first FolderSwitch before any toolbar appears.
      If explorer IsNot Nothing AndAlso explorer.Application.Explorers.Count = 1 Then
        ShowCommandBar()
      End If
    Catch e As Exception
      MsgBox(e.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
    End Try
  End Sub

  Public ReadOnly Property ActiveExplorer() As Microsoft.Office.Interop.Outlook.Explorer
    Get
      Return m_ActiveExplorer
    End Get
  End Property

#End Region

#Region " Event handlers "

  Private Sub m_ActiveExplorer_FolderSwitch() Handles m_ActiveExplorer.FolderSwitch
    WriteToTrace("ExplorerToolbarHandler::m_ActiveExplorer_FolderSwitch", InstanceGuid.ToString)

    ShowCommandBar()
  End Sub

#End Region

#Region " Helper functions "

  Private Sub ShowCommandBar()
    WriteToTrace("ExplorerToolbarHandler::ShowCommandBar", InstanceGuid.ToString)

    Dim showToolbar As Boolean
    Dim explorerCommandBars As Microsoft.Office.Core.CommandBars
    Dim currentFolder As MAPIFolder

    Try
      currentFolder = m_ActiveExplorer.CurrentFolder

      ' With no current folder, the toolbar is left as it is.
      If currentFolder IsNot Nothing Then
        ' Only contact, mail and task folders map to their own types. Anything else, such as a
        ' calendar folder whose default item is an appointment, falls to Case Else and shows only
        ' for ExplorerType.Other, so Calendar and Notes handlers never show here.
        Select Case currentFolder.DefaultItemType
          Case OlItemType.olContactItem
            If m_ExplorerType = ExplorerType.Contacts Then
              showToolbar = True
            End If

          Case OlItemType.olMailItem
            If m_ExplorerType = ExplorerType.Mail Then
              showToolbar = True
            End If

          Case OlItemType.olTaskItem
            If m_ExplorerType = ExplorerType.Tasks Then
              showToolbar = True
            End If

          Case Else
            If m_ExplorerType = ExplorerType.Other Then
              showToolbar = True
            End If
        End Select

        If showToolbar Then
          ' Switching between two mail folders keeps the existing buttons instead of building them
          ' again.
          If Not ToolbarInitialized Then
            explorerCommandBars = m_ActiveExplorer.CommandBars
            InitializeCommandBar(explorerCommandBars)
            DisposeObject(explorerCommandBars)
          End If
        Else
          DeleteToolbar(False)
        End If
      End If

      DisposeObject(currentFolder)
    Catch e As Exception
      MsgBox(e.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
    End Try
  End Sub

#End Region

#Region " IDisposable Members "

  Public Overrides Sub Dispose()
    MyBase.Dispose()

    DisposeObject(m_ActiveExplorer)
  End Sub

#End Region

  Private Sub m_ActiveExplorer_Close() Handles m_ActiveExplorer.Close
    MyBase.OnClose()
  End Sub

#Region " Explorer types "

  ''' <summary>
  ''' The values are powers of two, yet ShowCommandBar compares them with equality, so one handler
  ''' matches exactly one type.
  ''' </summary>
  Public Enum ExplorerType As Integer
    Mail = 1
    Calendar = 2
    Contacts = 4
    Tasks = 8
    Notes = 16
    Other = 32
  End Enum

#End Region

End Class
