' Outlook COM add-in code that checks the host version on connection, keeps Outlook's application,
' explorer and inspector objects, starts the framework and licenses, and attaches toolbar and
' context-menu handlers to explorers and to qualifying mail and contact inspectors. All handlers
' go into the shared m_Toolbars list. When a handler raises Close, every handler bound to the same
' window is deleted, disposed and removed. Once the list is empty after an explorer closes, or no
' explorer is left, the add-in releases its COM references and raises the framework's terminate
' event; disconnection runs the same teardown. The class also acts as the framework's event
' handler, reporting errors and messages in message boxes.
Imports System.Runtime.InteropServices
Imports Extensibility
Imports Office = Microsoft.Office.Core
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Outlook
Imports Microsoft.Vbe.Interop
Imports Tordezo.Accounting.Sessions
Imports System.Reflection
Imports RalleRix
Imports LormeVio
Imports Tordezo.Interop
Imports Tordezo.Foundation
Imports Tordezo.Accounting.Foundation
Imports Tordezo.Core

''' <summary>
''' The three GUIDs are the class, interface and event identifiers that ComClass uses for COM
''' registration. Outlook locates the add-in through the ProgId.
''' </summary>
<ComClass("DF6BF67F-82EC-4D78-AF91-888C8873976A", "0C962A5C-A9D5-4170-ADBF-23DCD388812B", "7582E19E-6353-4101-A8FF-4BA4B303B6CB"), ProgIdAttribute("Tordezo.Accounting.Addins.Outlook.11")> _
Public Class AddIn
    Implements Extensibility.IDTExtensibility2
    Implements RalleRix.IEventHandler

    'Private variables
    Private m_AddInInstance As Object
    ''' <summary>
    ''' Shared so that the Friend accessor OutlookApplication can reach it without an AddIn
    ''' instance.
    ''' </summary>
    Private Shared WithEvents m_Application As Microsoft.Office.Interop.Outlook.Application
    ''' <summary>
    ''' Assigned in InitAddIn; the assignment wires the Terminate handler at the end of the class.
    ''' </summary>
    Private WithEvents m_AppEvents As RalleRix.CAppEvents
    Private WithEvents m_MainExplorer As Microsoft.Office.Interop.Outlook.Explorer
    ''' <summary>
    ''' The Inspectors and Explorers collections are kept in fields because their NewInspector and
    ''' NewExplorer events only fire while a reference to the collection object is held.
    ''' </summary>
    Private WithEvents m_Inspectors As Microsoft.Office.Interop.Outlook.Inspectors
    Private WithEvents m_Explorers As Microsoft.Office.Interop.Outlook.Explorers

    ''' <summary>
    ''' Shared list holding every toolbar and context-menu handler created. UnInitHandler disposes
    ''' each entry as IDisposable. It stays Nothing if OnConnection exits early.
    ''' </summary>
    Private Shared m_Toolbars As ArrayList
    ''' <summary>
    ''' A single instance is handed to every handler, and m_AppEvents_Terminate disconnects it.
    ''' </summary>
    Private m_ConnectionManager As New ConnectionManager
    ''' <summary>
    ''' True only while ToolbarHandlerClose is raising the terminate event.
    ''' </summary>
    Private m_SkipTerminate As Boolean

    'Accessors
    Friend Shared ReadOnly Property OutlookApplication() As Microsoft.Office.Interop.Outlook.Application
        Get
            Return m_Application
        End Get
    End Property

    Friend Shared ReadOnly Property Toolbars() As ArrayList
        Get
            Return m_Toolbars
        End Get
    End Property

    Public Sub OnBeginShutdown(ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnBeginShutdown

    End Sub

    Public Sub OnAddInsUpdate(ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnAddInsUpdate

    End Sub

    Public Sub OnStartupComplete(ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnStartupComplete

    End Sub

    ''' <summary>
    ''' Converts the first two characters of the Version string to Double. For example, "11.0.5608"
    ''' gives "11", which is 11, and "9.0.2416" gives "9.", which is 9. A non-Outlook object or a
    ''' non-numeric prefix is caught and yields 0, which OnConnection treats as too old.
    ''' </summary>
    Private Function GetOutlookVersion(ByVal application As Object) As Double
        Dim d As Double

        Try
            d = Left(DirectCast(application, Microsoft.Office.Interop.Outlook.Application).Version, 2)

        Catch
            d = 0

        End Try

        Return d
    End Function

    Public Sub OnConnection(ByVal Application As Object, ByVal ConnectMode As Extensibility.ext_ConnectMode, ByVal AddInInst As Object, ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnConnection
        Try
            WriteToTrace("AddIn On connection", "")

            ' Exiting here leaves every field unset, so no events are wired and no handlers are
            ' created.
            If GetOutlookVersion(Application) < 10 Then
                WriteToTrace("Open canceled - Outlook version < 10", "")
                Exit Sub
            End If

            If TypeOf Application Is Microsoft.Office.Interop.Outlook.Application Then
                If DirectCast(Application, Microsoft.Office.Interop.Outlook.Application).Explorers.Count > -1 Then
                    ' The fields are set before InitAddIn because InitAddIn reads m_Application
                    ' and adds handlers to m_Toolbars. Assigning m_Explorers and m_Inspectors also
                    ' starts the NewExplorer and NewInspector handlers.
                    m_AddInInstance = AddInInst
                    m_Application = DirectCast(Application, Microsoft.Office.Interop.Outlook.Application)
                    m_MainExplorer = m_Application.ActiveExplorer

                    m_Explorers = m_Application.Explorers
                    m_Inspectors = m_Application.Inspectors
                    m_Toolbars = New ArrayList

                    InitAddIn()

                Else
                    WriteToTrace("Explorer count = 0 on load", "")

                End If
            Else
                WriteToTrace("Unmanaged version of Outlook", "")
            End If

        Catch ex As Exception
            ' Errors are logged and not rethrown, so the failure does not propagate back to
            ' Outlook.
            Dim u As New LormeVio.CUtils

            u.LogError(-1, _
                       System.Reflection.Assembly.GetExecutingAssembly.GetName.Name.ToString, _
                       ex.ToString, 0, False)

            u = Nothing

        End Try

    End Sub

    ''' <summary>
    ''' The edition is set before the framework is initialised. If initialisation or loading the
    ''' config fails, the method exits before the add-in is registered as event handler and before
    ''' m_AppEvents is wired. A license failure is only traced, and the method carries on.
    ''' </summary>
    Private Sub InitAddIn()
        Try
            Tordezo.Foundation.Instances.Application.Edition = Tordezo.Core.Editions.Outlook

            If Tordezo.Foundation.Instances.Application.InitFramework Then
                If Tordezo.Foundation.Instances.Application.LoadConfig(ApplicationPath) Then
                    ' From here on, framework errors and messages are routed to HandleError and
                    ' HandleMessage.
                    Tordezo.Foundation.Application.EventHandler = Me
                    m_AppEvents = Tordezo.Foundation.Instances.Application.Events

                Else
                    WriteToTrace("Can't load RalleRix.Application config.", "")
                    Exit Sub
                End If
            Else
                WriteToTrace("Can't initialize framework", "")
                Exit Sub
            End If

            If Not Tordezo.Foundation.Instances.Application.LicensingHelper.LoadLicenses(False, False) Then
                WriteToTrace("Can't load Tordezo licenses", "")
            End If

            ' The active explorer gets handlers at startup only for these two editions. Explorers
            ' opened later get them through m_Explorers_NewExplorer whatever the edition.
            If Tordezo.Accounting.Foundation.Application.AppObject.Edition = SyraLia.PhoenixEditionEnum.eCrew Or _
                Tordezo.Accounting.Foundation.Application.AppObject.Edition = SyraLia.PhoenixEditionEnum.eVessel Then

                If Not m_Application.ActiveExplorer Is Nothing Then

                    SetupExplorerToolbarHandler(m_Application.ActiveExplorer)
                End If
            End If

        Catch ex As Exception
            Dim u As New LormeVio.CUtils

            u.LogError(-1, System.Reflection.Assembly.GetExecutingAssembly.GetName.Name.ToString, ex.ToString, 0, False)
            u = Nothing
        End Try
    End Sub

    Public Sub OnDisconnection(ByVal RemoveMode As Extensibility.ext_DisconnectMode, ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnDisconnection
        ' Trace listeners are cleared before teardown begins.
        Trace.Listeners.Clear()
        UnInitHandler()

        WriteToTrace("AddIn Disconnection", "")

    End Sub

    ''' <summary>
    ''' Disposes each handler and empties the list, then releases the kept COM objects. A
    ''' SystemException is traced and rethrown, and the Finally block still runs.
    ''' </summary>
    Private Sub UnInitHandler()

        Try
            Dim handler As IDisposable

            If Not m_Toolbars Is Nothing Then
                ' Each entry is cast to IDisposable. An entry that is not IDisposable raises
                ' InvalidCastException, which is traced and rethrown.
                For Each handler In m_Toolbars
                    handler.Dispose()
                Next

                m_Toolbars.Clear()
            End If

            DisposeObject(m_MainExplorer)
            DisposeObject(m_Inspectors)
            DisposeObject(m_Explorers)
            DisposeObject(m_Application)
            DisposeObject(m_AppEvents)
            DisposeObject(m_AddInInstance)

        Catch uh As SystemException
            WriteToTrace(String.Format("UnInitHandler Exception: {0}", uh.Message), "")
            Throw

        Finally
            ' Forces collection and waits for finalizers so that COM wrappers no longer referenced
            ' are finalized before the method returns.
            GC.Collect()
            GC.WaitForPendingFinalizers()

        End Try

    End Sub

    Private Sub m_Inspectors_NewInspector(ByVal Inspector As Microsoft.Office.Interop.Outlook.Inspector) Handles m_Inspectors.NewInspector

        WriteToTrace("m_Inspectors_NewInspector Called", "")

        ' Inspectors using the Word editor get no handler. Note inspectors are released without a
        ' handler.
        If Not Inspector.IsWordMail Then
            If TypeOf Inspector.CurrentItem Is Microsoft.Office.Interop.Outlook.NoteItem Then
                DisposeObject(Inspector)

            Else
                SetupInspectorToolbarHandler(Inspector)
            End If
        End If

    End Sub

    Private Sub m_Explorers_NewExplorer(ByVal Explorer As Microsoft.Office.Interop.Outlook.Explorer) Handles m_Explorers.NewExplorer
        SetupExplorerToolbarHandler(Explorer)
    End Sub

    ''' <summary>
    ''' Each explorer gets four toolbar handlers and two context-menu handlers, appended in this
    ''' order. If a constructor throws, the handlers already added stay in the list and the error is
    ''' shown in a message box.
    ''' </summary>
    Private Sub SetupExplorerToolbarHandler(ByVal explorer As Microsoft.Office.Interop.Outlook.Explorer)

        Try
            Dim ToolbarHandler As ExplorerToolbarHandler

            ToolbarHandler = New AttachExplorerToolbar(explorer, m_ConnectionManager)
            m_Toolbars.Add(ToolbarHandler)

            ToolbarHandler = New ContactExplorerToolbar(explorer, m_ConnectionManager)
            m_Toolbars.Add(ToolbarHandler)

            ToolbarHandler = New TaskExplorerToolbar(explorer, m_ConnectionManager)
            m_Toolbars.Add(ToolbarHandler)

            ToolbarHandler = New OtherExplorerToolbar(explorer, m_ConnectionManager)
            m_Toolbars.Add(ToolbarHandler)

            Dim ContextMenuHandler As ExplorerContextMenuHandler
            ContextMenuHandler = New AttachExplorerContextMenu(explorer, m_ConnectionManager)
            m_Toolbars.Add(ContextMenuHandler)

            ContextMenuHandler = New ContactExplorerContextMenu(explorer, m_ConnectionManager)
            m_Toolbars.Add(ContextMenuHandler)

            ' Only the last toolbar handler, OtherExplorerToolbar, has Close wired.
            ' ToolbarHandlerClose matches by explorer, so that one event removes every handler of
            ' the explorer.
            AddHandler ToolbarHandler.Close, AddressOf ToolbarHandlerClose

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)

        End Try

    End Sub

    ''' <summary>
    ''' A mail item qualifies only with a non-Nothing EntryID and non-empty recipient and sender
    ''' names; a contact qualifies only with a non-empty FileAs. Other item types get no handler.
    ''' The current item is released in every path.
    ''' </summary>
    Public Sub SetupInspectorToolbarHandler(ByVal inspector As Microsoft.Office.Interop.Outlook.Inspector)
        Try
            Dim item As Object
            Dim mail As MailItem
            Dim contact As ContactItem
            Dim Handler As InspectorToolbarHandler


            item = inspector.CurrentItem

            If TypeOf item Is MailItem Then
                mail = DirectCast(item, MailItem)
                If Not mail.EntryID Is Nothing And _
                    GetSafeToName(mail) <> "" And _
                    GetSafeSenderName(mail) <> "" Then

                    Handler = New AttachInspectorToolbar(inspector, m_ConnectionManager)
                    m_Toolbars.Add(Handler)

                    AddHandler Handler.Close, AddressOf ToolbarHandlerClose

                End If

                ' The typed reference is released here, and the item reference is released
                ' again below.
                DisposeObject(mail)

            ElseIf TypeOf item Is ContactItem Then
                contact = DirectCast(item, ContactItem)

                If contact.FileAs <> "" Then
                    Handler = New ContactInspectorToolbar(inspector, m_ConnectionManager)
                    m_Toolbars.Add(Handler)

                    AddHandler Handler.Close, AddressOf ToolbarHandlerClose

                End If
                DisposeObject(contact)
            End If

            DisposeObject(item)

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)

        End Try
    End Sub

    Private Sub ToolbarHandlerClose(ByVal sender As Object, ByVal e As EventArgs)

        WriteToTrace("Entering ToolbarHandlerClose", "")

        Dim closing As Boolean
        Dim found As Boolean
        Dim lastHandler As Boolean

        ' Walks the list backwards so that RemoveAt does not shift entries not yet visited.
        For i As Integer = m_Toolbars.Count - 1 To 0 Step -1

            closing = False

            ' lastHandler is True only while a single handler is left, and it is passed to
            ' DeleteToolbar.
            If m_Toolbars.Count = 1 Then
                ' For example, if the list holds just one explorer's six handlers and all of them
                ' match, the count falls to 1 at i = 0. Only that last deletion gets True.
                lastHandler = True
            Else
                lastHandler = False
            End If

            ' Explorer toolbars match a sender with the same ActiveExplorer, and inspector
            ' toolbars match one with the same ActiveInspector. Matching toolbars are deleted
            ' before disposal. Explorer context menus match an explorer sender's explorer and are
            ' only disposed.
            If TypeOf m_Toolbars(i) Is ExplorerToolbarHandler Then
                If TypeOf sender Is ExplorerToolbarHandler Then
                    If DirectCast(m_Toolbars(i), ExplorerToolbarHandler).ActiveExplorer Is DirectCast(sender, ExplorerToolbarHandler).ActiveExplorer Then

                        DirectCast(m_Toolbars(i), ExplorerToolbarHandler).DeleteToolbar(lastHandler)
                        closing = True

                    End If
                End If

            ElseIf TypeOf m_Toolbars(i) Is InspectorToolbarHandler Then
                If TypeOf sender Is InspectorToolbarHandler Then
                    If DirectCast(m_Toolbars(i), InspectorToolbarHandler).ActiveInspector Is DirectCast(sender, InspectorToolbarHandler).ActiveInspector Then

                        DirectCast(m_Toolbars(i), InspectorToolbarHandler).DeleteToolbar(lastHandler)
                        closing = True

                    End If
                End If

            ElseIf TypeOf m_Toolbars(i) Is ExplorerContextMenuHandler Then
                If TypeOf sender Is ExplorerToolbarHandler Then
                    If DirectCast(m_Toolbars(i), ExplorerContextMenuHandler).ActiveExplorer Is DirectCast(sender, ExplorerToolbarHandler).ActiveExplorer Then
                        closing = True

                    End If
                End If
            End If

            If closing = True Then
                found = True

                ' The traced GUID is the sender's, and the sender is cast to ToolbarHandler.
                WriteToTrace("Disposing and removing toolbar handler from collection", DirectCast(sender, ToolbarHandler).InstanceGuid.ToString())
                DirectCast(m_Toolbars(i), IDisposable).Dispose()
                m_Toolbars.RemoveAt(i)
            End If
        Next

        If Not found Then
            WriteToTrace("No toolbar handlers matching the closing object was found in the toolbars collection.", "")
        End If

        ' With no handlers left after an explorer closes, or with no explorer open, the add-in
        ' tears itself down. m_SkipTerminate is set around
        ' RaiseTerminate so that m_AppEvents_Terminate does not call Disconnect(True) for a
        ' terminate raised here.
        If m_Toolbars.Count = 0 AndAlso (TypeOf sender Is ExplorerToolbarHandler OrElse m_Application.Explorers.Count = 0) Then
            ' UnInitHandler runs first. If it rethrows, this method exits before the terminate
            ' event is raised.
            UnInitHandler()
            m_SkipTerminate = True
            Tordezo.Foundation.Instances.Application.Events.RaiseTerminate()
            m_SkipTerminate = False
        End If

    End Sub

    ''' <summary>
    ''' Shows the error details with Abort, Retry and Ignore buttons and maps each button one-to-one
    ''' to the framework's error action.
    ''' </summary>
    Public Function HandleError(ByVal errorNumber As Integer, ByVal errorDescription As String, ByVal project As String, ByVal [Module] As String, ByVal procedure As String, ByVal errorLine As Integer) As RalleRix.ErrorActionEnum Implements RalleRix.IEventHandler.HandleError

        Dim rc As ErrorActionEnum = Nothing
        Dim msg As MsgBoxResult

        msg = MsgBox( _
              "Error: " & errorNumber & vbNewLine & _
              "Description: " & errorDescription & vbNewLine & _
              "Project: " & project & vbNewLine & _
              "Module: " & [Module] & vbNewLine & _
              "Procedure: " & procedure & vbNewLine & _
              "Error Line: " & errorLine & vbNewLine, _
              MsgBoxStyle.AbortRetryIgnore, _
              AddInCommon.GetMessageTitle _
              )

        Select Case msg
            Case MsgBoxResult.Abort
                rc = ErrorActionEnum.eaaAbort

            Case MsgBoxResult.Retry
                rc = ErrorActionEnum.eaaRetry

            Case MsgBoxResult.Ignore
                rc = ErrorActionEnum.eaaIgnore

        End Select

        Return rc

    End Function

    ''' <summary>
    ''' Passes the prompt, buttons and title straight to MsgBox and returns the button the user
    ''' chose.
    ''' </summary>
    Public Function HandleMessage(ByVal prompt As String, _
                                   Optional ByVal buttons As VBA.VbMsgBoxStyle = Nothing, _
                                   Optional ByVal title As String = Nothing, _
                                   Optional ByVal messageGUID As String = "") As VBA.VbMsgBoxResult Implements RalleRix.IEventHandler.HandleMessage

        Return MsgBox(prompt, buttons, title)

    End Function

    ''' <summary>
    ''' The mail settings and event log that the framework's event handler interface also holds;
    ''' the add-in reports through message boxes and uses none of them.
    ''' </summary>
    Public Property EmailAddress As String Implements RalleRix.IEventHandler.EmailAddress
    Public Property EmailFromAddress As String Implements RalleRix.IEventHandler.EmailFromAddress
    Public Property EventLog As EventLog Implements RalleRix.IEventHandler.EventLog

    ''' <summary>
    ''' A Terminate raised by the framework itself closes all connections held by the shared
    ''' ConnectionManager.
    ''' </summary>
    Private Sub m_AppEvents_Terminate() Handles m_AppEvents.Terminate

        If Not m_SkipTerminate Then
            m_ConnectionManager.Disconnect(True)
        End If

    End Sub

End Class
