' Shows a modal dialog whose embedded web browser drives publishing of an add-on. On load, a
' Publishing.Helper becomes the page's scripting object and navigates for the add-on. When it
' raises RequestFileName, the handler warns about entries without text and then gets the target
' file name through the delegate given to Display.
Imports Tordezo.Extensibility.Languages
Imports Tordezo.Foundation
Imports System.Windows.Forms
Imports Tordezo.Extensibility.Languages.Publishing

Namespace Tordezo.Translator
Public Class PublishAddon
    Private _addon As Addon

    ''' <summary>
    ''' Supplied by the caller of Display and used only when the page asks for a file name.
    ''' </summary>
    Dim _askToSaveDelegate As TranslatorMain.AskToSaveOnDirtySate

#Region "Displaying"

    Friend Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Display must set _addon before the dialog loads, because the Load handler navigates with it;
    ''' the function returns True however the dialog is closed.
    ''' </summary>
    Public Function Display(ByVal addon As Addon, ByVal askToSave As TranslatorMain.AskToSaveOnDirtySate) As Boolean

        _addon = addon
        _askToSaveDelegate = askToSave

        Me.ShowDialog()

        Return True
    End Function

#End Region

#Region "Page Loading"

    Private Sub HandlePublishAddonLoad(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' The helper is built with the browser and becomes its ObjectForScripting, which lets the
        ' hosted page call into it.
        Me.webBrowser.ObjectForScripting = New Publishing.Helper(Me.webBrowser)

        With DirectCast(Me.webBrowser.ObjectForScripting, Publishing.Helper)
            AddHandler .RequestFileName, AddressOf HandleRequestFileName

            .Navigate(Me._addon)
        End With

        Utils.Win32Helper.SetForegroundWindow(Me.Handle)

    End Sub


#End Region

#Region "FileSave"

    ' Handle AskToSaveFile Events
    Private Sub HandleRequestFileName(ByVal sender As Object, ByVal e As FileNameEventArgs)

        ' can we early exit ?
        Dim NonNeutralEntriesCount As Integer = _addon.Language.Entries.Count - _addon.Language.WorkProgress.Count(WorkProgessCountInfo.CountOfNotEmptyEntries)
        ' Total entries minus non-empty ones gives the count without text: for example, 10 entries
        ' with 7 filled gives 3, and the plural warning shows 3. Answering No cancels the request.
        If NonNeutralEntriesCount > 1 Then
            e.Cancel = (Instances.Application.ShowMessage(String.Format(Lang.GetText(Lang.EmptyResourcesPublishAnyway), NonNeutralEntriesCount), Instances.Application.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No)
        End If
        ' A single empty entry gets the singular warning instead.
        If NonNeutralEntriesCount = 1 Then
            e.Cancel = (Instances.Application.ShowMessage(Lang.GetText(Lang.EmptyResourcePublishAnyway), Instances.Application.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No)
        End If
        If e.Cancel Then
            Exit Sub
        End If

        Dim validFile As Boolean
        Dim filename As String
        ' Both locals are read back after the delegate runs: a False validFile cancels the
        ' request, and the file name goes to the event args unchanged.
        _askToSaveDelegate.Invoke(validFile, filename)
        e.Cancel = Not validFile
        e.Filename = filename
    End Sub

#End Region

End Class
End Namespace
