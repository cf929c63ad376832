''' <summary>
''' This is used as a container for undockable forms.
''' </summary>
Public Class FormUndockable
    Protected dockChild As iDockable

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Request add a form (i.e. dockable control) to the container
    ''' </summary>
    Public Sub addControl(ByVal ctl As Control, Optional ByVal resize As Boolean = False)
        ' Only one control is hosted at a time, so any earlier one is dropped.
        If MainPanel.Controls.Count > 0 Then
            MainPanel.Controls.Clear()
        End If
        If (resize) Then
            ' The form is sized from the control plus 5: a 300x200 control gives a 305x205 form.
            Me.Width = ctl.Width + 5
            Me.Height = ctl.Height + 5
            Me.Refresh()
            MainPanel.Refresh()
        End If
        MainPanel.Controls.Add(ctl)
        ctl.Dock = DockStyle.Fill
        'record dockable.
        If (TypeOf (ctl) Is iDockable) Then
            Me.dockChild = CType(ctl, iDockable)
            Me.Text = Me.dockChild.getTitle()
        End If
    End Sub
    ''' <summary>
    ''' Remove docked form
    ''' </summary>
    Public Sub removeControl()
        Try
            Me.MainPanel.Controls.Clear()
            Me.dockChild = Nothing
        Catch ex As Exception

        End Try

    End Sub

    Private Sub FormUndockable_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If Not IsNothing(dockChild) Then
            Try
                ' The close is always cancelled while a dockable child is recorded, and the child
                ' is asked instead. The form closes only once dockChild is Nothing, for example
                ' after removeControl. An exception in the request still leaves the close
                ' cancelled.
                e.Cancel = True 'cancel the close for now.
                Me.dockChild.closeRequested()
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub FormUndockable_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
