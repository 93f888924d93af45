' Holds process-wide culture lists for the translator: a dictionary of supported cultures keyed by
' hexadecimal LCID, the installed cultures, and a lazily built list of listed cultures whose
' add-on passes a license check. The shared constructor fills the first two once.
' GetCopyableCultures builds the third on its first call, and ClearCopyableCultures disposes it so
' that the next call rebuilds it. GetCultureAddonDisplayName reads the dictionary to name a
' resource's language.
Imports RalleRix
Imports Tordezo.Extensibility.Languages
Imports Tordezo.Foundation.Security

Namespace Tordezo.Translator

Public Class Culture

#Region "Manage languages"

#Region "All supported languages"

    Private Shared _staticLanguageDictionary As New Dictionary(Of String, CultureWrapper)

    ''' <summary>
    ''' Returns Nothing when cultures.xml under the framework path fails to load, which makes the
    ''' constructor fall back to the application's own culture list.
    ''' </summary>
    Private Shared Function GetStandardCulture() As VBA.Collection
        Dim oStandardCulture As New CCultures
        If oStandardCulture.LoadFromFile(System.IO.Path.Combine(Tordezo.Foundation.Instances.Application.AppObject.FrameworkPath, "cultures.xml"), False) = True Then
            Return oStandardCulture.GetSupportedCultures
        Else
            Return Nothing
        End If
    End Function

    Shared Sub New()
        Try
            Dim oStandardCultures As VBA.Collection = Culture.GetStandardCulture()

            If oStandardCultures Is Nothing Then
                oStandardCultures = Tordezo.Foundation.Instances.Application.Languages.Cultures.GetSupportedCultures()
            End If

            For Each oCulture As LormeVio.ICulture In oStandardCultures
                ' When LCIDHex keys repeat, the first culture seen is kept.
                If _staticLanguageDictionary.ContainsKey(oCulture.LCIDHex) = False Then
                    _staticLanguageDictionary.Add(oCulture.LCIDHex, New CultureWrapper(oCulture))
                End If
            Next

            ' Any exception in this constructor is swallowed, so after a failure the dictionary
            ' may be partial, and if the failure came before this line, InstalledCultures returns
            ' Nothing.
            _installedCultureList = New List(Of LormeVio.ICulture)
            For Each oCulture As LormeVio.ICulture In Tordezo.Foundation.Instances.Application.Languages.GetInstalledLanguages(False)
                _installedCultureList.Add(oCulture)
            Next
        Catch ex As Exception
        Finally
        End Try
    End Sub

    Private Shared _installedCultureList As List(Of LormeVio.ICulture)
    Public Shared ReadOnly Property InstalledCultures() As List(Of LormeVio.ICulture)
        Get
            Return _installedCultureList
        End Get
    End Property

#End Region ' List of Cultures

