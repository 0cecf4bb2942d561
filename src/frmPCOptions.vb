' Lets the user pick which servers of a MetaFrame farm to work with and which three driver
' database files to use, one each for Windows 2000, Windows NT and Windows Server 2003. On load,
' the form lists every farm server, all preselected, and fills the path boxes from shared
' module-level values or from defaults under the startup folder. OK checks the paths, writes them
' and the selected server names back to shared state, and closes the form. Cancel closes it
' without saving, and Exit ends the application.
Option Strict Off
Option Explicit On
Public Class frmPCOptions
	''' <summary>
	''' Holds the farm COM object made in InitializeFarm, visible to other code in the assembly.
	''' </summary>
	Friend farm As MetaFrameCOM.MetaFrameFarm

	Public Sub New()
		MyBase.New()
		InitializeComponent()
	End Sub

	Private Sub InitializeFarm()
		Dim oFarmServer As MetaFrameCOM.IMetaFrameServer
		Dim ListItem As System.Windows.Forms.ListViewItem
		Dim PlatformCode As Object
        Dim WinNTVersion As String
        Dim oMFServer As MetaFrameCOM.IMetaFrameServer
		Dim MetaFrameServer As MetaFrameCOM.MetaFrameServer
		Dim ServerColumns() As String
		Dim MyError As System.Exception

        Try
            ' Any failure from here through the loop goes to the single Catch, so the list keeps
            ' the rows added before the error.
            farm = CreateObject("MetaFrameCOM.MetaFrameFarm")
            farm.Initialize(MetaFrameCOM.MetaFrameObjectType.MetaFrameWinFarmObject)
            lblMFSrvOptions.Text = "The following MetaFrame XP servers were found in the '" & farm.FarmName & "'  MetaFrame XP farm.  Please hold down on the 'Ctrl' key to select multiple servers."
            MFFarmName = farm.FarmName
            ListView1.Items.Clear()
            ListView1.View = System.Windows.Forms.View.Details
            ListView1.FullRowSelect = True

            For Each oFarmServer In farm.Servers
                oMFServer = CreateObject("MetaFrameCOM.MetaFrameServer")
                oMFServer.Initialize(MetaFrameCOM.MetaFrameObjectType.MetaFrameWinSrvObject, oFarmServer.ServerName)
                MetaFrameServer = oMFServer.WinServerObject
                ' Builds a "major.minor" string. For example 5 and 2 give "5.2": the first If sets
                ' code 2, then the second overrides it to 3. "5.0" gives 1, and any other version
                ' gives 2, shown as Windows NT.
                WinNTVersion = MetaFrameServer.WinNTVerMajor & "." & MetaFrameServer.WinNTVerMinor
                If WinNTVersion = "5.0" Then
                    PlatformCode = 1
                Else
                    PlatformCode = 2
                End If
                If WinNTVersion = "5.2" Then
                    PlatformCode = 3
                End If

                ' Makes three slots (indices 0 to 2), but only the name and platform columns are
                ' filled.
                ReDim ServerColumns(2)
                ServerColumns(0) = oFarmServer.ServerName
                Select Case PlatformCode
                    Case 1
                        ServerColumns(1) = "Windows 2000"
                    Case 2
                        ServerColumns(1) = "Windows NT"
                    Case 3
                        ServerColumns(1) = "Windows Server 2003"
                End Select

                ListItem = New System.Windows.Forms.ListViewItem(ServerColumns)
                ' Every server starts selected, so pressing OK right away takes the whole farm.
                ListItem.Selected = True
                ListView1.Items.Add(ListItem)
            Next oFarmServer

        Catch MyError
            MsgBox("Error communicating with the MetaFrame XP Farm. If problem persists please send an email to support@vendor.example")
        End Try

	End Sub

    Private Sub frmPCOptions_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' After an earlier error, only Exit is offered. The flag is cleared so the next time the
        ' form opens, Cancel shows again.
        If ErrorFlag Then
            cmdCancel.Enabled = False
            cmdCancel.Visible = False
            cmdExit.Visible = True
            ErrorFlag = False
        Else
            cmdCancel.Visible = True
            cmdExit.Visible = False
        End If
        InitializeFarm()
        ' This string marks paths that have never been set. In that case the boxes get the default
        ' database files in the startup folder.
        If PCDriverDBFilename2K = "TELVEREN.COM Project Compatibility" Then
            txtWtsuprnFileName2K.Text = System.Windows.Forms.Application.StartupPath & "\PC Driver Database for Windows 2000.db"
            txtWtsuprnFileNameTSE.Text = System.Windows.Forms.Application.StartupPath & "\PC Driver Database for Windows TSE.db"
            txtWtsuprnFileName2K3.Text = System.Windows.Forms.Application.StartupPath & "\PC Driver Database for Windows Server 2003.db"
        Else
            txtWtsuprnFileName2K.Text = PCDriverDBFilename2K
            txtWtsuprnFileNameTSE.Text = PCDriverDBFilenameTSE
            txtWtsuprnFileName2K3.Text = PCDriverDBFilename2K3
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        ' Sets the shared ChangeFlag, then closes without storing the paths or the server list.
        ChangeFlag = True
        Me.Close()
    End Sub

    Private Sub cmdBrowse2K_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBrowse2K.Click
        Me.OpenFileDialogOptions.Filter = "DB files (*.db)|*.db"
        ' Clearing FileName first means a cancelled dialog returns "", so the text box keeps its
        ' old path.
        Me.OpenFileDialogOptions.FileName = ""
        Me.OpenFileDialogOptions.InitialDirectory = System.Windows.Forms.Application.StartupPath
        Me.OpenFileDialogOptions.ShowDialog()
        If Me.OpenFileDialogOptions.FileName <> "" Then
            txtWtsuprnFileName2K.Text = Trim(OpenFileDialogOptions.FileName)
        End If
        cmdOK.Focus()
    End Sub

    Private Sub cmdBrowseTSE_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBrowseTSE.Click
        Me.OpenFileDialogOptions.Filter = "DB files (*.db)|*.db"
        Me.OpenFileDialogOptions.FileName = ""
        Me.OpenFileDialogOptions.InitialDirectory = System.Windows.Forms.Application.StartupPath & "\Databases\"
        Me.OpenFileDialogOptions.ShowDialog()
        If Me.OpenFileDialogOptions.FileName <> "" Then
            txtWtsuprnFileNameTSE.Text = Trim(OpenFileDialogOptions.FileName)
        End If
        cmdOK.Focus()
    End Sub

    Private Sub cmdBrowse2K3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBrowse2K3.Click
        Me.OpenFileDialogOptions.Filter = "DB files (*.db)|*.db"
        Me.OpenFileDialogOptions.FileName = ""
        Me.OpenFileDialogOptions.InitialDirectory = System.Windows.Forms.Application.StartupPath & "\Databases\"
        Me.OpenFileDialogOptions.ShowDialog()
        If Me.OpenFileDialogOptions.FileName <> "" Then
            txtWtsuprnFileName2K3.Text = Trim(OpenFileDialogOptions.FileName)
        End If
        cmdOK.Focus()
    End Sub

	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		Dim I As Short
		Dim K As Short
		
		' All three paths must be non-blank, or the form stays open and nothing is saved.
		If Trim(txtWtsuprnFileName2K.Text) = "" Or Trim(txtWtsuprnFileName2K3.Text) = "" Or Trim(txtWtsuprnFileNameTSE.Text) = "" Then
			MsgBox("You are required to enter a Windows NT, Windows 2000 and Windows Server 2003 database before you can continue.  You can find the default databases in the Project Compatibility application directory")
			Exit Sub
		End If
		
		PCDriverDBFilename2K = Trim(txtWtsuprnFileName2K.Text)
		PCDriverDBFilenameTSE = Trim(txtWtsuprnFileNameTSE.Text)
		PCDriverDBFilename2K3 = Trim(txtWtsuprnFileName2K3.Text)
        NumberOfMFServers = 0

        K = 0

        ' Copies the selected server names into pubMFServerName from index 0 in order. K ends up
        ' as the number of selected servers.
        For Each I In ListView1.SelectedIndices
            pubMFServerName(K) = ListView1.Items.Item(I).Text
            K = K + 1
        Next I

		' Stores the highest filled index, not the count. Three selections give 2, and none gives
		' -1.
		NumberOfMFServers = K - 1
		Me.Close()
	End Sub

	Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
		' End stops the whole application at once; the form does not close on its own first.
		If MsgBox("Are you sure you want to exit Project Compatibility?", MsgBoxStyle.OKCancel) = MsgBoxResult.Ok Then
			End
		End If
	End Sub

End Class
