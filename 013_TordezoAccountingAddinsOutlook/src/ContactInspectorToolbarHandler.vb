' Base for contact inspector toolbars. It keeps the inspector's current item as a ContactItem,
' builds the command bar during construction, and turns the item's Close event into the base
' OnClose call. The contact is released after the base disposal.
Imports Microsoft.Office.Core


Friend MustInherit Class ContactInspectorToolbarHandler
    Inherits InspectorToolbarHandler

#Region "Private Declarations"
    ''' <summary>
    ''' Held WithEvents so that m_ContactItem_Close receives the item's Close event.
    ''' </summary>
    Private WithEvents m_ContactItem As Microsoft.Office.Interop.Outlook.ContactItem
#End Region

#Region "Constructors"
    Protected Sub New(ByVal inspector As Microsoft.Office.Interop.Outlook.Inspector, ByVal connectionManager As ConnectionManager)
        MyBase.New(inspector, connectionManager)

        Try
            ' If the current item is not a ContactItem, the cast throws, the error is shown and
            ' InitializeCommandBar is skipped.
            m_ContactItem = inspector.CurrentItem
            ' Initialize New Toolbar
            InitializeCommandBar(ActiveInspector.CommandBars)

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.ApplicationModal Or MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
        End Try

    End Sub

#End Region

#Region "Obtain Active Contact"
    Protected ReadOnly Property ActiveContact() As Microsoft.Office.Interop.Outlook.ContactItem
        Get
            Return m_ContactItem
        End Get
    End Property
#End Region

#Region "Dispose Overrides"
    Public Overrides Sub Dispose()
        MyBase.Dispose()
        ' Destroy Contact Item
        AddInCommon.DisposeObject(m_ContactItem)
    End Sub
#End Region

#Region "Private Control Events"
    Private Sub m_ContactItem_Close(ByRef Cancel As Boolean) Handles m_ContactItem.Close
        AddInCommon.WriteToTrace("ContactToolbarHandler::m_ContactItem_Close", Me.InstanceGuid.ToString)

        MyBase.OnClose()
    End Sub
#End Region

End Class
