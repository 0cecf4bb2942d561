''' <summary>
''' Splash screen that paints itself during load, shows the shared build version and date, and
''' closes on the first timer tick.
''' </summary>
Public Class frmSplash

    Private Sub frmSplash_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Show()
        Me.Focus()
        Me.Refresh()
        Label7.Text = PCBuildVersion
        Label8.Text = "Build Date: " & PCBuildDate
        Me.Refresh()

    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Me.Close()
    End Sub

End Class
