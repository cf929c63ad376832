Imports System
Imports System.ComponentModel
Imports System.Windows.Forms

Public Class CtlListview
    Inherits Windows.Forms.ListView
    Private components As IContainer


    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub


    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then

            'Clean up any resources being used.
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If

        MyBase.Dispose(disposing)
    End Sub

#Region " Windows.Forms.Designer generated code "

    'Required by the Windows.Forms Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
    End Sub

#End Region
    ''' <summary>
    ''' The items are cleared when the handle goes for good, not when the control recreates it.
    ''' </summary>
    Protected Overrides Sub OnHandleDestroyed(ByVal e As EventArgs)
        ' Every exception is discarded, and if Clear throws, the base handler is skipped.
        Try
            If Items.Count > 0 And Not RecreatingHandle Then
                Items.Clear()
            End If

            MyBase.OnHandleDestroyed(e)
        Catch ex As Exception
        End Try
    End Sub
End Class
