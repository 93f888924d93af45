Imports Tordezo.Accounting.Addins.Common
Imports Tordezo.Accounting.Foundation
Imports Microsoft.Office.Core
Imports Tordezo.Accounting.Foundation.Instances

' Class that handles toolbar creation, setting button states, and influencing them.
Partial Friend Class CompanyToolBarHandler
    Implements IDisposable

    ' Instance of a linked object to keep a state of a connection.
    Private m_ConnectionManager As ConnectionManager

    ' Instances of toolbar buttons that are regulated by this class.
    Private m_OpenCompany As CommandBarButton
    Private m_CloseCompany As CommandBarButton
    Private m_AttachOptionButton As Microsoft.Office.Core.CommandBarButton
    Private m_ActionWizardButton As Microsoft.Office.Core.CommandBarButton
    Private m_AboutButton As Microsoft.Office.Core.CommandBarButton

    ''' <summary>
    ''' The connection manager is owned by the caller; Dispose only drops this reference.
    ''' </summary>
    Public Sub New(ByVal connectionManager As ConnectionManager)
        m_ConnectionManager = connectionManager
    End Sub

    ' Called when a user tries to open a company using 'NewCompany Toolbar button.
    Private Sub m_OpenCompany_Click(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean)
        Try
            m_ConnectionManager.Connect(True, True)
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
        End Try
    End Sub

    ' Called when a user tries to terminate a connection with a company.
    Private Sub m_CloseCompany_Click(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean)
        Try
            m_ConnectionManager.Disconnect(False)
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
        End Try
    End Sub

    ' Called when a user tries to choose which fields will get attachements.
    Private Sub m_AttachOptionButton_Click(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean)
        Try
            ' Exclusions are saved only when the user presses OK in this dialog; Cancel leaves
            ' them unchanged.
            Using frmAttachement As Attachement = New Attachement
                frmAttachement.ShowDialog()
            End Using
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
        End Try

    End Sub

    ' Called when a user tries to open wizards list box to select generate attach actions.
    Private Sub m_ActionWizardButton_Click(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean)
        Try
            Dim dynaHandle As TordezoHandler
            dynaHandle = New TordezoHandler
            dynaHandle.ShowActionWizard()
            ' The shared AttachCommon.m_clsDataObjOutlooks is cleared once ShowActionWizard
            ' returns, so it is not kept between wizard runs.
            dynaHandle = Nothing
            AttachCommon.m_clsDataObjOutlooks = Nothing
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
        End Try
    End Sub

    Private Sub m_AboutButton_Click(ByVal Ctrl As Microsoft.Office.Core.CommandBarButton, ByRef CancelDefault As Boolean)
        Try
            ' A new About is built on each click, so it shows the connection state at that moment.
            Using frmAbout As About = New About
                frmAbout.ShowDialog()
            End Using
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
        End Try
    End Sub

    ' Set state of 'Open company' and 'Close company' buttons based on a state of a company this application is linked to.
    Private Sub SetCompanyButtonsState()
        Try
            ' Button states change only once all four buttons exist; until then they are left
            ' alone. The About button is never changed here.
            If Not m_OpenCompany Is Nothing And _
               Not m_CloseCompany Is Nothing And _
               Not m_AttachOptionButton Is Nothing And _
               Not m_ActionWizardButton Is Nothing Then
                ' Open company is available only while disconnected; the other three buttons only
                ' while connected.
                If m_ConnectionManager.Connected() Then
                    m_OpenCompany.Enabled = False
                    m_CloseCompany.Enabled = True
                    m_AttachOptionButton.Enabled = True
                    m_ActionWizardButton.Enabled = True
                Else
                    m_OpenCompany.Enabled = True
                    m_CloseCompany.Enabled = False
                    m_AttachOptionButton.Enabled = False
                    m_ActionWizardButton.Enabled = False
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
        End Try
    End Sub

    ' RAII disposing of member objects.
    Public Sub Dispose() Implements IDisposable.Dispose
        m_ConnectionManager = Nothing
    End Sub

    ''' <summary>
    ''' Called when the database state changes, so the buttons follow the connection.
    ''' </summary>
    Public Sub OnDatabaseStateChange()
        SetCompanyButtonsState()
    End Sub

    Public Sub OnInitializeToolbar(ByVal commandBar As CommandBar)
        InitCompanyButtons(commandBar)
    End Sub
    
End Class
