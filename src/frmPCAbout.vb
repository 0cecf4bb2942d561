''' <summary>
''' Shows an about box whose labels are filled on load from the shared values PCName, PCBuildVersion
''' and PCBuildDate; the close button closes it.
''' </summary>
Public Class frmPCAbout

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Runs on Load, after the constructor's InitializeComponent has created the labels.
    ''' </summary>
    Private Sub frmPCAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblName.Text = PCName
        lblVersion.Text = PCBuildVersion
        lblBuildDate.Text = "Build Date: " & PCBuildDate
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

End Class
