' Serves the application's icons as shared Image properties, each loaded from a PNG embedded in
' this assembly. Each property keeps its image in a Static local and reads the resource only on
' first access, then returns that same instance on every later call. Every property follows this
' same pattern and differs only in its resource name, so adding an icon means embedding the PNG
' and copying one property.
Imports System.Reflection

Public NotInheritable Class Graphics

    ''' <summary>
    ''' Initialized once, when the class is first used. Resources are looked up only in the assembly
    ''' containing this code, so the PNGs must be embedded here.
    ''' </summary>
    Private Shared _executingAssembly As Assembly = Assembly.GetExecutingAssembly

    Private Sub New()
        'Private constructor prevents class instantiation
    End Sub

    ''' <summary>
    ''' The Static local persists across calls to this shared getter, so the image is decoded once
    ''' per process.
    ''' </summary>
    Public Shared ReadOnly Property OnlineUser() As Image
        Get
            Static toReturn As Image
            ' GetManifestResourceStream returns Nothing for a name it cannot find, and
            ' Image.FromStream then throws. Because toReturn stays Nothing in that case, every
            ' later access retries and throws again.
            If toReturn Is Nothing Then
                ' Manifest resource names are case-sensitive and carry the Tordezo.Messenger
                ' prefix, so a renamed file or namespace must match this string exactly. The
                ' stream is left open because Image.FromStream needs it for as long as the image
                ' is in use.
                toReturn = Image.FromStream(_executingAssembly.GetManifestResourceStream("Tordezo.Messenger.onlineuser.png"))
            End If
            ' Every caller receives the same Image object, so a caller that disposes it breaks
            ' every later use of this property.
            Return toReturn
        End Get
    End Property

    Public Shared ReadOnly Property OfflineUser() As Image
        Get
            Static toReturn As Image
            If toReturn Is Nothing Then
                toReturn = Image.FromStream(_executingAssembly.GetManifestResourceStream("Tordezo.Messenger.offlineuser.png"))
            End If
            Return toReturn
        End Get
    End Property

    ''' <summary>
    ''' Inside this class, the name Message refers to this property rather than the Message type, so
    ''' code added here must qualify that type.
    ''' </summary>
    Public Shared ReadOnly Property Message() As Image
        Get
            Static toReturn As Image
            If toReturn Is Nothing Then
                toReturn = Image.FromStream(_executingAssembly.GetManifestResourceStream("Tordezo.Messenger.message.png"))
            End If
            Return toReturn
        End Get
    End Property

    Public Shared ReadOnly Property MessageSmall() As Image
        Get
            Static toReturn As Image
            If toReturn Is Nothing Then
                toReturn = Image.FromStream(_executingAssembly.GetManifestResourceStream("Tordezo.Messenger.messagesmall.png"))
            End If
            Return toReturn
        End Get
    End Property

    ''' <summary>
    ''' Like Message and MultiChat, this property name hides the User type within this class.
    ''' </summary>
    Public Shared ReadOnly Property User() As Image
        Get
            Static toReturn As Image
            If toReturn Is Nothing Then
                toReturn = Image.FromStream(_executingAssembly.GetManifestResourceStream("Tordezo.Messenger.user.png"))
            End If
            Return toReturn
        End Get
    End Property

    Public Shared ReadOnly Property Invitation() As Image
        Get
            Static toReturn As Image
            If toReturn Is Nothing Then
                toReturn = Image.FromStream(_executingAssembly.GetManifestResourceStream("Tordezo.Messenger.invitation.png"))
            End If
            Return toReturn
        End Get
    End Property

    Public Shared ReadOnly Property Close() As Image
        Get
            Static toReturn As Image
            If toReturn Is Nothing Then
                toReturn = Image.FromStream(_executingAssembly.GetManifestResourceStream("Tordezo.Messenger.close.png"))
            End If
            Return toReturn
        End Get
    End Property

    Public Shared ReadOnly Property ExitApplication() As Image
        Get
            Static toReturn As Image
            If toReturn Is Nothing Then
                toReturn = Image.FromStream(_executingAssembly.GetManifestResourceStream("Tordezo.Messenger.exit.png"))
            End If
            Return toReturn
        End Get
    End Property

    Public Shared ReadOnly Property HistoryPurge() As Image
        Get
            Static toReturn As Image
            If toReturn Is Nothing Then
                toReturn = Image.FromStream(_executingAssembly.GetManifestResourceStream("Tordezo.Messenger.historypurge.png"))
            End If
            Return toReturn
        End Get
    End Property

    ''' <summary>
    ''' Returns the icon cached in its own Static local, separate from every other property's cache.
    ''' </summary>
    Public Shared ReadOnly Property MultiChat() As Image
        Get
            Static toReturn As Image
            If toReturn Is Nothing Then
                toReturn = Image.FromStream(_executingAssembly.GetManifestResourceStream("Tordezo.Messenger.multichat.png"))
            End If
            Return toReturn
        End Get
    End Property

    Public Shared ReadOnly Property Open() As Image
        Get
            Static toReturn As Image
            If toReturn Is Nothing Then
                toReturn = Image.FromStream(_executingAssembly.GetManifestResourceStream("Tordezo.Messenger.open.png"))
            End If
            Return toReturn
        End Get
    End Property

    Public Shared ReadOnly Property Settings() As Image
        Get
            Static toReturn As Image
            If toReturn Is Nothing Then
                toReturn = Image.FromStream(_executingAssembly.GetManifestResourceStream("Tordezo.Messenger.settings.png"))
            End If
            Return toReturn
        End Get
    End Property

    Public Shared ReadOnly Property SwitchUsers() As Image
        Get
            Static toReturn As Image
            If toReturn Is Nothing Then
                toReturn = Image.FromStream(_executingAssembly.GetManifestResourceStream("Tordezo.Messenger.switchusers.png"))
            End If
            Return toReturn
        End Get
    End Property

    Public Shared ReadOnly Property Away() As Image
        Get
            Static toReturn As Image
            If toReturn Is Nothing Then
                toReturn = Image.FromStream(_executingAssembly.GetManifestResourceStream("Tordezo.Messenger.away.png"))
            End If
            Return toReturn
        End Get
    End Property

    Public Shared ReadOnly Property DoNotDisturb() As Image
        Get
            Static toReturn As Image
            If toReturn Is Nothing Then
                toReturn = Image.FromStream(_executingAssembly.GetManifestResourceStream("Tordezo.Messenger.donotdisturb.png"))
            End If
            Return toReturn
        End Get
    End Property

    Public Shared ReadOnly Property Unavailable() As Image
        Get
            Static toReturn As Image
            If toReturn Is Nothing Then
                toReturn = Image.FromStream(_executingAssembly.GetManifestResourceStream("Tordezo.Messenger.unavailable.png"))
            End If
            Return toReturn
        End Get
    End Property

    Public Shared ReadOnly Property Users() As Image
        Get
            Static toReturn As Image
            If toReturn Is Nothing Then
                toReturn = Image.FromStream(_executingAssembly.GetManifestResourceStream("Tordezo.Messenger.users.png"))
            End If
            Return toReturn
        End Get
    End Property

    Public Shared ReadOnly Property MyUsers() As Image
        Get
            Static toReturn As Image
            If toReturn Is Nothing Then
                toReturn = Image.FromStream(_executingAssembly.GetManifestResourceStream("Tordezo.Messenger.myusers.png"))
            End If
            Return toReturn
        End Get
    End Property

    Public Shared ReadOnly Property Broadcast() As Image
        Get
            Static toReturn As Image
            If toReturn Is Nothing Then
                toReturn = Image.FromStream(_executingAssembly.GetManifestResourceStream("Tordezo.Messenger.broadcast.png"))
            End If
            Return toReturn
        End Get
    End Property

    Public Shared ReadOnly Property Edit() As Image
        Get
            Static toReturn As Image
            If toReturn Is Nothing Then
                toReturn = Image.FromStream(_executingAssembly.GetManifestResourceStream("Tordezo.Messenger.edit.png"))
            End If
            Return toReturn
        End Get
    End Property

    ''' <summary>
    ''' The brackets let the reserved word New be used as a property name; callers write
    ''' Graphics.[New].
    ''' </summary>
    Public Shared ReadOnly Property [New]() As Image
        Get
            Static toReturn As Image
            If toReturn Is Nothing Then
                toReturn = Image.FromStream(_executingAssembly.GetManifestResourceStream("Tordezo.Messenger.new.png"))
            End If
            Return toReturn
        End Get
    End Property

    ''' <summary>
    ''' Bracketed like [New]; callers may write the name with or without brackets.
    ''' </summary>
    Public Shared ReadOnly Property [Delete]() As Image
        Get
            Static toReturn As Image
            If toReturn Is Nothing Then
                toReturn = Image.FromStream(_executingAssembly.GetManifestResourceStream("Tordezo.Messenger.delete.png"))
            End If
            Return toReturn
        End Get
    End Property

    Public Shared ReadOnly Property Star() As Image
        Get
            Static toReturn As Image
            If toReturn Is Nothing Then
                toReturn = Image.FromStream(_executingAssembly.GetManifestResourceStream("Tordezo.Messenger.star.png"))
            End If
            Return toReturn
        End Get
    End Property

    ''' <summary>
    ''' This is an image and is unrelated to CurrentUser.AwayMessage, which holds the reply text.
    ''' </summary>
    Public Shared ReadOnly Property AwayMessage() As Image
        Get
            Static toReturn As Image
            If toReturn Is Nothing Then
                toReturn = Image.FromStream(_executingAssembly.GetManifestResourceStream("Tordezo.Messenger.awaymessage.png"))
            End If
            Return toReturn
        End Get
    End Property

    Public Shared ReadOnly Property Help() As Image
        Get
            Static toReturn As Image
            If toReturn Is Nothing Then
                ' Like every other property, it returns the cached image after the first
                ' successful load.
                toReturn = Image.FromStream(_executingAssembly.GetManifestResourceStream("Tordezo.Messenger.help.png"))
            End If
            Return toReturn
        End Get
    End Property

End Class
