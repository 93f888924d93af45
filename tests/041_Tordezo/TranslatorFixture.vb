Imports System.IO

''' <summary>
''' Starts the SQL Server stand-in on a free port with a new database file, makes a working folder
''' whose configuration names it, puts English (with the editor's status texts) in the framework's
''' language folder and installs two languages in the user resources folder: English, the
''' translation source, and French, a copyable add-on, each a resource file with its add-on id
''' listed in usercultures.xml. Then the Translator's start: framework, configuration, company database, the
''' progress windows' texts.
''' </summary>
Public NotInheritable Class TranslatorFixture
    Implements IDisposable

    Public Const English As String = "<language schemaVersion=""2"" lcid=""0409"" guid=""{EN}""><project name=""Common"" count=""4""><entry id=""1"" ver=""1"">&amp;File/Open {0}&#13;&#10;now</entry><entry id=""3"" ver=""1"">Save</entry><entry id=""1113"" ver=""1"">{0} % empty</entry><entry id=""1114"" ver=""1"">{0} % revised</entry></project></language>"
    Public Const French As String = "<language schemaVersion=""2"" lcid=""040C"" guid=""{FR}""><project name=""Common"" count=""2""><entry id=""1"">&amp;Fichier/Ouvrir {0}&#13;&#10;maintenant</entry><entry id=""656"">Traducteur Tordezo</entry></project></language>"

    Private ReadOnly _standIns As New StandInServer()
    Private ReadOnly _english As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Languages", "test-en.xml")
    Private ReadOnly _languages As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Tordezo", "Languages")

    Public Sub New()
        File.WriteAllText(_english, English)
        Directory.CreateDirectory(Path.Combine(_languages, "resource"))
        File.WriteAllText(Path.Combine(_languages, "usercultures.xml"), "<data><Culture LCID-Hex=""0409"" AddonId=""{EN}"" Name=""en-US"" EnglishName=""English"" DisplayName=""English""/><Culture LCID-Hex=""040C"" AddonId=""{FR}"" Name=""fr-CA"" EnglishName=""French"" DisplayName=""Français"" AddonLicenseType=""" & Tordezo.Extensibility.Languages.AddonHelper.EncryptLicenseType("0@") & """/></data>")
        File.WriteAllText(Path.Combine(_languages, "resource", "{EN}.xml"), English)
        File.WriteAllText(Path.Combine(_languages, "resource", "{FR}.xml"), French)
        Dim app As Tordezo.Core.Application = Tordezo.Foundation.Instances.Application
        app.Edition = Tordezo.Core.Editions.Translator
        If Not app.InitFramework() OrElse Not app.LoadConfig(_standIns.WorkFolder) OrElse Not app.Database.OpenLastDatabase() Then
            Throw New InvalidOperationException("The framework did not start.")
        End If
        Tordezo.Common.Components.TaskRunner.SetDefaultTexts(Tordezo.Translator.Lang.GetText(1254), Tordezo.Translator.Lang.GetText(1255), Tordezo.Translator.Lang.GetText(1256))
        Tordezo.Common.Components.TaskRunnerProgressForm.SetDefaultTexts(Tordezo.Translator.Lang.GetText(2), Tordezo.Translator.Lang.GetText(1271))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Tordezo.Foundation.Instances.Application.Database.CloseDatabase()
        _standIns.Dispose()
        File.Delete(_english)
        Directory.Delete(_languages, True)
    End Sub
End Class
