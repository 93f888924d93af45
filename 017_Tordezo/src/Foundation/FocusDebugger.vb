Imports System.Windows.Forms


Namespace Foundation
    ''' <summary>
    ''' Writes the name of the focused control into the form's title. Nothing holds this instance
    ''' except the Enter handlers attached below, so it stays alive as long as the hooked controls
    ''' do.
    ''' </summary>
    Public Class FocusDebugger

        ''' ----------------------------------------------------------------------------
        ''' <summary>
        '''   Hooks the specified form.
        ''' </summary>
        ''' <param name="form">
        '''   The form.
        ''' </param>
        ''' ----------------------------------------------------------------------------
        Public Shared Sub HookThis(ByVal form As Form)
            ' Hooking the same form twice attaches a second set of handlers; both write the same
            ' title.
            Dim debugger As New FocusDebugger()
            debugger.HookEnterEvent(form)
        End Sub


        Private _form As Form

        ''' ----------------------------------------------------------------------------
        ''' <summary>
        '''   Hooks the enter-events of the specified form's contained controls.
        ''' </summary>
        ''' <param name="form">
        '''   The form.
        ''' </param>
        ''' ----------------------------------------------------------------------------
        Private Sub HookEnterEvent(ByVal form As Form)
            _form = form
            ' The current control's Enter has already fired before hooking, so show it now.
            ' Otherwise the title stays unchanged until a control is entered.
            If _form.ActiveControl IsNot Nothing Then
                SetText(_form.ActiveControl)
            End If
            HookEnterEvent(_form.Controls)
        End Sub


        ''' ----------------------------------------------------------------------------
        ''' <summary>
        '''   Hooks the enter-events of the specified list of controls.
        ''' </summary>
        ''' <param name="controls">
        '''   The list of Control objects on which the enter-events will be hooked.
        ''' </param>
        ''' ----------------------------------------------------------------------------
        Private Sub HookEnterEvent( _
            ByVal controls As Control.ControlCollection)
            ' Only controls present at hook time are covered; controls added later never update
            ' the title. Containers are hooked along with their children, so a container's own
            ' Enter also rewrites the title.
            For Each c As Control In controls
                AddHandler c.Enter, AddressOf c_Enter
                HookEnterEvent(c.Controls)
            Next
        End Sub


        ''' ----------------------------------------------------------------------------
        ''' <summary>
        '''   Handles the Enter event of each control.
        ''' </summary>
        ''' <param name="sender">
        '''   The control.
        ''' </param>
        ''' ----------------------------------------------------------------------------
        Private Sub c_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
            SetText(CType(sender, Control))
        End Sub


        ''' ----------------------------------------------------------------------------
        ''' <summary>
        '''   Sets the text of the form to the name control that currently has the
        '''   focus.
        ''' </summary>
        ''' <param name="control">
        '''   The control.
        ''' </param>
        ''' ----------------------------------------------------------------------------
        Private Sub SetText(ByVal control As Control)
            ' Overwrites the form's title without keeping the old one. For example, a control
            ' named "txtName" gives "[txtName has the focus]".
            _form.Text = "[" & control.Name & " has the focus]"
        End Sub

    End Class
End Namespace
