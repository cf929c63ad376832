Namespace vbAccelerator.Components.Controls
    Public Class PopupClosedEventArgs
        Inherits EventArgs
        Private closedPopup As Form

        Public Sub New(ByVal popup As Form)
            closedPopup = popup
        End Sub

        Public ReadOnly Property Popup() As Form
            Get
                Return closedPopup
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Shows a popup form over its owner and closes it when the user clicks in any other window
    ''' that is not a dialog (a message box or file dialog opened from the popup keeps it open).
    ''' </summary>
    Public Class PopupWindowHelper
        Implements IMessageFilter
        Public Event PopupClosed(ByVal sender As Object, ByVal e As PopupClosedEventArgs)
        ''' <summary>
        ''' The form now shown; Nothing when no popup is open, as popupFormClosed resets it.
        ''' </summary>
        Private popup As Form
        Private Const WM_LBUTTONDOWN As Integer = &H201, WM_RBUTTONDOWN As Integer = &H204, WM_MBUTTONDOWN As Integer = &H207
        Private Const WM_NCLBUTTONDOWN As Integer = &HA1, WM_NCRBUTTONDOWN As Integer = &HA4

        Public Sub ShowPopup(ByVal owner As Form, ByVal popupForm As Form, ByVal location As Point)
            ' Showing a different form closes the current one first.
            If Not IsNothing(popup) AndAlso Not popup Is popupForm Then closePopup()
            ' Hooked only when the form changes, so showing the same form again adds no second
            ' FormClosed handler or filter.
            If Not popup Is popupForm Then
                popup = popupForm
                AddHandler popup.FormClosed, AddressOf popupFormClosed
                Application.AddMessageFilter(Me)
            End If
            popup.StartPosition = FormStartPosition.Manual
            popup.Location = location
            ' A popup that is already visible is only moved.
            If popup.Visible Then Return
            If IsNothing(owner) Then
                popup.Show()
            Else
                popup.Show(owner)
            End If
        End Sub

        Private Sub closePopup()
            If Not IsNothing(popup) AndAlso Not popup.IsDisposed Then popup.Close()
        End Sub

        Private Sub popupFormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)
            ' Undoes what ShowPopup added, so clicks are no longer watched once the popup is gone.
            Application.RemoveMessageFilter(Me)
            popup = Nothing
            RaiseEvent PopupClosed(Me, New PopupClosedEventArgs(CType(sender, Form)))
        End Sub

        Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
            Select Case m.Msg
                Case WM_LBUTTONDOWN, WM_RBUTTONDOWN, WM_MBUTTONDOWN, WM_NCLBUTTONDOWN, WM_NCRBUTTONDOWN
                    Dim ctl As Control = Control.FromHandle(m.HWnd)
                    ' A click on a child window that is not itself a control is traced to the
                    ' control that holds it.
                    If IsNothing(ctl) Then ctl = Control.FromChildHandle(m.HWnd)
                    If Not IsNothing(ctl) AndAlso Not IsNothing(popup) Then
                        Dim frm As Form = ctl.FindForm()
                        ' Clicks inside the popup or in a modal form keep it open; a click in a
                        ' window with no control here, such as another program's, finds nothing
                        ' and changes nothing.
                        If Not IsNothing(frm) AndAlso Not frm Is popup AndAlso Not frm.Modal Then closePopup()
                    End If
            End Select
            ' False lets each message go on to its window, so the click that closes the popup
            ' still reaches its target.
            Return False
        End Function
    End Class
End Namespace
