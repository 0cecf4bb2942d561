Option Strict Off
Option Explicit On
Partial Class frmEditDrvMapping
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblPlatform = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtClientDrv = New System.Windows.Forms.TextBox
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtServerDrv = New System.Windows.Forms.TextBox
        Me.cmdDrvOK = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblPlatform
        '
        Me.lblPlatform.Location = New System.Drawing.Point(55, 6)
        Me.lblPlatform.Name = "lblPlatform"
        Me.lblPlatform.Size = New System.Drawing.Size(160, 23)
        Me.lblPlatform.TabIndex = 9
        Me.lblPlatform.Text = "Windows 2000"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(7, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 23)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Platform: "
        '
        'txtClientDrv
        '
        Me.txtClientDrv.Location = New System.Drawing.Point(79, 30)
        Me.txtClientDrv.Name = "txtClientDrv"
        Me.txtClientDrv.Size = New System.Drawing.Size(264, 20)
        Me.txtClientDrv.TabIndex = 1
        Me.txtClientDrv.Text = ""
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(264, 94)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.TabIndex = 4
        Me.cmdCancel.Text = "&Cancel"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 66)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Server Driver:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 23)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Client Driver:"
        '
        'txtServerDrv
        '
        Me.txtServerDrv.Location = New System.Drawing.Point(79, 64)
        Me.txtServerDrv.Name = "txtServerDrv"
        Me.txtServerDrv.Size = New System.Drawing.Size(265, 20)
        Me.txtServerDrv.TabIndex = 2
        Me.txtServerDrv.Text = ""
        '
        'cmdDrvOK
        '
        Me.cmdDrvOK.Location = New System.Drawing.Point(176, 94)
        Me.cmdDrvOK.Name = "cmdDrvOK"
        Me.cmdDrvOK.TabIndex = 3
        Me.cmdDrvOK.Text = "&OK"
        '
        'frmEditDrvMapping
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(350, 123)
        Me.ControlBox = False
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmdDrvOK, Me.txtServerDrv, Me.lblPlatform, Me.Label1, Me.txtClientDrv, Me.cmdCancel, Me.Label3, Me.Label2})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmEditDrvMapping"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Edit Mapping"
        Me.ResumeLayout(False)

    End Sub
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Friend WithEvents lblPlatform As System.Windows.Forms.Label
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents txtClientDrv As System.Windows.Forms.TextBox
	Friend WithEvents cmdCancel As System.Windows.Forms.Button
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents txtServerDrv As System.Windows.Forms.TextBox
	Friend WithEvents cmdDrvOK As System.Windows.Forms.Button
#End Region 
End Class
