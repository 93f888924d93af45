''' <summary>
''' Chooses which service name UninstallService passes to installutil and which registry state it
''' records afterwards.
''' </summary>
Public Enum AutomationManagerServiceUninstallMode As Integer
  Legacy = 0
  Batch = 1
  Permanent = 2
End Enum
