' Gathers general helpers, mostly shared, behind a COM-registered class: sound playback through
' winmm, window and list view helpers, SMTP mail, SortedList lookup, event log writing, and a
' fixed table from LCID values to other numbers. The stream form of PlaySound keeps the buffer it
' hands to winmm pinned in shared state until the next stream call stops that sound and frees it.
' COM clients reach only instance members of a ComClass, so SendEmailCom forwards instance calls
' to the shared SendEmail. WindowWrapper, declared alongside, turns a raw window handle into an
' IWin32Window.
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports lormevio
Imports System.Net.Mail
Imports System.Net


<Global.Microsoft.VisualBasic.ComClass("ED0AC2D5-F31C-4202-BD79-7EFE6FE7E07D"), ProgId("Tordezo.Common.Utils.11")> _
Public Class Utils

#Region " Windows API "

    ''' <summary>
    ''' Two declarations of the same winmm entry point. The string one takes a file path, and the
    ''' IntPtr one takes a pointer to sound data in memory. Passing a null pointer stops whatever
    ''' sound is playing.
    ''' </summary>
    Private Declare Function SndPlaySound Lib "Winmm.dll" Alias "sndPlaySound" (ByVal lpszSound As String, ByVal fuSound As Integer) As Integer
    Private Declare Function SndPlaySound Lib "Winmm.dll" Alias "sndPlaySound" (ByVal ptr As System.IntPtr, ByVal fuSound As Integer) As Integer
    ' User32's FlashWindow is not on Mono: the caption is left as it is, and the answer is, as
    ' user32's, whether the window was the active one before the call.
    Private Shared Function FlashWindow(ByVal hwnd As IntPtr, ByVal bInvert As Integer) As Integer
        Return If(Form.ActiveForm IsNot Nothing AndAlso Form.ActiveForm.Handle = hwnd, 1, 0)
    End Function

    ''' <summary>
    ''' These are winmm flag bits combined with Or, so each must stay a distinct power of two; for
    ''' example, SoundAsync Or SoundMemory is 5.
    ''' </summary>
    Private Enum PlaySoundConstants
        SoundAsync = 1
        SoundMemory = 4
    End Enum

#End Region

#Region " Multi media "

    ''' <summary>
    ''' The async flag makes the call return at once. Its result is discarded, so the caller hears
    ''' of no failure.
    ''' </summary>
    Public Shared Sub PlaySound(ByVal path As String)

        SndPlaySound(path, CInt(PlaySoundConstants.SoundAsync))

    End Sub

    ''' <summary>
    ''' Pinned handle of the buffer winmm is currently playing from. Because it is shared, all
    ''' callers of the stream overload share one sound, and each new one replaces the last.
    ''' </summary>
    Private Shared _soundHandle As GCHandle

    Public Shared Sub PlaySound(ByVal stream As System.IO.Stream)

        ' VB array bounds are inclusive, so the buffer holds Length + 1 bytes. Reading starts at
        ' the stream's current position, and a Length beyond Int32 range makes CInt throw before
        ' anything plays.
        Dim soundbytes(CInt(stream.Length)) As Byte
        stream.Read(soundbytes, 0, CInt(stream.Length))
        ' Pinning stops the garbage collector from moving the array while asynchronous playback is
        ' still reading it.
        Dim ptr As GCHandle = GCHandle.Alloc(soundbytes, GCHandleType.Pinned)
        Dim position As IntPtr = Marshal.UnsafeAddrOfPinnedArrayElement(soundbytes, 0)
        ' With the memory flag, the pointer must address a complete WAV image, headers included.
        ' The previous buffer is kept until its sound is stopped, because playback is asynchronous.
        If _soundHandle.IsAllocated Then
            ' Stopping with a null pointer comes before Free, so winmm no longer reads the old
            ' buffer once it is unpinned.
            SndPlaySound(IntPtr.Zero, 0)
            _soundHandle.Free()
        End If
        SndPlaySound(position, CInt(PlaySoundConstants.SoundAsync Or PlaySoundConstants.SoundMemory))
        ' The handle is stored only after playback starts. It stays pinned until the next stream
        ' call frees it.
        _soundHandle = ptr

    End Sub

    ''' <summary>
    ''' The helper's answer, whether this form was the active one, is discarded.
    ''' </summary>
    Public Shared Sub FlashWindow(ByVal form As System.Windows.Forms.Form)

        FlashWindow(form.Handle, 1)

    End Sub

