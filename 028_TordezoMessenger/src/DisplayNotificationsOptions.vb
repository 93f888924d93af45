''' <summary>
''' What a new message does while no conversation is open with its sender, as chosen by the
''' dasMessengerNewMessageNotification setting (stored as the integer value).
''' </summary>
Public Enum DisplayNotificationsOptions
    ShowPopup
    DoNotShowPopup
    AlwaysUseMessengerBox
    BestCompact
    BestMaximized
End Enum
