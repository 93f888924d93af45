''' <summary>
''' Holds the status saved for each service ID in the registry, where Deleted removes the key
''' instead.
''' </summary>
<Flags()>
Public Enum AutomationManagerServiceState As Integer
  None = 0
  Installed = 1
  UninstalledStopped = 2
  UninstalledStarted = 4
  Deleted = 8
End Enum
