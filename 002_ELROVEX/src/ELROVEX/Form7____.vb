' Gives AutoCAD users a small layer-tools window whose buttons each call one layer routine defined
' elsewhere. On load the form is centred on the screen and made a child of the AutoCAD main window
' via AcadHwnd. Closing is cancelled and the form is only hidden, so the same instance and its
' state are reused when it is shown again.
Namespace ELROVEX
Public Class Form7图层工具

    Private Sub Form7_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Centring takes half the spare space on each axis, e.g. a 1080-pixel-high screen and a
        ' 400-pixel form give Top = 340.
        Me.Top = (My.Computer.Screen.Bounds.Height - Me.Height) / 2
        Me.Left = (My.Computer.Screen.Bounds.Width - Me.Width) / 2
        ' Relies on AcadHwnd already being set, because this load handler does not look it up.
        VBAPI.SetParent(Me.Handle.ToInt32, AcadHwnd)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' AutoCAD is brought to the front first so the user can pick objects in the drawing during
        ' the selection routine.
        Call ForceForegroundWindow(AcadHwnd)
        Call LayerOpen_Select()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Call ForceForegroundWindow(AcadHwnd)
        Call LayerClose_Select()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Call ForceForegroundWindow(AcadHwnd)
        Call LayerALLOpen()
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Call LayerLockALL()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Call ForceForegroundWindow(AcadHwnd)
        Call LayerUnLockALL()
    End Sub

    Private Sub Form7图层工具_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        Form7IsShow = False
    End Sub

    Private Sub Form7图层工具_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Cancelling the close and hiding keeps the form alive for later reuse.
        e.Cancel = True
        Me.Hide()
    End Sub

    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles Button6.Click
        Call LayerLock_Select()
    End Sub

    Private Sub Button7_Click(sender As System.Object, e As System.EventArgs) Handles Button7.Click
        Call LayerALLCLose()
    End Sub
End Class
End Namespace
