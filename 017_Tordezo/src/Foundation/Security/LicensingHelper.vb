Imports System.Windows.Forms

Namespace Foundation.Security
    ''' <summary>
    ''' The developer licence checks of the tools, through the framework's licensing helper.
    ''' </summary>
    Public NotInheritable Class LicensingHelper

        Private Sub New()
        End Sub

        ''' <summary>
        ''' Fills the developer code and prefix of the licensed developer. False when no developer
        ''' licence is installed; the values are then left empty.
        ''' </summary>
        Public Shared Function GetDeveloperData(ByRef devCode As String, ByRef devPrefix As String) As Boolean
            Dim helper As RalleRix.CLicensingHelper = Instances.Application.LicensingHelper
            Dim code As String = String.Empty
            Dim prefix As String = String.Empty
            If helper.GetSynergyDeveloperData(code) AndAlso helper.GetSynergyDeveloperPrefix(prefix) Then
                devCode = code
                devPrefix = prefix
                Return True
            End If
            Return False
        End Function

        ''' <summary>
        ''' True when a developer licence is installed. Otherwise False, after telling the user
        ''' when showMessage is set.
        ''' </summary>
        Public Shared Function CheckLicenses(Optional ByVal showMessage As Boolean = True) As Boolean
            Dim devCode As String = String.Empty
            Dim devPrefix As String = String.Empty
            If GetDeveloperData(devCode, devPrefix) Then
                Return True
            End If
            If showMessage Then
                Instances.Application.ShowMessage(Instances.Resources.GetText(Tordezo.Core.Lang.YouDoNotHaveRequiredLicense, Tordezo.Core.Lang.Project), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            Return False
        End Function

    End Class
End Namespace
