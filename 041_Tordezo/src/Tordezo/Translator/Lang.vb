' Gathers the text ids of the translator's messages and returns their text from the shared
' Resources object under the Common project, optionally formatted with arguments. The Resources
' instance is fetched once and reused by every GetText overload.
Imports Tordezo.Core
Imports System.Globalization
Imports System
Imports Tordezo.Foundation

Namespace Tordezo.Translator
Public NotInheritable Class Lang
    ''' <summary>
    ''' This project name is passed with every id, so these ids are looked up only among the Common
    ''' project's texts.
    ''' </summary>
    Public Const Project As String = "Common"

#Region "Common Messages"
    ''' <summary>
    ''' Each constant is an integer id into the Common project's texts, not the text itself; callers
    ''' pass it to GetText.
    ''' </summary>
    Public Const MustProvideName As Integer = 638
    Public Const MustProvideSummary As Integer = 639
    Public Const MustProvideLanguage As Integer = 640
    Public Const MustProvideAuthor As Integer = 641
    Public Const MustProvideWebsite As Integer = 642
    Public Const MustProvideDescription As Integer = 643

    ''' <summary>
    ''' Ids are not ordered by region or meaning, so check existing values before adding one rather
    ''' than taking the number after a neighbour. OfX and OfXFiltered, for instance, are 650 and
    ''' 722.
    ''' </summary>
    Public Const OfX As Integer = 650
    Public Const OfXFiltered As Integer = 722
    Public Const TextExceedsMaximumLength As Integer = 657
    Public Const Translation As Integer = 706

    Public Const EmptyResourcesPublishAnyway As Integer = 712
    Public Const EmptyResourcePublishAnyway As Integer = 713

    Public Const MustIdentifyShortcutKey As Integer = 716
    Public Const MustIdentifySubmenus As Integer = 717
    Public Const MustIdentifyParameters As Integer = 718
    Public Const MustIdentifyNewLines As Integer = 719

    Public Const FilterLabel As Integer = 720
    Public Const NoResourceContainsText As Integer = 721

#End Region ' Common Messages

#Region "Translator Dialog Messages"
    ''' <summary>
    ''' The region only groups names. Several ids here, such as SourceLabel and
    ''' WelcomeOpenCompanyTitleLabel, lie below the 1100-and-above range that most others in it use.
    ''' </summary>
    Public Const WelcomeDescriptionLabel As Integer = 1103
    Public Const LanguageAddonLabel As Integer = 1111
    Public Const PersonalizedLanguageLabel As Integer = 1112

    Public Const EmptyEntryStatus As Integer = 1113
    Public Const RevisedEntryStatus As Integer = 1114

    Public Const SourceTextModifiedOneEntry As Integer = 1115
    Public Const SourceTextModifiedXEntries As Integer = 1116

    Public Const ApplingDLRSucceed As Integer = 1120
    Public Const ApplingDLRFailed As Integer = 1121

    Public Const RemoveFilter As Integer = 1122

    Public Const SourceFiltered As Integer = 1123
    Public Const TranslationFiltered As Integer = 1124

    Public Const SourceLabel As Integer = 723
    Public Const TranslationLabel As Integer = 630

    Public Const DLRConversionFail As Integer = 1125
    Public Const SaveModifications As Integer = 1126
    Public Const NoTextCriteria As Integer = 1127
    Public Const EmptyList As Integer = 1128
    Public Const NTextModified As Integer = 1129
    Public Const NoTextFilter As Integer = 1130
    ''' <summary>
    ''' NotSupportedLanguage and UnspecifiedLanguage give the texts that
    ''' Culture.GetCultureAddonDisplayName returns when an LCID is unknown or empty.
    ''' </summary>
    Public Const NotSupportedLanguage As Integer = 1131
    Public Const UnspecifiedLanguage As Integer = 1132
    Public Const SpecifyDLRFilename As Integer = 1154
    Public Const SpecifyAddonShortName As Integer = 1155

    Public Const ChooseTemplateLanguage As Integer = 1168

    Public Const EnterAddonProperties As Integer = 1187

    Public Const PleaseWait As Integer = 1184

    Public Const UseDLRNow As Integer = 1188

    Public Const YouAreConnectedTo As Integer = 1197

    Public Const WelcomeTranslatorActionLabel As Integer = 1102

    Public Const WelcomeOpenCompanyTitleLabel As Integer = 413
    Public Const WelcomeOpenCompanyDescriptionLabel As Integer = 1198

    Public Const WelcomeLangTitleLabel As Integer = 1199
    Public Const WelcomeLangDescriptionLabel As Integer = 1200

    Public Const WelcomeCreateResourceTitleLabel As Integer = 1226
    Public Const WelcomeCreateResourceTitleDescription As Integer = 1227

    Public Const WelcomeCreateAddonTitleLabel As Integer = 1228
    Public Const WelcomeCreateAddonDescriptionLabel As Integer = 1229

    Public Const WelcomeModifyResourceTitleLabel As Integer = 1230
    Public Const WelcomeModifyResourceDescriptionLabel As Integer = 1231

    Public Const CannotPublishAddonEmptyProperty As Integer = 1233

    Public Const FileShouldBePluginNotDLR As Integer = 1234
    Public Const FileShouldBePlugin As Integer = 1235

    Public Const NeedDevelopperLicense As Integer = 1236

    Public Const ApplyDLRNow As Integer = 1204
    Public Const ApplyAddonNow As Integer = 1203
    Public Const RemoveDLR As Integer = 1237
    Public Const RemoveDLRSuccess As Integer = 1238
    Public Const RemoveDLRFailed As Integer = 1239

    Public Const MessageProcess As Integer = 1254
    Public Const MessageDone As Integer = 1255
    Public Const MessagePleaseWait As Integer = 1256

    Public Const OverwriteFile As Integer = 1265

#End Region 'Translator Dialog Messages

    Private Shared _resources As Core.Resources
    Public Shared ReadOnly Property Resources() As Core.Resources
        Get
            ' Cached on first read, so a later change to Instances.Resources is not picked up
            ' here.
            If _resources Is Nothing Then
                _resources = Instances.Resources
            End If
            Return _resources
        End Get
    End Property

#Region "Lang.GetText"

    ''' <summary>
    ''' Returns the raw text without formatting, so any braces in it are left as they are.
    ''' </summary>
    Public Shared Function GetText(ByVal id As Integer) As String
        Return Resources.GetText(id, Project)
    End Function
    Public Shared Function GetText(ByVal id As Integer, ByVal arg0 As Object) As String
        ' Placeholders in the text are filled with String.Format under the invariant culture, so
        ' numbers and dates format the same in every UI language. For example, a text '{0} of {1}'
        ' with 3 and 10 gives '3 of 10'. A placeholder index beyond the supplied arguments throws
        ' FormatException.
        Return String.Format(CultureInfo.InvariantCulture, Resources.GetText(id, Project), arg0)
    End Function
    Public Shared Function GetText(ByVal id As Integer, ByVal arg0 As Object, ByVal arg1 As Object) As String
        Return String.Format(CultureInfo.InvariantCulture, Resources.GetText(id, Project), arg0, arg1)
    End Function
    Public Shared Function GetText(ByVal id As Integer, ByVal arg0 As Object, ByVal arg1 As Object, ByVal arg2 As Object) As String
        Return String.Format(CultureInfo.InvariantCulture, Resources.GetText(id, Project), arg0, arg1, arg2)
    End Function
    Public Shared Function GetText(ByVal id As Integer, ByVal ParamArray args As Object()) As String
        ' Takes any number of arguments, and the array fills placeholders {0} onward in order.
        Return String.Format(CultureInfo.InvariantCulture, Resources.GetText(id, Project), args)
    End Function

#End Region

End Class
End Namespace
