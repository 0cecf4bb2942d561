''' <summary>
''' Dialog shown when an upgrade is available. On load it fills its labels from the shared upgrade
''' and current version values; the link opens a visible Internet Explorer window at a download
''' address, and the button closes the form.
''' </summary>
Public Class frmPCUpgrade

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked

        Dim I_Explorer As New SHDocVw.InternetExplorer
        I_Explorer.Visible = True

        Dim sDownloadURL As String
        ' The zip file name is the fixed prefix plus pcUpgradeVersionNumber, which is read from
        ' shared state at click time.
        sDownloadURL = "http://www.vendor.example/pc/pc" & pcUpgradeVersionNumber & ".zip"

        I_Explorer.Navigate(sDownloadURL)

    End Sub

    Private Sub frmPCUpgrade_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.lblUpgradeVersion.Text = "Upgrade " & pcUpgradeVersion
        Me.lblUpgradeVersion1.Text = pcUpgradeVersion
        Me.lblCurrentVersion.Text = "Current " & PCBuildVersion
        Me.Refresh()
    End Sub
End Class
