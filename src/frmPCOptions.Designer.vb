Partial Public Class frmPCOptions
	Inherits System.Windows.Forms.Form

	Private components As System.ComponentModel.IContainer

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.grbMetaFrameServers = New System.Windows.Forms.GroupBox
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.ServerName = New System.Windows.Forms.ColumnHeader
        Me.ServerPlatform = New System.Windows.Forms.ColumnHeader
        Me.lblMFSrvOptions = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtWtsuprnFileName2K3 = New System.Windows.Forms.TextBox
        Me.cmdBrowse2K3 = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtWtsuprnFileNameTSE = New System.Windows.Forms.TextBox
        Me.cmdBrowseTSE = New System.Windows.Forms.Button
        Me.txtWtsuprnFileName2K = New System.Windows.Forms.TextBox
        Me.cmdBrowse2K = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.OpenFileDialogOptions = New System.Windows.Forms.OpenFileDialog
        Me.cmdExit = New System.Windows.Forms.Button
        Me.grbMetaFrameServers.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'grbMetaFrameServers
        '
        Me.grbMetaFrameServers.Controls.AddRange(New System.Windows.Forms.Control() {Me.ListView1, Me.lblMFSrvOptions})
        Me.grbMetaFrameServers.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbMetaFrameServers.Location = New System.Drawing.Point(8, 8)
        Me.grbMetaFrameServers.Name = "grbMetaFrameServers"
        Me.grbMetaFrameServers.Size = New System.Drawing.Size(568, 208)
        Me.grbMetaFrameServers.TabIndex = 0
        Me.grbMetaFrameServers.TabStop = False
        Me.grbMetaFrameServers.Text = "MetaFrame Servers"
        '
        'ListView1
        '
        Me.ListView1.AutoArrange = False
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ServerName, Me.ServerPlatform})
        Me.ListView1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView1.FullRowSelect = True
        Me.ListView1.Location = New System.Drawing.Point(16, 56)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(536, 136)
        Me.ListView1.TabIndex = 1
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ServerName
        '
        Me.ServerName.Text = "MetaFrame Server Name"
        Me.ServerName.Width = 310
        '
        'ServerPlatform
        '
        Me.ServerPlatform.Text = "Server Platform"
        Me.ServerPlatform.Width = 221
        '
        'lblMFSrvOptions
        '
        Me.lblMFSrvOptions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMFSrvOptions.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.lblMFSrvOptions.Location = New System.Drawing.Point(16, 24)
        Me.lblMFSrvOptions.Name = "lblMFSrvOptions"
        Me.lblMFSrvOptions.Size = New System.Drawing.Size(528, 32)
        Me.lblMFSrvOptions.TabIndex = 10
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label3, Me.txtWtsuprnFileName2K3, Me.cmdBrowse2K3, Me.Label2, Me.Label1, Me.txtWtsuprnFileNameTSE, Me.cmdBrowseTSE, Me.txtWtsuprnFileName2K, Me.cmdBrowse2K})
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(8, 224)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(568, 200)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Printer Compatibility Database"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(24, 136)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(440, 32)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Please select a Printer Driver Compatibility Mappings Database File (wtsuprn.inf)" & _
            " to associate with Windows Server 2003 printers."
        '
        'txtWtsuprnFileName2K3
        '
        Me.txtWtsuprnFileName2K3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWtsuprnFileName2K3.Location = New System.Drawing.Point(24, 168)
        Me.txtWtsuprnFileName2K3.Name = "txtWtsuprnFileName2K3"
        Me.txtWtsuprnFileName2K3.Size = New System.Drawing.Size(448, 21)
        Me.txtWtsuprnFileName2K3.TabIndex = 10
        Me.txtWtsuprnFileName2K3.Text = ""
        '
        'cmdBrowse2K3
        '
        Me.cmdBrowse2K3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBrowse2K3.Location = New System.Drawing.Point(480, 168)
        Me.cmdBrowse2K3.Name = "cmdBrowse2K3"
        Me.cmdBrowse2K3.Size = New System.Drawing.Size(64, 21)
        Me.cmdBrowse2K3.TabIndex = 11
        Me.cmdBrowse2K3.Text = "&Browse"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(24, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(440, 32)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Please select a Printer Driver Compatibility Mappings Database File (wtsuprn.inf)" & _
            " to associate with Windows TSE 4.0 printers."
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(24, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(432, 32)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Please select a Printer Driver Compatibility Mappings Database File (wtsuprn.inf)" & _
            " to associate with Windows 2000 printers."
        '
        'txtWtsuprnFileNameTSE
        '
        Me.txtWtsuprnFileNameTSE.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWtsuprnFileNameTSE.Location = New System.Drawing.Point(24, 112)
        Me.txtWtsuprnFileNameTSE.Name = "txtWtsuprnFileNameTSE"
        Me.txtWtsuprnFileNameTSE.Size = New System.Drawing.Size(448, 21)
        Me.txtWtsuprnFileNameTSE.TabIndex = 4
        Me.txtWtsuprnFileNameTSE.Text = ""
        '
        'cmdBrowseTSE
        '
        Me.cmdBrowseTSE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBrowseTSE.Location = New System.Drawing.Point(480, 112)
        Me.cmdBrowseTSE.Name = "cmdBrowseTSE"
        Me.cmdBrowseTSE.Size = New System.Drawing.Size(64, 21)
        Me.cmdBrowseTSE.TabIndex = 5
        Me.cmdBrowseTSE.Text = "&Browse"
        '
        'txtWtsuprnFileName2K
        '
        Me.txtWtsuprnFileName2K.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWtsuprnFileName2K.Location = New System.Drawing.Point(24, 56)
        Me.txtWtsuprnFileName2K.Name = "txtWtsuprnFileName2K"
        Me.txtWtsuprnFileName2K.Size = New System.Drawing.Size(448, 21)
        Me.txtWtsuprnFileName2K.TabIndex = 2
        Me.txtWtsuprnFileName2K.Text = ""
        '
        'cmdBrowse2K
        '
        Me.cmdBrowse2K.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBrowse2K.Location = New System.Drawing.Point(480, 56)
        Me.cmdBrowse2K.Name = "cmdBrowse2K"
        Me.cmdBrowse2K.Size = New System.Drawing.Size(64, 21)
        Me.cmdBrowse2K.TabIndex = 3
        Me.cmdBrowse2K.Text = "&Browse"
        '
        'cmdOK
        '
        Me.cmdOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.Location = New System.Drawing.Point(192, 432)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(88, 24)
        Me.cmdOK.TabIndex = 6
        Me.cmdOK.Text = "&OK"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.Location = New System.Drawing.Point(288, 432)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(88, 24)
        Me.cmdCancel.TabIndex = 4
        Me.cmdCancel.Text = "&Cancel"
        '
        'OpenFileDialogOptions
        '
        Me.OpenFileDialogOptions.Title = "Project Compatibility – Open Database"
        '
        'cmdExit
        '
        Me.cmdExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExit.Location = New System.Drawing.Point(288, 432)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(88, 24)
        Me.cmdExit.TabIndex = 7
        Me.cmdExit.Text = "&Exit "
        Me.cmdExit.Visible = False
        '
        'frmPCOptions
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(586, 463)
        Me.ControlBox = False
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmdExit, Me.cmdCancel, Me.cmdOK, Me.GroupBox2, Me.grbMetaFrameServers})
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPCOptions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Project Compatibility - Options"
        Me.grbMetaFrameServers.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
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
	Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
	Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialogOptions As System.Windows.Forms.OpenFileDialog
    Friend WithEvents grbMetaFrameServers As System.Windows.Forms.GroupBox
	Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents cmdBrowseTSE As System.Windows.Forms.Button
    Friend WithEvents cmdBrowse2K As System.Windows.Forms.Button
    Friend WithEvents txtWtsuprnFileNameTSE As System.Windows.Forms.TextBox
    Friend WithEvents txtWtsuprnFileName2K As System.Windows.Forms.TextBox
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ServerName As System.Windows.Forms.ColumnHeader
    Friend WithEvents ServerPlatform As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblMFSrvOptions As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents txtWtsuprnFileName2K3 As System.Windows.Forms.TextBox
    Friend WithEvents cmdBrowse2K3 As System.Windows.Forms.Button
End Class
