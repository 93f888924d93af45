''' <summary>
''' Names the integer text identifiers that the forms pass to
''' Foundation.Instances.Resources.GetText, always together with Project as the second argument, so
''' a caption or prompt is fetched by number rather than written inline. The numbers fall into
''' separate blocks with gaps between them; HistoryPurge draws on the 337 to 346 block for its
''' day-range labels and its purge prompts, including the ones whose text receives the lowercased
''' range label as a format argument. Changing a value here changes which text every caller
''' receives.
''' </summary>
Friend Module Lang

#Region " Help "

#End Region

#Region " Constants "

    Friend Const Project As String = "Common"

    Friend Const SelectAll As Integer = 5
    Friend Const Copy As Integer = 8
    Friend Const UserDashConversation As Integer = 9
    Friend Const UserDashConversationHistory As Integer = 14
    Friend Const Today As Integer = 15
    Friend Const Last48Hours As Integer = 16
    Friend Const Last7Days As Integer = 17
    Friend Const Last30Days As Integer = 18
    Friend Const All As Integer = 19
    Friend Const MustCloseCurrentCompany As Integer = 35
    Friend Const ConversationsOpened As Integer = 36
    Friend Const UserSomeUnreadMessages As Integer = 37
    Friend Const UserOneUnreadMessage As Integer = 38
    Friend Const SomeUnreadMessages As Integer = 39
    Friend Const OneUnreadMessage As Integer = 40
    Friend Const UserIsOnline As Integer = 41
    Friend Const NewMessage As Integer = 42
    Friend Const NewMessages As Integer = 43
    Friend Const OneUnreadMessageFromUser As Integer = 44
    Friend Const SomeUnreadMessagesFromUser As Integer = 45
    Friend Const Close As Integer = 46
    Friend Const TordezoMessenger As Integer = 49
    Friend Const MustActivateProduct As Integer = 50
    Friend Const Windows2000OrAboveRequired As Integer = 51
    Friend Const AllUsers As Integer = 52
    Friend Const OnlineUsers As Integer = 53
    Friend Const OfflineUsers As Integer = 54

    Friend Const SaveHistory As Integer = 330
    Friend Const OneDay As Integer = 337
    Friend Const TwoDays As Integer = 338
    Friend Const SevenDays As Integer = 339
    Friend Const FifteenDays As Integer = 340
    Friend Const ThirtyDays As Integer = 341
    Friend Const MustSelectPurgeRange As Integer = 342
    Friend Const AllMessagesWillBeDeleted As Integer = 343
    Friend Const AllMessagesExcludingUnreadMessagesWillBeDeleted As Integer = 344
    Friend Const AllMessagesOlderThanWillBeDeleted As Integer = 345
    Friend Const AllMessagesOlderThanExcludingUnreadWillBeDeleted As Integer = 346

    Friend Const RemoveUserFromSession As Integer = 354
    Friend Const InviteSentToUser As Integer = 355
    Friend Const YouHaveJoinedConversationAgain As Integer = 356
    Friend Const InvitationAccepted As Integer = 357
    Friend Const InvitationDeclined As Integer = 358
    Friend Const UserJoined As Integer = 359
    Friend Const UserLeft As Integer = 360
    Friend Const UserRemovedFromConversation As Integer = 361
    Friend Const ConversationTerminated As Integer = 362
    Friend Const UserHasInvitedYou As Integer = 363
    Friend Const Invitation As Integer = 364
    Friend Const Accept As Integer = 365
    Friend Const Decline As Integer = 366
    Friend Const ConversationAlreadyTerminated As Integer = 367
    Friend Const SystemMessage As Integer = 368

    Friend Const Online As Integer = 378
    Friend Const Away As Integer = 379
    Friend Const DoNotDisturb As Integer = 380
    Friend Const Unavailable As Integer = 381
    Friend Const Offline As Integer = 382

    Friend Const SelectAvatar As Integer = 388
    Friend Const AllImageFiles As Integer = 389
    Friend Const BitmapFiles As Integer = 390
    Friend Const Metafiles As Integer = 391
    Friend Const InvalidImageFile As Integer = 392

    Friend Const NewAwayMessage As Integer = 551
    Friend Const WorkingDirectory As Integer = 552
    Friend Const NotLoadConfig As Integer = 553

#End Region

End Module
