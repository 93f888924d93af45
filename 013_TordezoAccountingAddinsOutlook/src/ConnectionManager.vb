Imports RalleRix
Imports ValraTro
Imports DynaAccountingFoundation

Friend Class ConnectionManager

    Public Event ConnectionOpened As EventHandler
    Public Event ConnectionClosed As EventHandler

    ''' <summary>
    ''' Set by Disconnect and read by Connect, which warns once while it is True and then
    ''' clears it.
    ''' </summary>
    Private m_DisconnectedBySystem As Boolean


    ''' <summary>
    ''' Declared WithEvents so the handlers below run when this database object opens a
    ''' connection.
    ''' </summary>
    Private WithEvents m_clsDatabase As RalleRix.CDatabase

    Private m_clsWorkingProgress As RalleRix.CWorkingDialog

    Public Sub New()
        MyBase.New()
        m_clsDatabase = _
         Tordezo.Foundation.Instances.Application.Database.DatabaseObject
    End Sub

    Public ReadOnly Property Connected() As Boolean
        Get
            Dim clsConnection As SysaFen.CConnection
            clsConnection = _
              DirectCast(Tordezo.Foundation.Instances.Application.Database.DatabaseObject, RalleRix._CDatabase).Connection()
            If clsConnection Is Nothing Then
                Return False

            Else
                Return True

            End If
        End Get
    End Property
    Public Function Connect(Optional ByVal popupSelectWindow As Boolean = False, Optional ByVal importTasks As Boolean = True) As Boolean

        ' True only when a database was opened; it is the function's return value.
        Dim bOpened As Boolean
        Dim clsTaskSync As TaskSynchronizeHandler
        Dim exp As Exception
        Try
            'Display the disconnected message if the system closed the connection.
            If m_DisconnectedBySystem = True Then
                MsgBox(Tordezo.Accounting.Foundation.Application.AppObject.GetText(6936, Nothing), MsgBoxStyle.Exclamation, AddInCommon.GetMessageTitle())
                m_DisconnectedBySystem = False
            End If

            ' The progress dialog must exist before a database opens, because the
            ' BeforeOpenDatabase and ConnectionOpened handlers use it.
            m_clsWorkingProgress = New RalleRix.CWorkingDialog()

            'Select the connection mode.
            If popupSelectWindow = True Or CBool(AddInCommon.FindDynaKeyValue(AddInCommon.GetDynaBaseKey(), "Connection", "AutoConnect", Boolean.FalseString)) = False Then
                'IF CALLER WANTS TO RESELECT THE DATABASE EVEN IF THE SYSTEM MUST CONNECT AUTOMATICALLY 
                ' OR MANUAL SELECTION MODE IS SET OPEN DIALOG FOR SELECTION 
                If Tordezo.Foundation.Instances.Application.Database.SelectDatabase(30, False) Then
                    bOpened = True
                Else
                    AddInCommon.WriteToTrace("Connection canceled", "")
                    bOpened = False

                End If
            Else
                'CONNECT TO THE LAST DATABASE 
                If Tordezo.Foundation.Instances.Application.Database.OpenLastDatabase Then
                    bOpened = True
                Else
                    'IF ERROR ASK AGAIN FOR ALL DATABASES
                    bOpened = Tordezo.Foundation.Instances.Application.Database.SelectDatabase(30, False)
                End If
            End If

            'If Connection is established, then synchronize.                
            If bOpened = True Then
                ' Listeners hear of the open connection before any tasks are imported.
                RaiseEvent ConnectionOpened(Me, System.EventArgs.Empty)

                If importTasks = True Then
                    'SYNCHRONIZE TO IMPORT ALL TASKS OF TECHNICAL MANAGEMENT
                    clsTaskSync = New TaskSynchronizeHandler()
                    ' Tasks are imported only when a database was opened and the caller asked
                    ' for it.
                    clsTaskSync.OnSynchronize(False)
                    clsTaskSync = Nothing
                End If

            End If
        Catch exp
            ' The error is only shown, and Connect returns False unless a database had already
            ' been opened.
            MsgBox(exp.ToString(), MsgBoxStyle.Critical, AddInCommon.GetMessageTitle())
        End Try

        Return bOpened
    End Function
    Public Sub Disconnect(ByVal systemDisconnect As Boolean)
        Dim exp As Exception
        Try
            'Close database connection.
            If Not (Tordezo.Foundation.Instances.Application.Database.Connection Is Nothing) Then
                Tordezo.Foundation.Instances.Application.Database.CloseDatabase()
            End If
            ' Cleared even when no connection was open, so the cached object is never kept
            ' across a disconnect.
            AttachCommon.m_clsDataObjOutlooks = Nothing


            'Set the DisconnectedBySystem flag so that we can display a message on the next Connect.
            m_DisconnectedBySystem = systemDisconnect
            RaiseEvent ConnectionClosed(Me, System.EventArgs.Empty)
        Catch exp
            MsgBox(exp.ToString(), MsgBoxStyle.Critical, AddInCommon.GetMessageTitle())
        End Try
    End Sub

    ''' <summary>
    ''' Shows the progress text just before a database opens.
    ''' </summary>
    Private Sub m_clsDatabase_BeforeOpenDatabase(ByRef Cancel As Boolean, ByVal ConnectionString As String) Handles m_clsDatabase.BeforeOpenDatabase
        m_clsWorkingProgress.Display(Tordezo.Accounting.Foundation.Application.AppObject.GetText(13036, Nothing))

    End Sub

    ''' <summary>
    ''' Hides the progress text once the connection is open.
    ''' </summary>
    Private Sub m_clsDatabase_ConnectionOpened(ByRef Result As Boolean, ByRef LoginInfo As RalleRix.CLoginInfo) Handles m_clsDatabase.ConnectionOpened
        m_clsWorkingProgress.Hide()
    End Sub
End Class
