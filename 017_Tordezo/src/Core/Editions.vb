Namespace Core
    ''' <summary>
    ''' The program that runs the framework. The values are those of the framework's
    ''' RalleRix.EditionEnum, single bits that may be combined.
    ''' </summary>
    Public Enum Editions
        Other = 0
        Manager = 1
        Designer = 2
        Dashboard = 4
        editionDashboard = Dashboard
        AutomationManager = 8
        AutomationManagerConfig = 16
        Outlook = 32
        Messenger = 64
        ExcelAddIn = 128
        DashboardThread = 256
        Translator = 512
        Professional = 1024
        Honeywell = 2048
    End Enum
End Namespace
