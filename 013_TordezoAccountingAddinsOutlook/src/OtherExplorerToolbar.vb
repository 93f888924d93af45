' Explorer toolbar for folders whose default item type is not contact, mail or task. Every hook is
' empty, so this class adds, refreshes and removes nothing itself.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Outlook
Imports Tordezo.Accounting.Foundation.Addins.Outlook
Imports Tordezo.Accounting.Foundation

Friend Class OtherExplorerToolbar
  Inherits ExplorerToolbarHandler

#Region " ToolbarHandler methods "

  Public Sub New( _
    ByVal explorer As Microsoft.Office.Interop.Outlook.Explorer, _
    ByVal connectionManager As ConnectionManager)

    MyBase.New(explorer, connectionManager, ExplorerType.Other)
  End Sub

  Protected Overrides Sub OnDeleteToolbar()

  End Sub

  Protected Overrides Sub OnInitializeToolbar(ByVal commandBar As Microsoft.Office.Core.CommandBar)

  End Sub

  Protected Overrides Sub OnRefreshToolbar()

  End Sub

#End Region
End Class