#Region "List of copyable cultures"

    Private Shared _copyableCultures As List(Of CultureWrapper)

    Public Shared Function GetCopyableCultures() As List(Of CultureWrapper)

        ' An empty list is cached too, so the culture node list is not queried again until
        ' ClearCopyableCultures runs.
        If _copyableCultures Is Nothing Then
            Dim oNodes As MSXML2.IXMLDOMNodeList = Tordezo.Foundation.Instances.Application.Languages.ResourcesHelper.InstalledCulturesHelper.GetCulturesList
            _copyableCultures = New List(Of CultureWrapper)

            If (oNodes Is Nothing) OrElse (oNodes.length <= 0) Then
                Return _copyableCultures
            End If

            Dim oCultures As RalleRix.CCultures = Tordezo.Foundation.Instances.Application.Languages.Cultures
            For Each oIXMLNode As MSXML2.IXMLDOMElement In oNodes
                Dim aDate As Object = oIXMLNode.getAttribute("AddonLicenseType")
                Dim lcid As String = oIXMLNode.getAttribute("LCID-Hex")
                Dim name As String = oIXMLNode.getAttribute("AddonId")

                ' A node is skipped unless its AddonLicenseType attribute is a string whose
                ' DecryptLicenseType result passes IsCopyableCultureAddon.
                If ((aDate IsNot Nothing) AndAlso TypeOf (aDate) Is String) = False OrElse Not Culture.IsCopyableCultureAddon(lcid, name, AddonHelper.DecryptLicenseType(aDate)) Then
                    Continue For
                End If

                Dim oCulture As LormeVio.ICulture = Nothing

                oCulture = oCultures.Item(oCultures.GetCultureKey(lcid, name))

                If oCulture Is Nothing Then
                    Continue For
                End If
                _copyableCultures.Add(New CultureWrapper(oCulture))
            Next oIXMLNode
        End If

        Return _copyableCultures
    End Function

    ''' <summary>
    ''' Releases the COM culture behind each cached wrapper and drops the cache, so wrappers handed
    ''' out earlier can no longer be used.
    ''' </summary>
    Friend Shared Sub ClearCopyableCultures()
        If _copyableCultures IsNot Nothing Then
            For Each oCulture As CultureWrapper In _copyableCultures
                oCulture.Dispose()
            Next
            _copyableCultures.Clear()
            _copyableCultures = Nothing
        End If
    End Sub

    Private Shared _devCode As String

    Private Shared Function IsCopyableCultureAddon(ByVal lcid As String, ByVal id As String, ByVal licenseFingerprint As String) As Boolean
        ' The developer code is fetched once; while it stays Nothing, the fetch repeats on every
        ' call.
        If _devCode Is Nothing Then
            Dim sCustomerCode As String = String.Empty
            Dim sDevCode As String = String.Empty
            LicensingHelper.GetDeveloperData(_devCode, sDevCode)
        End If

        ' The fingerprint must split on '@' into exactly two parts. For example, with _devCode
        ' 'abc', '3@ABC' passes by the case-insensitive code match, '2@XYZ' and '0@XYZ' pass by
        ' type, '1@XYZ' fails, and text without '@' fails. A non-numeric first part that misses
        ' the code match makes Convert.ToInt32 throw FormatException, which GetCopyableCultures
        ' does not catch.
        If String.IsNullOrEmpty(licenseFingerprint) = False Then
            Dim data() As String = licenseFingerprint.Split("@"c)
            If data.Length = 2 Then
                If String.IsNullOrEmpty(data(0)) = False AndAlso [String].Compare(data(1), _devCode, True) = 0 Then
                    Return True
                Else

                    If String.IsNullOrEmpty(data(0)) = False Then
                        Dim licenseType As Integer = Convert.ToInt32(data(0))
                        If licenseType = 0 OrElse licenseType = 2 Then
                            Return True
                        End If
                    End If
                End If
            End If
        End If

        Return False
    End Function

#End Region ' List of copyable cultures

    ''' <summary>
    ''' Returns the shared dictionary itself, so any change a caller makes is seen by every later
    ''' lookup.
    ''' </summary>
    Public Shared Function SupportedCulturesDictionary() As Dictionary(Of String, CultureWrapper)
        Return _staticLanguageDictionary
    End Function

    Public Shared Function GetCultureAddonDisplayName(ByVal resource As LanguageInterface) As String
        Dim sLcid As String = resource.Language.Lcid
        Dim oCultureWrapper As CultureWrapper = Nothing
        If String.IsNullOrEmpty(sLcid) = False Then
            ' The lookup is exact and case-sensitive, so the resource's Lcid must match the
            ' LCIDHex text used as the key. An empty Lcid gives the unspecified-language text
            ' instead.
            If _staticLanguageDictionary.TryGetValue(sLcid, oCultureWrapper) = False Then
                Return Lang.GetText(Lang.NotSupportedLanguage)
            End If
            Return oCultureWrapper.Culture.DisplayName
        End If
        Return Lang.GetText(Lang.UnspecifiedLanguage)
    End Function

#End Region 'Manage languages

End Class
End Namespace
