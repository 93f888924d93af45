Imports Tordezo.Foundation
Imports EvmeVio
Imports RalleRix
Imports VBA

''<summary>
''Implements the IEventHandler interface in order to handle Framework Errors and Messages
''and take certain actions.
''</summary>
''<remarks></remarks>
Public Class EventHandler
    Implements RalleRix.IEventHandler

    ''' <summary>
    ''' Set through EmailAddress; NotifyManager sends to this address as it is.
    ''' </summary>
    Private m_EmailAddress As String
    ''<summary>Φορέας εκπομπής των emails.</summary>
    Private m_EmailFromAddress As String
    ''' <summary>
    ''' Must be set before HandleError or HandleMessage is called; both write to it without a
    ''' null check.
    ''' </summary>
    Private m_EventLog As EventLog

    ''<summary>
    ''The destination e-mail address of the EventLogHandler, indicating that service notifications
    ''shall be sent to the specified address when a critical event occurs.
    ''</summary>
    ''<value>Setting this property is required if critical notifications are required at all.</value>
    ''<returns>By default returns nothing.</returns>
    ''<remarks>It makes no sense to notify us of critical events when something happens to our own
    ''notification mechanism (e-mail notifications)</remarks>
    Public Property EmailAddress() As String Implements IEventHandler.EmailAddress
        Get
            Return m_EmailAddress
        End Get
        Set(ByVal value As String)
            m_EmailAddress = value
        End Set
    End Property
    ''<summary>
    ''The source of the notifications.
    ''</summary>
    ''<value>Defines the origin of the notifications. Should rememble a fixed e-mail address, e.g.
    ''"automationmanager@mail.example"</value>
    ''<remarks></remarks>
    Public Property EmailFromAddress() As String Implements IEventHandler.EmailFromAddress
        Get
            Return m_EmailFromAddress
        End Get
        Set(ByVal value As String)
            m_EmailFromAddress = value
        End Set
    End Property
    Public Property EventLog() As EventLog Implements IEventHandler.EventLog
        Get
            Return m_EventLog
        End Get
        Set(ByVal value As EventLog)
            m_EventLog = value
        End Set
    End Property

    ''' <summary>
    ''' Handles unrecognized errors.
    ''' </summary>
    ''' <param name="ErrorNumber">The Err.Number</param>
    ''' <param name="ErrorDescription">The Err.Descriptiong</param>
    ''' <param name="Project">The name of the project where the error was raised.</param>
    ''' <param name="Module">The name of the module where the error was raised.</param>
    ''' <param name="Procedure">The name of the procedure where the error was raised.</param>
    ''' <param name="ErrorLine">The line number in the procedure where the error was raised.</param>
    ''' <returns>ErrorActionEnum.END_ITERATE</returns>
    ''' <remarks>This procedure writes the Error to the Management Eventlog.</remarks>
    ''' <example></example>
    <CLSCompliant(False)> _
    Public Function HandleError(ByVal ErrorNumber As Integer, ByVal ErrorDescription As String, ByVal Project As String, ByVal [Module] As String, ByVal Procedure As String, ByVal ErrorLine As Integer) As ErrorActionEnum Implements IEventHandler.HandleError
        ' The resource text gets the number as {0}, module {1}, procedure {2}, line {3} and
        ' description {4}. The answer is always END_ITERATE.
        m_EventLog.WriteEntry(String.Format(Instances.Resources.GetText(Lang.ErrorOccured, Lang.Project), ErrorNumber, [Module], Procedure, ErrorLine, ErrorDescription), EventLogEntryType.Error)
        Return ErrorActionEnum.eaaAbort
    End Function

    ''<summary>Handles messages, taking the designated action.</summary>
    ''<param name="Prompt">The message prompt.</param>
    ''<param name="Buttons">VbMsgBoxStyle constants, describing different buttons and icons.</param>
    ''<param name="Title">The Title of the VB Messagebox.</param>
    ''<param name="MessageGUID">The unique identifier of the message as indicated in COMMMSGPRJ.MSG.MESSAGEGUID.</param>
    ''<remarks>Every message is written to the eventlog.</remarks>
    ''<returns>VbMsgBoxResult, indicating the chosen response, in case of dialogs.</returns>
    <CLSCompliant(False)> _
    Public Function HandleMessage(ByVal Prompt As String, Optional ByVal Buttons As VbMsgBoxStyle = VbMsgBoxStyle.vbOKOnly, Optional ByVal Title As String = Nothing, Optional ByVal MessageGUID As String = "") As VbMsgBoxResult Implements IEventHandler.HandleMessage
        'One message is logged as a warning, all others as errors.
        If MessageGUID = "{DA06B2BB-220D-4D55-B7F7-C364B28BD5DF}" Then
            ' The log entry is written before the Select, so every message is logged whether
            ' or not it has a fixed answer.
            m_EventLog.WriteEntry("Message: " + Prompt, EventLogEntryType.Warning)
        Else
            m_EventLog.WriteEntry("Message: " + Prompt, EventLogEntryType.Error)
        End If
        ' No dialog is ever shown; each known message gets a fixed answer. The GUIDs compare
        ' as exact strings, so braces and upper case must match.
        Select Case MessageGUID
            Case "{DF01B3BD-0BDD-44AF-AC87-59A35F920F0F}"
                Return VbMsgBoxResult.vbNo
                'THE FOLLOWING CASES CAUSE A NOTIFICATION EMAIL TO BE SENT TO THE ADMINISTRATOR
            Case "{F4ACC21F-25BE-4BBE-B1E7-AAEE53907A8E}"
                ' Only the messages that call NotifyManager send e-mail; the others just
                ' return their answer.
                NotifyManager(Instances.Resources.GetText(Lang.CouldNotStartServiceDatabaseNotUpdated, Lang.Project))
                Return VbMsgBoxResult.vbOK
            Case "{25CB01FA-A853-49A9-9EAD-910DD685D8C7}"
                NotifyManager(Instances.Resources.GetText(Lang.CouldNotStartServiceApplicationNotUpdated, Lang.Project))
                Return VbMsgBoxResult.vbOK
            Case "{04F5CD4D-3FA1-4809-A0D4-C5104D55785B}"
                NotifyManager(Instances.Resources.GetText(Lang.CouldNotStartServiceApplicationMustBeUpdated, Lang.Project))
                Return VbMsgBoxResult.vbNo
            Case "{5CE0F633-8E7D-4DD5-BA72-F46250DAE51B}"
                Return VbMsgBoxResult.vbOK
            Case "{8EE99701-49F1-4A3F-A890-E7BD0DCE8D39}"
                NotifyManager(Instances.Resources.GetText(Lang.MustStopServiceForMaintenance, Lang.Project))
                Return VbMsgBoxResult.vbOK
            Case "{6388E138-B04F-4910-BFCC-950E1F28C588}"
                Return VbMsgBoxResult.vbOK
            Case "{EA231636-B0D5-4292-8EB1-387E2D1E0802}"
                Return VbMsgBoxResult.vbNo
            Case "{5924BB83-E31B-41DF-9072-A66642AB23FC}"
                Return VbMsgBoxResult.vbYes
            Case "{D2A2FC11-C46A-42CC-AEE5-676E204F0A26}", _
                "{77419F9D-F177-4746-A547-E4BB58B93EB7}"
                Return VbMsgBoxResult.vbCancel
            Case "{E87C0584-304A-4E1A-825C-A7EA42722820}", _
                "{CF02F0C4-CE7D-45CE-94BD-5BC04AD12481}", _
                "{927B8A3B-CC14-441C-AC50-BA8669ACC686}", _
                "{61E8BD2C-1EA6-43B7-AE15-11BA79C7BC21}", _
                "{27730A94-C4AB-4812-B933-518B07F2998D}", _
                "{5024659B-0D51-467B-881F-D5CA2D7B6853}", _
                "{0DAAA17C-9E05-48A3-805B-C0E25D5FB0F9}"
                Return VbMsgBoxResult.vbCancel
            Case "{8F5453F1-B07E-4E65-8C14-F902FADB26A4}"
                Return VbMsgBoxResult.vbYes
            Case "{B1DE7901-0038-442F-8CEE-18853BC0AE40}"
                Return VbMsgBoxResult.vbRetry
            Case "{66685F35-E98D-45C9-A75D-41E896550869}"
                Return VbMsgBoxResult.vbYes
        End Select

        ' Unknown GUIDs return the enum's zero value, which matches none of the answers above.
        Return Nothing
    End Function


    ''<summary>
    ''Notifies the Manager of the critical-event by email.
    ''</summary>
    ''<param name="Message">The message to send by email.</param>
    ''<remarks>Before emailing, the
    ''Tordezo Automation Manager should be configured to notify by email the Manager's Email.
    ''Has no effect in any other case.</remarks>
    Private Sub NotifyManager(ByVal Message As String)
        ' The action log entry is written before the send, so it exists even if SendEmail
        ' throws.
        Instances.Application.AppObject.LogManager.AddLog(LogManagerTypeEnum.lmteInformation, "Automation Manager Email Notification", "", "Automation Manager", 0, "", 0, Message)
        Instances.Application.Utils.SendEmail(m_EmailFromAddress, m_EmailAddress, Instances.Resources.GetText(Lang.AutomationManagerErrorReporting, Lang.Project), Message, String.Empty, String.Empty, False, True)
    End Sub

End Class