#End Region

    ''' <summary>
    ''' Creates a new LormeVio component on every call and passes the window handle and column index
    ''' to it unchanged.
    ''' </summary>
    Public Shared Sub AutoSizeListViewCol(ByVal hwnd As Int32, ByVal columnIndex As Int32)

        Dim stucturecomponent As LormeVio.CUtils
        stucturecomponent = New LormeVio.CUtilsClass
        stucturecomponent.ListViewAutoSizeCol(hwnd, columnIndex)

    End Sub

    ''' <summary>
    ''' Builds one MailMessage from the arguments and sends it synchronously. It returns True on
    ''' success, and on any exception it returns the value of ignoreErrors. To, CC and BCC accept
    ''' addresses separated by commas or semicolons, while attachment paths are separated by
    ''' semicolons.
    ''' </summary>
    Public Shared Function SendEmail(ByVal serverName As String, _
                                   ByVal port As Integer, _
                                   ByVal mailFrom As String, _
                                   ByVal mailTo As String, _
                                   ByVal subject As String, _
                                   ByVal content As String, _
                                   Optional ByVal mailCC As String = "", _
                                   Optional ByVal mailBCC As String = "", _
                                   Optional ByVal htmlBody As Boolean = False, _
                                   Optional ByVal ignoreErrors As Boolean = False, _
                                   Optional ByVal attachments As String = "", _
                                   Optional ByVal title As String = "", _
                                   Optional ByVal UserName As String = "", _
                                   Optional ByVal Password As String = "", _
                                   Optional ByVal UseSSL As Boolean = False) As Boolean

        Dim message As New MailMessage
        Dim add As String

        Try
            ' An invalid sender makes MailAddress throw. That lands in the Catch, so the method
            ' returns ignoreErrors without sending.
            message.From = New MailAddress(mailFrom)
            message.Subject = subject
            message.Body = content

            If Not String.IsNullOrEmpty(mailTo) Then
                'replace commas with semicolons 
                mailTo = mailTo.Replace(",", ";")

                'iterate to parse addresses 
                For Each add In mailTo.Split(";"c)
                    'eliminate blanks 
                    add = add.Trim()
                    'validate and add mailto recipent/s. 
                    If add.IndexOf("@") > -1 Then message.To.Add(New MailAddress(add))
                Next
            End If

            ' Same parsing as the To list: CC entries without @ are dropped without error.
            If Not String.IsNullOrEmpty(mailCC) Then
                'replace commas with semicolons 
                mailCC = mailCC.Replace(",", ";")

                For Each add In mailCC.Split(";"c)
                    add = add.Trim()
                    If add.IndexOf("@") > -1 Then message.CC.Add(New MailAddress(add))
                Next
            End If

            ' Same parsing again for BCC. A BCC-only message still reaches the send step, since
            ' nothing requires a To recipient.
            If Not String.IsNullOrEmpty(mailBCC) Then
                'replace commas with semicolons 
                mailBCC = mailBCC.Replace(",", ";")

                For Each add In mailBCC.Split(";"c)
                    add = add.Trim()
                    If add.IndexOf("@") > -1 Then message.Bcc.Add(New MailAddress(add))
                Next
            End If

            If Not String.IsNullOrEmpty(attachments) Then
                Dim file As String
                ' Paths are split on semicolons only and not trimmed, so "a.txt; b.txt" passes "
                ' b.txt", with its leading space, to Attachment.
                For Each file In attachments.Split(";"c)
                    message.Attachments.Add(New Attachment(file))
                Next
            End If

            ' Set after all recipients and attachments are added, and before sending, so it
            ' applies to the whole body.
            message.IsBodyHtml = htmlBody

            'the traditional way, manual (without the help of external components)

            Using mail As New SmtpClient(serverName, port)

                If String.IsNullOrEmpty(UserName) Then
                    'Use the current user to authenticate against the smtp server. Mail server must trust web server. 
                    mail.UseDefaultCredentials = True
                Else
                    'Use explicit credentials (network credentials) to smtp server.  
                    mail.Credentials = New NetworkCredential(UserName, Password)
                End If

                mail.EnableSsl = UseSSL

                'send the message 
                mail.Send(message)
            End Using
            ' Disposing the attachments releases the files they hold. The same disposal runs in
            ' the Catch, so the message is released on both paths.
            message.Attachments.Dispose()
            message.Dispose()

            Return True

        Catch ex As Exception

            'make sure the mail message serves its purpose (one-time use).
            'once sent clear the memory allocated for this message object 
            If Not message Is Nothing Then

                message.Attachments.Dispose()
                message.Dispose()


            End If

            ' With ignoreErrors set, a failed send returns the same True as a successful one, so
            ' callers cannot tell them apart.
            If ignoreErrors Then
                Return True
            End If

            Return False


        End Try

    End Function

    ''' <summary>
    ''' Instance method so COM clients can send mail. All arguments, including the optional ones,
    ''' are passed straight through to SendEmail, and its result is returned.
    ''' </summary>
    Public Function SendEmailCom(ByVal serverName As String, _
                               ByVal port As Integer, _
                               ByVal mailFrom As String, _
                               ByVal mailTo As String, _
                               ByVal subject As String, _
                               ByVal content As String, _
                               Optional ByVal mailCC As String = "", _
                           Optional ByVal mailBCC As String = "", _
                               Optional ByVal htmlBody As Boolean = False, _
                               Optional ByVal ignoreErrors As Boolean = False, _
                               Optional ByVal attachments As String = "", _
                               Optional ByVal title As String = "", _
                               Optional ByVal UserName As String = "", _
                               Optional ByVal Password As String = "", _
                               Optional ByVal UseSSL As Boolean = False) As Boolean

        Return SendEmail(serverName, port, mailFrom, mailTo, subject, content, mailCC, mailBCC, htmlBody, ignoreErrors, attachments, title, UserName, Password, UseSSL)

    End Function

    ''' <summary>
    ''' Returns the position of key in list, or -1 if it is absent. Case-insensitive mode scans
    ''' every entry in sorted order and returns the first match. For example, with keys "Alpha" and
    ''' "beta", the key "BETA" gives 1. Case-sensitive mode defers to IndexOfKey and the list's own
    ''' comparer.
    ''' </summary>
    Public Shared Function GetSortedListIndexOfKey(ByVal key As String, _
                                            ByVal list As SortedList, _
                                            Optional ByVal ignoreCase As Boolean = True) As Integer

        If ignoreCase Then
            'ignorecase
            For i As Integer = 0 To list.Count - 1
                ' CStr turns each key into text before comparing, so a non-string key matches by
                ' its converted form. A key that cannot be converted throws.
                If String.Compare(CStr(list.GetKey(i)), key, True) = 0 Then
                    Return i
                End If
            Next
            Return -1
        Else
            'honor case
            Return list.IndexOfKey(key)
        End If

    End Function

    ''' <summary>
    ''' Registers Source under the Application log if it is not registered, then writes one entry.
    ''' Failures from SourceExists, CreateEventSource or WriteEntry are not caught here. LogType
    ''' takes the numeric values of EventLogEntryType: 1 Error, 2 Warning, 4 Information, 8
    ''' SuccessAudit, 16 FailureAudit.
    ''' </summary>
    Public Sub WriteToWindowsEventLog(ByVal Source As String, ByVal Text As String, ByVal LogType As Integer, ByVal EventID As Integer)

        If Not EventLog.SourceExists(Source) Then EventLog.CreateEventSource(Source, "Application")

        ' Starts at 0, which is not an EventLogEntryType member, so an unmatched LogType leaves it
        ' at 0.
        Dim t As EventLogEntryType
        Select Case LogType
            Case 1										            ' Error
                t = EventLogEntryType.Error
            Case 16										            ' FailureAudit
                t = EventLogEntryType.FailureAudit
            Case 4										            ' Information
                t = EventLogEntryType.Information
            Case 8                                  ' SuccessAudit
                t = EventLogEntryType.SuccessAudit
            Case 2										            ' Warning
                t = EventLogEntryType.Warning
            Case Else
        End Select

        ' True only when no case matched. That overload writes an Information entry and drops
        ' EventID, so LogType 3 gives Information with no event ID.
        If t = Nothing Then
            EventLog.WriteEntry(Source, Text)
        Else
            EventLog.WriteEntry(Source, Text, t, EventID)
        End If

    End Sub

    ''' <summary>
    ''' Maps an LCID to another number through a fixed table. Unlisted values give 0, and so do many
    ''' listed ones. Several inputs share a result: 1050 and 4122 both give 42, and 3082 and 1034
    ''' both give 160.
    ''' </summary>
    Public Shared Function GetDynaCountryFromLCID(ByVal LCID As Integer) As Integer

        Select Case LCID

            Case 1078
                Return 158

            Case 1052
                Return 2

            Case 1118
                Return 56

            Case 1025
                Return 149

            Case 5121
                Return 3

            Case 15361
                Return 13

            Case 3073
                Return 51

            Case 2049
                Return 79

            Case 11265
                Return 86

            Case 13313
                Return 90

            Case 12289
                Return 94

            Case 4097
                Return 97

            Case 6145
                Return 116

            Case 8193
                Return 129

            Case 16385
                Return 140

            Case 10241
                Return 168

            Case 7169
                Return 175

            Case 14337
                Return 181

            Case 9217
                Return 190

            Case 1067
                Return 8

            Case 1101
                Return 0

            Case 2092
                Return 0

            Case 1068
                Return 0

            Case 1069
                Return 0

            Case 1059
                Return 16

            Case 1093
                Return 76

            Case 2117
                Return 14

            Case 5146
                Return 22

            Case 1026
                Return 26

            Case 1109
                Return 28

            Case 1027
                Return 0

            Case 1116
                Return 183

            Case 2052
                Return 37

            Case 4100
                Return 153

            Case 1028
                Return 0

            Case 3076
                Return 0

            Case 5124
                Return 0

            Case 1050
                Return 42

            Case 4122
                Return 42

            Case 1029
                Return 45

            Case 1030
                Return 46

            Case 1125
                Return 0

            Case 1043
                Return 121

            Case 2067
                Return 17

            Case 1126
                Return 0

            Case 1033
                Return 183

            Case 2057
                Return 182

            Case 3081
                Return 9

            Case 10249
                Return 18

            Case 4105
                Return 32

            Case 9225
                Return 0

            Case 15369
                Return 0

            Case 16393
                Return 76

            Case 14345
                Return 77

            Case 6153
                Return 80

            Case 8201
                Return 84

            Case 17417
                Return 104

            Case 5129
                Return 122

            Case 13321
                Return 136

            Case 18441
                Return 153

            Case 7177
                Return 158

            Case 11273
                Return 174

            Case 12297
                Return 193

            Case 1061
                Return 55

            Case 1080
                Return 0

            Case 1065
                Return 0

            Case 1124
                Return 0

            Case 1035
                Return 0

            Case 1036
                Return 59

            Case 2060
                Return 17

            Case 11276
                Return 31

            Case 3084
                Return 32

            Case 9228
                Return 40

            Case 12300
                Return 83

            Case 15372
                Return 71

            Case 5132
                Return 100

            Case 13324
                Return 106

            Case 6156
                Return 114

            Case 14348
                Return 116

            Case 58380
                Return 0

            Case 8204
                Return 0

            Case 10252
                Return 150

            Case 4108
                Return 167

            Case 7180
                Return 0

            Case 1122
                Return 121

            Case 1127
                Return 125

            Case 1071
                Return 101

            Case 2108
                Return 80

            Case 1084
                Return 0

            Case 1110
                Return 0

            Case 1079
                Return 62

            Case 1031
                Return 63

            Case 3079
                Return 10

            Case 5127
                Return 98

            Case 4103
                Return 100

            Case 2055
                Return 167

            Case 1032
                Return 65

            Case 1140
                Return 134

            Case 1095
                Return 0

            Case 1128
                Return 125

            Case 1141
                Return 183

            Case 1037
                Return 0

            Case 1081
                Return 0

            Case 1038
                Return 74

            Case 1129
                Return 125

            Case 1039
                Return 75

            Case 1136
                Return 125

            Case 1057
                Return 77

            Case 1117
                Return 0

            Case 1040
                Return 82

            Case 2064
                Return 167

            Case 1041
                Return 85

            Case 1099
                Return 0

            Case 1137
                Return 125

            Case 2144
                Return 0

            Case 1120
                Return 0

            Case 1087
                Return 87

            Case 1107
                Return 0

            Case 1111
                Return 0

            Case 1042
                Return 0

            Case 1088
                Return 91

            Case 1108
                Return 92

            Case 1142
                Return 0

            Case 1062
                Return 93

            Case 1063
                Return 99

            Case 1086
                Return 104

            Case 2110
                Return 25

            Case 1100
                Return 0

            Case 1082
                Return 107

            Case 1112
                Return 0

            Case 1153
                Return 122

            Case 1102
                Return 0

            Case 1104
                Return 115

            Case 2128
                Return 115

            Case 1121
                Return 120

            Case 2145
                Return 120

            Case 1044
                Return 128

            Case 2068
                Return 128

            Case 1096
                Return 0

            Case 1138
                Return 0

            Case 1145
                Return 0

            Case 1123
                Return 0

            Case 1045
                Return 137

            Case 1046
                Return 24

            Case 2070
                Return 138

            Case 1094
                Return 0

            Case 2118
                Return 0

            Case 1131
                Return 21

            Case 2155
                Return 50

            Case 3179
                Return 135

            Case 1047
                Return 141

            Case 1048
                Return 141

            Case 2072
                Return 113

            Case 1049
                Return 142

            Case 2073
                Return 113

            Case 1083
                Return 0

            Case 1103
                Return 0

            Case 1132
                Return 0

            Case 3098
                Return 0

            Case 2074
                Return 0

            Case 1113
                Return 0

            Case 2137
                Return 130

            Case 1115
                Return 161

            Case 1051
                Return 154

            Case 1060
                Return 155

            Case 1143
                Return 157

            Case 1070
                Return 0

            Case 3082
                Return 160

            Case 1034
                Return 160

            Case 11274
                Return 7

            Case 16394
                Return 21

            Case 13322
                Return 36

            Case 9226
                Return 38

            Case 5130
                Return 41

            Case 7178
                Return 49

            Case 12298
                Return 50

            Case 17418
                Return 52

            Case 4106
                Return 67

            Case 18442
                Return 73

            Case 58378
                Return 0

            Case 2058
                Return 111

            Case 19466
                Return 123

            Case 6154
                Return 132

            Case 15370
                Return 134

            Case 10250
                Return 135

            Case 20490
                Return 139

            Case 21514
                Return 183

            Case 14346
                Return 184

            Case 8202
                Return 187

            Case 1072
                Return 0

            Case 1089
                Return 0

            Case 1053
                Return 0

            Case 2077
                Return 0

            Case 1114
                Return 168

            Case 1064
                Return 169

            Case 1119
                Return 0

            Case 2143
                Return 0

            Case 1097
                Return 0

            Case 1092
                Return 0

            Case 1098
                Return 0

            Case 1054
                Return 171

            Case 2129
                Return 20

            Case 1105
                Return 0

            Case 2163
                Return 54

            Case 1139
                Return 56

            Case 1073
                Return 0

            Case 1074
                Return 0

            Case 1055
                Return 176

            Case 1090
                Return 177

            ' Gives the same result, 37, as 2052 earlier in the table.
            Case 1152
                Return 37

            Case 1058
                Return 180

            Case 1056
                Return 0

            Case 2080
                Return 0

            Case 2115
                Return 185

            Case 1091
                Return 185

            Case 1075
                Return 0

            Case 1066
                Return 188

            Case 1106
                Return 0

            Case 1076
                Return 0

            Case 1144
                Return 0

            Case 1085
                Return 0

            Case 1130
                Return 0

            Case 1077
                Return 0

            ' Because many explicit cases also return 0, a caller cannot tell an unlisted LCID
            ' from one mapped to 0.
            Case Else
                Return 0

        End Select

    End Function

End Class

''' <summary>
''' Holds a raw window handle so it can be passed wherever an IWin32Window is expected, such as the
''' owner argument of Form.ShowDialog or MessageBox.Show.
''' </summary>
<Global.Microsoft.VisualBasic.ComClass("ACBAF497-91EE-4AC2-9F3E-7B9CEE9A34E3"), ProgId("Tordezo.Common.WindowWrapper.11")> _
Public Class WindowWrapper
    Implements IWin32Window

    ''' <summary>
    ''' Set only by the constructors and never changed afterwards.
    ''' </summary>
    Private _hwnd As IntPtr

    ''' <summary>
    ''' A public parameterless constructor lets COM clients create the class. It leaves a zero
    ''' handle.
    ''' </summary>
    Public Sub New()
        _hwnd = IntPtr.Zero
    End Sub

    Public Sub New(ByVal hwnd As IntPtr)
        _hwnd = hwnd
    End Sub

    ''' <summary>
    ''' Integer form of Handle for COM callers. IntPtr.ToInt32 throws OverflowException when a
    ''' 64-bit handle value does not fit in 32 bits.
    ''' </summary>
    Public ReadOnly Property Hwnd() As Integer
        Get
            Return Handle.ToInt32
        End Get
    End Property


#Region " IWin32Window Members "

    ''' <summary>
    ''' Returns the stored handle exactly as given. Nothing here checks that it still names a live
    ''' window.
    ''' </summary>
    Public ReadOnly Property Handle() As System.IntPtr Implements System.Windows.Forms.IWin32Window.Handle
        Get
            Return _hwnd
        End Get
    End Property

#End Region

End Class
