Partial Public Class Main
    Inherits Tordezo.Core.TranslatableForm

#Region " Windows Form Designer generated code "


    Friend WithEvents StandardToolbar As Janus.Windows.UI.CommandBars.UICommandBar
    Friend WithEvents Separator5 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ToolsOptions2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents LayoutNew As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents LayoutOpen As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents LayoutClose As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents LayoutSave As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents LayoutSaveAs As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents LayoutNewPanel As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents LayoutRemovePanel As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Layout1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents LayoutNew1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents LayoutOpen1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents LayoutClose1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator6 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents LayoutSave1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents LayoutSaveAs1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator7 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents LayoutNewPanel1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents LayoutRemovePanel1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents LayoutOpen2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Chart As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ChartNew As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ChartRemove As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Chart1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ChartNew1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ChartRemove1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ChartRefresh As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ChartRefreshAll As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ChartRefresh1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ChartRefreshAll1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator8 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents LayoutMenu As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents CommandManager As Janus.Windows.UI.CommandBars.UICommandManager
    Friend WithEvents PanelManager As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents StatusBar As Janus.Windows.UI.StatusBar.UIStatusBar
    Friend WithEvents ChartRefresh2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator9 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ChartRefreshAll2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ChartNew2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ChartRemove2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator10 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents LayoutNewPanel2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents LayoutRemovePanel2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator11 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ChartProperties As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ChartProperties1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ChartProperties2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator12 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator13 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ChartContextMenu As Janus.Windows.UI.CommandBars.UIContextMenu
    Friend WithEvents ChartRemove3 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ChartRefresh3 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ChartProperties3 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents LayoutSave2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents LayoutRenamePanel As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents LayoutRenamePanel1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents LayoutNew2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ChartLevelUp As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ChartLevelUp1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ChartLevelUp2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator14 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator15 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ChartLevelUp3 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ChartCopy As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ChartCut As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ChartPaste As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Edit As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ChartCut1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ChartCopy1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ChartPaste1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Edit1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ChartExport As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ChartExport1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ChartCopyPNGToClipboard As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ChartCopyPNGToClipboard1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator16 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ChartExport2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator17 As Janus.Windows.UI.CommandBars.UICommand

#End Region

End Class
