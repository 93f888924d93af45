''' <summary>
''' Each constant is a row ID in the message table for Project; renumbering one changes which
''' text appears.
''' </summary>
Friend NotInheritable Class Lang
    ''<summary>The project for which we take strings from the commmsgprj.msg table.</summary>
    Friend Const Project As String = "Common"

    Friend Const DatabaseConnectionSuccessfullyEstablished As Integer = 293
    Friend Const NoTasksFound As Integer = 294
    Friend Const DatabaseConnectionFailed As Integer = 295
    Friend Const SystemConfigFileLoadFailed As Integer = 296
    Friend Const ApplicationConfigFileLoadFailed As Integer = 297
    Friend Const FrameworkInitializationFailed As Integer = 298
    Friend Const AttemptingToCloseDatabase As Integer = 299
    Friend Const OpeningDatabase As Integer = 300
    Friend Const CouldNotEstablishDatabaseConnection As Integer = 301
    ''' <summary>
    ''' Used with an exception, so its text may hold {0} for a line break and {1} for the
    ''' exception.
    ''' </summary>
    Friend Const ErrorWhileLoadingConfigFile As Integer = 302
    Friend Const InvalidConfigFileFormat As Integer = 303
    Friend Const CouldNotRetrieveConnectionStringFromConfigFile As Integer = 304
    Friend Const CouldNotRetrieveUserTypeFromConfigFile As Integer = 305
    Friend Const CouldNotRetrieveUserNameFromConfigFile As Integer = 306
    Friend Const CouldNotRetrievePasswordFromConfigFile As Integer = 307
    Friend Const CouldNotRetrieveManagersEmailFromConfigFile As Integer = 308
    Friend Const CouldNotRetrieveSystemConfigFilePathFromConfigFile As Integer = 309
    Friend Const ConfigFileNotFound As Integer = 310
    ''' <summary>
    ''' Its text is formatted with five values, {0} to {4}, in HandleError.
    ''' </summary>
    Friend Const ErrorOccured As Integer = 311
    Friend Const CouldNotStartServiceDatabaseNotUpdated As Integer = 312
    Friend Const CouldNotStartServiceApplicationNotUpdated As Integer = 313
    ''<summary>MSG314=Please update Tordezo Automation Manager in order to start its service. Click OK when the update is complete...</summary>
    Friend Const CouldNotStartServiceApplicationMustBeUpdated As Integer = 314
    ''<summary>MSG315=Please stop Tordezo Automation Manager Service in order to perform any system maintenance...</summary>
    Friend Const MustStopServiceForMaintenance As Integer = 315
    ''<summary>MSG316=Automation Manager Service Encountered a Critical Error!</summary>
    Friend Const AutomationManagerErrorReporting As Integer = 316
    ''<summary>MSG317=Loading server's tasks from the automation executables table. Server ID: {0}</summary>
    Friend Const LoadingServerTasks As Integer = 317
    ''<summary>MSG324=No tasks associated with the current server.</summary>
    Friend Const NoTasksAssociatedWithServer As Integer = 324
    ''<summary>MSG319=Starting Timer....</summary>
    Friend Const StartingTimer As Integer = 319
    ''<summary>MSG320=Stopping Timer....</summary>
    Friend Const StoppingTimer As Integer = 320
    ''<summary>MSG321=Task '{1}', has started processing.{0}Automation Task ID: {2}{3}</summary>
    Friend Const ProcessingTask As Integer = 321
    ''<summary>MSG322=Task '{2}' next run was scheduled successfully.{0}Automation Task ID:{1}.{0}Next run scheduled for {3}{4}</summary>
    Friend Const TaskNextRun As Integer = 322
    ''<summary>MSG323=The server wasn't found in the database {0}Original error message {1}{2}Click OK to exit the apllication.</summary>
    Friend Const ServerNotFoundInDatabase As Integer = 323

    Friend Const CouldNotLoadLicenses As Integer = 369

    Friend Const LastEventLogEntry As Integer = 471
    ''' <summary>
    ''' These IDs sit outside the 293–324 block, so nearness of values says nothing about
    ''' related texts.
    ''' </summary>
    Friend Const CouldNotRetrieveUserAccountTypeFromConfigFile As Integer = 528
    Friend Const CouldNotRetrieveUserAccountFromConfigFile As Integer = 529
    Friend Const CouldNotRetrieveUserAccountPasswordFromConfigFile As Integer = 530

    Friend Const ConnectionAttemptRedirectedTo As Integer = 1295

End Class
