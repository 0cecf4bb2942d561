Partial Class frmEditMapping
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cboServerDrv As System.Windows.Forms.ComboBox
    Friend WithEvents txtClientDrv As System.Windows.Forms.TextBox
    Friend WithEvents lblPlatform As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.cmdOK = New System.Windows.Forms.Button
        Me.lblPlatform = New System.Windows.Forms.Label
        Me.cboServerDrv = New System.Windows.Forms.ComboBox
        Me.txtClientDrv = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(184, 96)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.TabIndex = 3
        Me.cmdOK.Text = "&OK"
        '
        'lblPlatform
        '
        Me.lblPlatform.Location = New System.Drawing.Point(56, 8)
        Me.lblPlatform.Name = "lblPlatform"
        Me.lblPlatform.Size = New System.Drawing.Size(160, 23)
        Me.lblPlatform.TabIndex = 1
        Me.lblPlatform.Text = "Windows 2000"
        '
        'cboServerDrv
        '
        Me.cboServerDrv.Location = New System.Drawing.Point(80, 64)
        Me.cboServerDrv.Name = "cboServerDrv"
        Me.cboServerDrv.Size = New System.Drawing.Size(264, 21)
        Me.cboServerDrv.TabIndex = 2
        Me.cboServerDrv.Text = "ComboBox1"
        '
        'txtClientDrv
        '
        Me.txtClientDrv.Location = New System.Drawing.Point(80, 32)
        Me.txtClientDrv.Name = "txtClientDrv"
        Me.txtClientDrv.Size = New System.Drawing.Size(264, 20)
        Me.txtClientDrv.TabIndex = 1
        Me.txtClientDrv.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 23)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Client Driver:"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 67)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Server Driver:"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(264, 96)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.TabIndex = 4
        Me.cmdCancel.Text = "&Cancel"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 23)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Platform: "
        '
        'frmEditMapping
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(352, 125)
        Me.ControlBox = False
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblPlatform, Me.Label1, Me.cboServerDrv, Me.txtClientDrv, Me.cmdCancel, Me.Label3, Me.Label2, Me.cmdOK})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmEditMapping"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Edit Mapping"
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
