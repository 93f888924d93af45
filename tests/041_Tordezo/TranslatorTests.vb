Imports System.Reflection
Imports System.Windows.Forms
Imports Tordezo.Extensibility.Languages
Imports Tordezo.Foundation
Imports Tordezo.Translator
Imports Xunit

''' <summary>
''' The company's personalized language (DLR), as the welcome wizard creates it and the editor
''' works on it, on the framework and SQL Server stand-ins. Run under xvfb-run.
''' </summary>
Public Class TranslatorTests
    Implements IClassFixture(Of TranslatorFixture)

    Private Const Any As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public

    Public Sub New(ByVal fixture As TranslatorFixture)
        ' A message box the editor shows is closed at once, as its user would with OK.
        AddHandler System.Windows.Forms.Application.Idle, AddressOf CloseMessageBoxes
    End Sub

    Private Shared Sub CloseMessageBoxes(ByVal sender As Object, ByVal e As EventArgs)
        For Each box As Form In System.Windows.Forms.Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
            box.Close()
        Next
    End Sub

    ''' <summary>The editor's control of that name.</summary>
    Private Shared Function Item(Of T As Control)(ByVal main As TranslatorMain, ByVal name As String) As T
        Return DirectCast(main.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>Types the translation and gives the warnings the editor then shows.</summary>
    Private Shared Function Warns(ByVal main As TranslatorMain, ByVal text As String) As Integer()
        Item(Of TextBox)(main, "TranslationEditBox").Text = text
        Dim notifier As Object = GetType(TranslatorMain).GetField("_notifier", Any).GetValue(main)
        Dim contains As MethodInfo = notifier.GetType().GetMethod("ContainsMessage", Any)
        Return {657, 716, 717, 718, 719}.Where(Function(id) CBool(contains.Invoke(notifier, New Object() {id}))).ToArray()
    End Function

    ''' <summary>
    ''' The DLR of the company starts from the French culture, its first text is edited and
    ''' accepted in the editor, applied to the company database, read back from it, and removed.
    ''' </summary>
    <Fact>
    Public Sub CompanyLanguageIsCreatedEditedAppliedAndRemoved()
        Dim resource As New LanguageResource(Instances.Application.Languages.Cultures("040C"))
        resource.Language.Deserialize()
        Using main As New TranslatorMain(resource)
            main.Show()
            Assert.Equal("&File/Open {0}" & vbCrLf & "now", Item(Of TextBox)(main, "SourceEditBox").Text)
            Assert.Equal("&Fichier/Ouvrir {0}" & vbCrLf & "maintenant", Item(Of TextBox)(main, "TranslationEditBox").Text)

            Item(Of TextBox)(main, "TranslationEditBox").Text = "&Fichier/Ouvrir {0}" & vbCrLf & "tout de suite"
            Item(Of Button)(main, "AcceptTranslationButton").PerformClick()
            Assert.Equal("&Fichier/Ouvrir {0}" & vbCrLf & "tout de suite", resource.Language.Entries(0).Text)
            Assert.True(CBool(GetType(TranslatorMain).GetMethod("ApplyDLRChanges", Any).Invoke(main, Nothing)))
        End Using

        Dim stored As New LanguageResource()
        stored.Language.Deserialize()
        Assert.Equal(resource.Guid, stored.Guid)
        Assert.Equal("&Fichier/Ouvrir {0}" & vbCrLf & "tout de suite", stored.Language.Entries(0).Text)

        stored.Remove()
        Assert.Throws(Of Exception)(Function() New LanguageResource())
    End Sub

    ''' <summary>
    ''' The translation keeps the source's counts of &amp;, / and {n} and its line breaks, and stays
    ''' within 130 % of the longest text of the installed cultures; each fault shows its warning.
    ''' </summary>
    <Fact>
    Public Sub TranslationIsCheckedAgainstTheSource()
        Dim resource As New LanguageResource(Instances.Application.Languages.Cultures("040C"))
        resource.Language.Deserialize()
        Using main As New TranslatorMain(resource)
            Assert.Empty(Warns(main, "&Fichier/Ouvrir {0}" & vbCrLf & "a"))
            Assert.Equal({716}, Warns(main, "Fichier/Ouvrir {0}" & vbCrLf & "a"))
            Assert.Equal({717}, Warns(main, "&Fichier Ouvrir {0}" & vbCrLf & "a"))
            Assert.Equal({718}, Warns(main, "&Fichier/Ouvrir" & vbCrLf & "a"))
            Assert.Equal({719}, Warns(main, "&Fichier/Ouvrir {0} a"))
            Assert.Equal({657}, Warns(main, "&Fichier/Ouvrir {0}" & vbCrLf & "maintenant, tout de suite"))
        End Using
    End Sub
End Class
