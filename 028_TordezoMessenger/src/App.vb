Imports Tordezo.Core

''' <summary>
''' Only holds the entry point; the private constructor keeps it from being instantiated.
''' </summary>
Public NotInheritable Class App

    ' Constants
    Public Const MessageHeaderTimeDelay As Integer = 120

#Region "Enumerations"

    Public Enum MessageType
        FromUser
        ToUser
    End Enum

#End Region

#Region "Constructors"

    Private Sub New()
    End Sub

#End Region

#Region " Methods "

    <STAThread()> _
    Public Shared Sub Main()
        Dim bQuit As Boolean

        System.Windows.Forms.Application.EnableVisualStyles()

        ' The edition flags are combined with Or, so the process counts as both Messenger and
        ' Professional.
        Tordezo.Foundation.Instances.Application.Edition = Editions.Messenger Or Editions.Professional

        ' Retrieve the application directory from the command line and 
        ' verify that it was correctly set.
        Dim strDirectory As String = GetAppFolder()
        ' An empty folder means the shortcut passed no arguments, so there is nowhere to load
        ' the configuration from.
        If strDirectory = String.Empty Then
            MessageBox.Show("No working directory was specified. This application cannot be launched on its own. Please use the appropriate shortcut." & _
                Environment.NewLine & Environment.NewLine & "Aucun répertoire de travail n'a été spécifié. Cette application ne peut être démarrée séparément.  Veuillez utiliser le raccourci approprié.", Tordezo.Foundation.Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Initialize the framework and load the application
        ' configuration
        If Tordezo.Foundation.Instances.Application.InitFramework() Then
            If Not Tordezo.Foundation.Instances.Application.LoadConfig(strDirectory) Then
                MessageBox.Show(Tordezo.Foundation.Instances.Resources.GetText(553, "Common"), Tordezo.Foundation.Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        Else
            ' If framework initialisation fails, the program ends without showing a message
            ' here.
            Exit Sub
        End If

        ' Validate the licensing.
        If ((Environment.OSVersion.Platform = PlatformID.Win32NT) And (Environment.OSVersion.Version.Major >= 5)) Then
            Dim bLicensed As Boolean = Tordezo.Foundation.Instances.Application.LicensingHelper.LoadLicenses(False, False)
            ' The licence is rechecked after each activation. The loop ends once licensed, or
            ' when the user declines or activation fails.
            Do
                bLicensed = Tordezo.Foundation.Instances.Application.Licensing.IsFullyLicensed(Tordezo.Foundation.Instances.Application.ProductGUID)
                If Not bLicensed Then
                    ' Well, there is no valid license on this computer. Ask for
                    ' a new one
                    If (MessageBox.Show(Tordezo.Foundation.Instances.Resources.GetText(50, "Common"), Tordezo.Foundation.Instances.Application.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes) Then
                        If (Tordezo.Foundation.Instances.Application.LicensingHelper.ActivateProduct("") = False) Then
                            bQuit = True
                        End If
                    Else
                        bQuit = True
                    End If
                End If
            Loop Until bLicensed Or bQuit

            ' Only start the application when a license could be found / obtained
            If bLicensed Then
                ' Blocks until the main window closes.
                System.Windows.Forms.Application.Run(New Main())
            End If
        Else
            ' We could not validate the version of the OS and most probably
            ' did not validate the license
            MessageBox.Show(Tordezo.Foundation.Instances.Resources.GetText(51, "Common"), Tordezo.Foundation.Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Everything after the executable path is rejoined with spaces, so a path split at its
    ''' spaces comes back whole: "C:\My" and "Apps" give "C:\My Apps". With no arguments the
    ''' count is 0 and the result is empty.
    ''' </summary>
    Private Shared Function GetAppFolder() As String
        Dim args() As String = System.Environment.GetCommandLineArgs()
        Return String.Join(" ", args, 1, args.Length - 1)
    End Function

#End Region

End Class
