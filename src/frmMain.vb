' Simulates an update that never finishes: tmrUpdateOne shows a random download message and starts
' tmrUpdateTwo, whose tick reports a lost connection and shows a retry button that restarts the
' cycle with a longer first wait.
Imports System.Drawing

Public Class frmMain

    Private Sub FrmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        tmrUpdateOne.Interval = 3000
        tmrUpdateOne.Start()
    End Sub

    Private Sub TmrUpdateOne_Tick(sender As Object, e As EventArgs) Handles tmrUpdateOne.Tick
        ' Stopping first makes each timer fire only once per cycle.
        tmrUpdateOne.Stop()
        Randomize()
        ' Int of 20*Rnd()+1 gives 1 to 20 updates, and the size below gives 250 to 1273.
        Dim UpdateCount As Integer = Int((20 * Rnd()) + 1)
        Dim UpdateSizeTotal As Long = Int((1024 * Rnd()) + 250)
        lblStatus.Text = "Successfully connected to update server."
        lblUpdate.Text = "Downloading update 1 of " & UpdateCount & " (" & UpdateSizeTotal & "MB Remaining)"
        ' Rnd is in [0,1), so the delay is 1 to 30 whole seconds.
        tmrUpdateTwo.Interval = Int((30 * Rnd()) + 1) * 1000
        tmrUpdateTwo.Start()
    End Sub

    Private Sub TmrUpdateTwo_Tick(sender As Object, e As EventArgs) Handles tmrUpdateTwo.Tick
        tmrUpdateTwo.Stop()
        lblStatus.Text = "Lost connection to the update server. Please try again."
        lblUpdate.Text = "Update Failed!"
        btnTryAgain.Visible = True
    End Sub

    Private Sub BtnTryAgain_Click(sender As Object, e As EventArgs) Handles btnTryAgain.Click

        lblStatus.Text = "Connecting to update server..."
        lblUpdate.Text = ""
        tmrUpdateOne.Interval = 6000
        tmrUpdateOne.Start()
        ' The button stays hidden until tmrUpdateTwo fires again, so a second click can't restart
        ' the cycle midway.
        btnTryAgain.Visible = False

    End Sub
End Class
