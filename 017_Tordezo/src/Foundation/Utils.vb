' Wraps a single RalleRix.CUtils object, which the constructor takes from Application.AppObject,
' and adds shared helpers for forms, tag strings, XML serialization and permissions. Instance
' methods pass their arguments straight to that object. The shared XML helpers instead reach it
' through Application.Utils.UtilsObject, so an application-level Utils must exist before they are
' called. Window placement lives under "Windows\<regKey>" in the current-user registry:
' SaveWindowSettings writes the value names that RestoreWindowSettings reads back. Permissions
' round-trip through XML, because LoadPermissions reads the root element that SavePermissions
' writes.
Option Strict On
Option Explicit On

Namespace Foundation
    ''' <summary>
    ''' Apart from Other, the values are distinct powers of two, so no two of them share a bit.
    ''' </summary>
    Public Enum Editions
        Other = 0
        Dashboard = 4
        Messenger = 64
        AutomationManager = 8
        AutomationManagerConfig = 16
        Manager = 1
    End Enum

    Public Class Utils
        Public Sub New()
            ' This object is captured once per instance, and every non-shared forwarding member
            ' below depends on it.
            _utils = Application.AppObject.Utils
        End Sub
        ''' <summary>
        ''' Maps only onto True or False and never returns the inheritable third state.
        ''' </summary>
        Public Shared Function BooleanToJanusBoolean(ByVal value As Boolean) As Janus.Windows.UI.InheritableBoolean
            If value Then
                Return Janus.Windows.UI.InheritableBoolean.True
            Else
                Return Janus.Windows.UI.InheritableBoolean.False
            End If
        End Function
        ''' <summary>
        ''' Sets the application icon first, then translates the form's controls for the given
        ''' project.
        ''' </summary>
        Public Shared Sub InitializeForm(ByVal form As Form, ByVal project As String)
            form.Icon = Tordezo.Foundation.Application.Icon
            Resources.TranslateControl(form, project)
        End Sub
        ''' <summary>
        ''' Reads a value from a tag shaped like "name=value;name=value". Name matching ignores
        ''' case, the first match wins, and a null, empty or non-matching tag gives "".
        ''' </summary>
        Public Shared Function ExtractTagValue(ByVal tag As String, ByVal name As String) As String
            Dim indx As Integer
            Dim idxBeg As Integer
            Dim idxEnd As Integer
            Dim myTag As String
            If Not tag Is Nothing AndAlso TypeOf tag Is String AndAlso tag <> "" Then
                ' With the leading ";", the first pair matches the same ";name=" search as the
                ' others. It also stops a name such as "b" from matching inside "ab=".
                myTag = ";" & tag
                indx = InStr(myTag, ";" & name & "=", CompareMethod.Text)
                If indx > 0 Then
                    ' InStr is 1-based and finds the leading ";", so adding name.Length + 1 lands on
                    ' the 0-based index just past "=" in myTag. For "b" in "a=1;b=22", myTag is
                    ' ";a=1;b=22", indx is 5 and idxBeg is 7.
                    idxBeg = indx + name.Length + 1
                    idxEnd = myTag.IndexOf(";", idxBeg)
                    If idxEnd > -1 Then
                        ' For "a" in ";a=1;b=22", indx is 1, idxBeg is 3 and idxEnd is 4, so this
                        ' returns "1". A pair written as "a=" gives "".
                        Return myTag.Substring(idxBeg, idxEnd - idxBeg)
                    Else
                        ' No ";" follows, so the value runs to the end of the tag, as with "b"
                        ' giving "22".
                        Return myTag.Substring(idxBeg)
                    End If
                Else
                    Return ""
                End If
            Else
                Return ""
            End If
        End Function
        ''' <summary>
        ''' Serializes the object into a temporary MSXML "Auto" wrapper and appends the XML of each
        ''' child to node.InnerXml. The wrapper itself is not copied, existing content of node is
        ''' kept, and the same node is returned.
        ''' </summary>
        <CLSCompliant(False)> Public Shared Function GetNodeFromSerializer(ByVal serializer As LormeVio.IXMLSerializable, ByVal node As System.Xml.XmlNode) As System.Xml.XmlNode
            Dim doc As MSXML2.IXMLDOMDocument2
            Dim element As MSXML2.IXMLDOMElement

            doc = Application.Utils.UtilsObject.CreateXMLDocument(True)
            ' The element returned by XMLSerialize becomes the document root, which is why
            ' doc.firstChild on the next line is the wrapper.
            doc.appendChild(serializer.XMLSerialize(doc.createElement("Auto")))
            For Each element In doc.firstChild.childNodes
                node.InnerXml = node.InnerXml & element.xml
            Next
            Return node
        End Function

        ''' <summary>
        ''' The System.Xml element is re-parsed as text into an MSXML document because the
        ''' serializer works on MSXML nodes. If the text fails to load, this returns False without
        ''' calling XMLDeserialize.
        ''' </summary>
        <CLSCompliant(False)> Public Shared Function LoadSerializerFromNode(ByVal element As System.Xml.XmlElement, ByVal serializer As LormeVio.IXMLSerializable) As Boolean
            Dim doc As MSXML2.IXMLDOMDocument2
            doc = Application.Utils.UtilsObject.CreateXMLDocument(True)
            If doc.loadXML(element.OuterXml) Then
                serializer.XMLDeserialize(doc.documentElement)
                Return True
            End If
            Return False
        End Function
        <CLSCompliant(False)> Public Function ParseDynamicString(ByVal Value As String, Optional ByVal StringFormat As RalleRix.StringFormatEnum = 0, Optional ByVal Section As EvmeVio.ISection = Nothing, Optional ByRef InvalidParse As Boolean = False, Optional ByVal Properties As LormeVio.CProperties = Nothing, Optional ByVal Silent As Boolean = False) As String
            ' Appending "" turns a Nothing result into an empty string. InvalidParse is passed on
            ' by reference, so the callee can set the caller's flag.
            Return Me._utils.ParseDynamicString(Value, StringFormat, Section, InvalidParse, Properties, Silent) & ""
        End Function
        Public Function SendEmail( _
             ByVal MailFrom As String, _
             ByVal MailTo As String, _
             ByVal Subject As String, _
             ByVal Message As String, _
             Optional ByVal MailCC As String = "", _
             Optional ByVal MailBCC As String = "", _
             Optional ByVal HTMLMessage As Boolean = False, _
             Optional ByVal IgnoreErrors As Boolean = False, _
             Optional ByVal Attachments As String = "") As Boolean

            Return Me._utils.SendEmail(MailFrom, MailTo, Subject, Message, MailCC, MailBCC, HTMLMessage, IgnoreErrors, Attachments)
        End Function

        <CLSCompliant(False)> Public Function ShowObjectInSystemManager(ByVal ObjectID As String, Optional ByVal OpenMode As EvmeVio.FormOpenModeEnum = 0, Optional ByVal Criteria As String = Nothing, Optional ByVal Properties As LormeVio.CProperties = Nothing) As Boolean
            Return Me._utils.ShowObjectInSystemManager(ObjectID, OpenMode, Criteria, Properties)
        End Function

        <CLSCompliant(False)> Public Function CreateXMLDocument() As MSXML2.IXMLDOMDocument2
            ' Passes True, the same argument the shared XML helpers use when they create
            ' documents.
            Return Me._utils.CreateXMLDocument(True)
        End Function

        <CLSCompliant(False)> Public Function ValidateDataTypes( _
             ByVal SourceDataType As EvmeVio.DataTypeEnum, _
             ByVal SourceMaxLen As Integer, _
             ByVal DestinationDataType As EvmeVio.DataTypeEnum, _
             ByVal DestinationMaxLen As Integer) As Boolean

            Return Me._utils.ValidateDataTypes(SourceDataType, SourceMaxLen, DestinationDataType, DestinationMaxLen)
        End Function

        ' Shows the workspace window and, optionally, starts some process
        <CLSCompliant(False)> Public Sub LaunchSystemManager( _
             Optional ByVal Action As RalleRix.AutoStartActionEnum = 0, _
             Optional ByVal CommunicationDocument As MSXML2.IXMLDOMDocument2 = Nothing, _
             Optional ByVal ForceNewProcess As Boolean = False)

            Me._utils.LaunchSystemManager(Action, CommunicationDocument, ForceNewProcess)
        End Sub
        <CLSCompliant(False)> Public Function CreateCommunicationDocument(Optional ByVal Properties As LormeVio.CProperties = Nothing) As MSXML2.IXMLDOMDocument2
            Return Me._utils.CreateCommunicationDocument(Properties)
        End Function

        ''' <summary>
        ''' Assigned only in the constructor and never replaced afterwards.
        ''' </summary>
        Private _utils As RalleRix.CUtils
        <CLSCompliant(False)> Public ReadOnly Property UtilsObject() As RalleRix.CUtils
            Get
                Return Me._utils
            End Get
        End Property

        Public Sub SaveWindowSettings(ByRef form As System.Windows.Forms.Form, ByVal regKey As String)
            Dim registry As DynaRegistry.CRegistry

            ' Nothing is saved while the form is minimized, so the stored placement never
            ' describes a minimized window.
            If form.WindowState <> FormWindowState.Minimized Then
                'Save the size of the form
                registry = Application.Registry
                registry.SaveSetting(DynaRegistry.RegistryRootEnum.eCURRENT_USER, "Windows\" & regKey, "WindowTop", CStr(form.Top))
                registry.SaveSetting(DynaRegistry.RegistryRootEnum.eCURRENT_USER, "Windows\" & regKey, "WindowLeft", CStr(form.Left))
                ' Position is stored for every form, but size and state only for sizable border
                ' styles.
                If FormIsSizable(form) Then
                    registry.SaveSetting(DynaRegistry.RegistryRootEnum.eCURRENT_USER, "Windows\" & regKey, "WindowHeight", CStr(form.Height))
                    registry.SaveSetting(DynaRegistry.RegistryRootEnum.eCURRENT_USER, "Windows\" & regKey, "WindowWidth", CStr(form.Width))
                    ' CStr writes the enum's numeric value, so Maximized is stored as "2", which
                    ' is the value RestoreWindowSettings compares against.
                    registry.SaveSetting(DynaRegistry.RegistryRootEnum.eCURRENT_USER, "Windows\" & regKey, "WindowState", CStr(form.WindowState))
                End If
                registry = Nothing
            End If
        End Sub

        Public Sub RestoreWindowSettings(ByRef form As System.Windows.Forms.Form, ByVal regKey As String, _
                  Optional ByVal initialHeight As Long = 0, Optional ByVal initialWidth As Long = 0)
            Dim registry As DynaRegistry.CRegistry
            Dim nHeight, nLeft, nTop, nWidth As Integer
            Dim IsSizeChange As Boolean

            'Restore the size and position of the form
            registry = Application.Registry
            ' A missing WindowState defaults to "0". A stored "2" on a sizable form only maximizes
            ' it and ignores the stored size and position.
            If registry.GetSetting(DynaRegistry.RegistryRootEnum.eCURRENT_USER, "Windows\" & regKey, "WindowState", CStr(0)) = CStr(2) And _
                 FormIsSizable(form) Then
                'Us ethe actually save value to decide whether or not to maximize the form
                form.WindowState = FormWindowState.Maximized
            Else
                ' Non-sizable forms keep their current size and are only moved.
                If FormIsSizable(form) Then
                    'Otherwise, check to see if anything changed, if so, show Normal
                    If form.WindowState = FormWindowState.Maximized Then form.WindowState = FormWindowState.Normal
                    'Set default height and width if not being passed-in
                    If initialHeight = 0 Then initialHeight = form.Height
                    If initialWidth = 0 Then initialWidth = form.Width

                    ' Marks that the size read from the registry must be applied at the end. A
                    ' stored value that is not numeric makes CInt throw.
                    IsSizeChange = True
                    nHeight = CInt(registry.GetSetting(DynaRegistry.RegistryRootEnum.eCURRENT_USER, "Windows\" & regKey, "WindowHeight", CStr(initialHeight)))
                    nWidth = CInt(registry.GetSetting(DynaRegistry.RegistryRootEnum.eCURRENT_USER, "Windows\" & regKey, "WindowWidth", CStr(initialWidth)))
                Else
                    nHeight = form.Height
                    nWidth = form.Width
                End If

                If form.IsMdiChild Then
                    ' The default position centers the form in the MDI area and applies only if no
                    ' WindowTop or WindowLeft was saved. With MDIScaleHeight 600 and nHeight 400,
                    ' nTop is 100.
                    nTop = CInt((Application.FormFactory.MDIScaleHeight - nHeight) / 2.0#)
                    nTop = CInt(registry.GetSetting(DynaRegistry.RegistryRootEnum.eCURRENT_USER, "Windows\" & regKey, "WindowTop", CStr(nTop)))
                    nLeft = CInt((Application.FormFactory.MDIScaleWidth - nWidth) / 2.0#)
                    nLeft = CInt(registry.GetSetting(DynaRegistry.RegistryRootEnum.eCURRENT_USER, "Windows\" & regKey, "WindowLeft", CStr(nLeft)))

                Else
                    ' Centers against the primary screen's working area. With Bottom 1040 and
                    ' height 441, the quotient 299.5 rounds through CInt to 300.
                    nTop = CInt((System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Bottom - nHeight) / 2.0#)
                    nLeft = CInt((System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Right - nWidth) / 2.0#)

                    nTop = CInt(registry.GetSetting(DynaRegistry.RegistryRootEnum.eCURRENT_USER, "Windows\" & regKey, "WindowTop", CStr(nTop)))
                    nLeft = CInt(registry.GetSetting(DynaRegistry.RegistryRootEnum.eCURRENT_USER, "Windows\" & regKey, "WindowLeft", CStr(nLeft)))
                End If

                ' The two branches differ only in whether the size is applied before the location.
                If IsSizeChange Then
                    form.Size = New System.Drawing.Size(nWidth, nHeight)
                    form.Location = New System.Drawing.Point(nLeft, nTop)
                Else
                    form.Location = New System.Drawing.Point(nLeft, nTop)
                End If
            End If


            registry = Nothing
        End Sub

        ''' <summary>
        ''' Any border style other than the two sizable ones falls through to the function's default
        ''' of False.
        ''' </summary>
        Private Function FormIsSizable(ByVal form As Form) As Boolean
            Select Case form.FormBorderStyle
                Case Windows.Forms.FormBorderStyle.Sizable, Windows.Forms.FormBorderStyle.SizableToolWindow
                    Return True
            End Select
        End Function

        ' Create an IPermissions object and load its contents
        ' from a string representing it as XML
        <CLSCompliant(False)> Public Shared Function LoadPermissions(ByVal data As String) As EvmeVio.IPermissions
            Dim document As MSXML2.DOMDocument26
            Dim permissions As EvmeVio.IPermissions
            Dim xmlserial As LormeVio.IXMLSerializable

            document = New MSXML2.DOMDocument26
            ' Returns Nothing when the string is not loadable XML. Otherwise the document's first
            ' child, which is the root that SavePermissions writes, is deserialized.
            If document.loadXML(data) Then
                ' A concrete CPermissions is created and then filled through its IXMLSerializable
                ' interface.
                permissions = CType(New RalleRix.CPermissions, EvmeVio.IPermissions)
                xmlserial = CType(permissions, LormeVio.IXMLSerializable)
                xmlserial.XMLDeserialize(CType(document.firstChild, MSXML2.IXMLDOMElement))
                Return permissions
            End If
            Return Nothing
        End Function

        ' Get the GUID for a specific permission type
        Public Shared ReadOnly Property GetPermissionViewGUID() As String
            Get
                ' Each read builds a new CGlobal only to return one of its values.
                Dim globals As New EvmeVio.CGlobal
                Return globals.PERMISSION_VIEW
            End Get
        End Property
        Public Shared ReadOnly Property GetPermissionEditGUID() As String
            Get
                Dim globals As New EvmeVio.CGlobal
                Return globals.PERMISSION_EDIT
            End Get
        End Property

        <CLSCompliant(False)> Public Shared Function SavePermissions(ByVal permissions As EvmeVio.IPermissions) As String
            Dim document As MSXML2.DOMDocument26
            Dim xmlserial As LormeVio.IXMLSerializable

            document = New MSXML2.DOMDocument26
            xmlserial = CType(permissions, LormeVio.IXMLSerializable)
            ' The permissions are serialized into a "Permissions" element that becomes the
            ' document root, and the whole document is returned as text.
            document.appendChild(xmlserial.XMLSerialize(document.createElement("Permissions")))
            Return document.xml
        End Function

    End Class
End Namespace
