' Shows printer driver details and the farm's client printer driver policy for a Windows form,
' reading and writing the LocalMachine registry of remote servers. Context menu and menu handlers
' take the selected driver and server from the lists, pick a loader from the platform text in the
' driver's second column, and swap the driver list for one of two detail group boxes, which the
' close buttons swap back. The save button maps the checked radio button to an ACCP driver value
' on a MetaFrameCOM farm object. CheckServers probes each listed server's UniversalPrintDrivers
' key and opens the options dialog if any step fails.
Imports VB = Microsoft.VisualBasic
Imports MetaFrameCOM

Partial Public Class frmPCMain

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clears every field first, so a missing driver key leaves the panel blank instead of showing
    ''' the previous driver. Under On Error Resume Next, a failed remote connection or a missing
    ''' Version-3 subkey leaves key as Nothing, each later GetValue error is skipped, and the fields
    ''' stay empty.
    ''' </summary>
    Private Sub LoadDriverDetails(ByVal servername As String, ByVal drivername As String)
        Dim basereg As Microsoft.Win32.RegistryKey
        Dim key As Microsoft.Win32.RegistryKey

        Me.txtDrvConfigFile.Text = ""
        Me.txtDrvDataFile.Text = ""
        Me.txtDrvDatatype.Text = ""
        Me.txtDrvDriver.Text = ""
        Me.txtDrvHardwareID.Text = ""
        Me.txtDrvHelpFile.Text = ""
        Me.txtDrvManufacturer.Text = ""
        Me.txtDrvMonitor.Text = ""
        Me.txtDrvOEMURL.Text = ""
        Me.txtDrvProvider.Text = ""
        Me.txtDrvTempDir.Text = ""
        Me.txtDrvVersion.Text = ""
        Me.txtDrvProvider.Text = ""
        ' Any error from here to the end of the method is skipped and execution moves on to the
        ' next statement.
        On Error Resume Next
        basereg = Microsoft.Win32.RegistryKey.OpenRemoteBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, servername)
        ' The driver name is appended straight to the path, so it must match the registry subkey
        ' name exactly.
        key = basereg.OpenSubKey("SYSTEM\CurrentControlSet\Control\Print\Environments\Windows NT x86\Drivers\Version-3\" & drivername)
        Me.txtDrvConfigFile.Text = key.GetValue("Configuration File")
        Me.txtDrvDataFile.Text = key.GetValue("Data File")
        Me.txtDrvDatatype.Text = key.GetValue("Datatype")
        Me.txtDrvDriver.Text = key.GetValue("Driver")
        Me.txtDrvHardwareID.Text = key.GetValue("HardwareID")
        Me.txtDrvHelpFile.Text = key.GetValue("Help File")
        Me.txtDrvManufacturer.Text = key.GetValue("Manufacturer")
        Me.txtDrvMonitor.Text = key.GetValue("Monitor")
        Me.txtDrvOEMURL.Text = key.GetValue("OEM URL")
        Me.txtDrvProvider.Text = key.GetValue("Provider")
        Me.txtDrvTempDir.Text = key.GetValue("TempDir")
        Me.txtDrvVersion.Text = key.GetValue("Version")
        Me.txtDrvProvider.Text = key.GetValue("Provider")
        key.Close()
        basereg.Close()

    End Sub
    ''' <summary>
    ''' Works like LoadDriverDetails but reads the Version-2 driver subkey, fills the TSE panel's
    ''' fields, and reads fewer values.
    ''' </summary>
    Private Sub LoadTSEDriverDetails(ByVal servername As String, ByVal drivername As String)
        Dim basereg As Microsoft.Win32.RegistryKey
        Dim key As Microsoft.Win32.RegistryKey

        Me.txtTSEConfigurationFile.Text = ""
        Me.txtTSEDataFile.Text = ""
        Me.txtDatatype.Text = ""
        Me.txtTSEDriver.Text = ""
        Me.txtTSEHelpFile.Text = ""
        Me.txtTSEMonitor.Text = ""
        Me.txtTSEVersion.Text = ""
        On Error Resume Next
        basereg = Microsoft.Win32.RegistryKey.OpenRemoteBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, servername)
        key = basereg.OpenSubKey("SYSTEM\CurrentControlSet\Control\Print\Environments\Windows NT x86\Drivers\Version-2\" & drivername)
        Me.txtTSEConfigurationFile.Text = key.GetValue("Configuration File")
        Me.txtTSEDataFile.Text = key.GetValue("Data File")
        Me.txtDatatype.Text = key.GetValue("Datatype")
        Me.txtTSEDriver.Text = key.GetValue("Driver")
        Me.txtTSEHelpFile.Text = key.GetValue("Help File")
        Me.txtTSEMonitor.Text = key.GetValue("Monitor")
        Me.txtTSEVersion.Text = key.GetValue("Version")
        key.Close()
        basereg.Close()
    End Sub

    ''' <summary>
    ''' Runs both platform checks in turn. A Windows Server 2003 item fails the first test, so the
    ''' TSE panel loads first, and then the second check switches to GroupBox12 and loads the
    ''' Version-3 details.
    ''' </summary>
    Private Sub ctxmnu2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxmnu2.Click
        On Error Resume Next
        Dim drivername As String
        Dim servername As String

        Dim DriverIndex As Short
        Dim ServerIndex As Short

        ' Only the first selected row is used, and the server is taken from the selection in
        ' lstServers.
        DriverIndex = ListView1.SelectedIndices(0)
        ' Left(..., 12) compares the first 12 characters, so a platform text such as "Windows 2000
        ' x86" matches "Windows 2000".
        If VB.Left(Trim(ListView1.Items(DriverIndex).SubItems(1).Text), 12) = "Windows 2000" Then
            Me.lblNumOfPrintDrivers.Visible = False
            Me.GroupBox12.Visible = True
            Me.GroupBox13.Visible = False
            Me.ListView1.Visible = False
            drivername = ListView1.Items(DriverIndex).Text
            ServerIndex = lstServers.SelectedIndices(0)
            servername = lstServers.Items(ServerIndex).Text
            Me.GroupBox12.Text = drivername & " Windows 2000 Printer Driver Details"
            LoadDriverDetails(servername, drivername)


        Else
            Me.lblNumOfPrintDrivers.Visible = False
            Me.GroupBox13.Visible = True
            Me.GroupBox12.Visible = False
            Me.ListView1.Visible = False
            drivername = ListView1.Items(DriverIndex).Text
            ServerIndex = lstServers.SelectedIndices(0)
            servername = lstServers.Items(ServerIndex).Text
            Me.GroupBox13.Text = drivername & " Windows TSE Printer Driver Details"
            LoadTSEDriverDetails(servername, drivername)
        End If
        ' The 19-character prefix is the length of "Windows Server 2003".
        If VB.Left(Trim(ListView1.Items(DriverIndex).SubItems(1).Text), 19) = "Windows Server 2003" Then
            Me.lblNumOfPrintDrivers.Visible = False
            Me.GroupBox12.Visible = True
            Me.GroupBox13.Visible = False
            Me.ListView1.Visible = False
            drivername = ListView1.Items(DriverIndex).Text
            ServerIndex = lstServers.SelectedIndices(0)
            servername = lstServers.Items(ServerIndex).Text
            Me.GroupBox12.Text = drivername & " Windows Server 2003 Printer Driver Details"
            LoadDriverDetails(servername, drivername)


        End If

    End Sub

    Private Sub ctxmnu3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    ''' <summary>
    ''' Sets the shared ClientEdit, ServerEdit and PlatformEdit fields before ShowDialog. ShowDialog
    ''' blocks until the dialog closes, and then Dispose releases the form.
    ''' </summary>
    Private Sub ctxmnu4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxmnu4.Click
        Dim driverdlg As frmEditDrvMapping = New frmEditDrvMapping
        Dim drivertoedit As Short
        On Error Resume Next
        drivertoedit = ListView1.SelectedIndices(0)

        ClientEdit = ""
        ' ServerEdit gets the driver name from the first column, and PlatformEdit gets the
        ' platform text from the second column.
        ServerEdit = ListView1.Items(drivertoedit).Text
        PlatformEdit = ListView1.Items(drivertoedit).SubItems(1).Text
        driverdlg.ShowDialog()
        driverdlg.Dispose()

    End Sub

    ''' <summary>
    ''' Asks for confirmation and, only on Yes, puts the selected server's name into
    ''' cboServers.Text. A No answer changes nothing.
    ''' </summary>
    Private Sub ctxmnu5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxmnu5.Click

        ' added in 1.0.1160.621 in response the the views screen shot in the design
        ' added in 1.0.1160.626 so that the view shows only drivers for the server that is clicked on
        Dim vResponse As VB.MsgBoxResult
        Dim ServerIndex As Short
        Dim ServerName As String
        On Error Resume Next

        ServerIndex = lstServers.SelectedIndices(0)
        ServerName = lstServers.Items(ServerIndex).Text

        vResponse = VB.MsgBox("Are you sure you want to view all server drivers?", VB.MsgBoxStyle.YesNo)
        If vResponse = VB.MsgBoxResult.Yes Then    ' User chose Yes.
            cboServers.Text = ServerName
        End If
    End Sub

    ''' <summary>
    ''' Does the same as ctxmnu2_Click but reads the server name from the trimmed cboServers text.
    ''' The nested Else means exactly one loader runs for each click.
    ''' </summary>
    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        On Error Resume Next
        Dim drivername As String
        Dim servername As String

        Dim DriverIndex As Short


        DriverIndex = ListView1.SelectedIndices(0)
        If VB.Left(Trim(ListView1.Items(DriverIndex).SubItems(1).Text), 12) = "Windows 2000" Then
            Me.lblNumOfPrintDrivers.Visible = False
            Me.GroupBox12.Visible = True
            Me.GroupBox13.Visible = False
            Me.ListView1.Visible = False
            drivername = ListView1.Items(DriverIndex).Text
            servername = Trim(cboServers.Text)
            Me.GroupBox12.Text = drivername & " Windows 2000 Printer Driver Details"
            LoadDriverDetails(servername, drivername)
        Else
            ' A platform that matches neither prefix falls through to the TSE (Version-2) panel.
            If VB.Left(Trim(ListView1.Items(DriverIndex).SubItems(1).Text), 19) = "Windows Server 2003" Then
                Me.lblNumOfPrintDrivers.Visible = False
                Me.GroupBox12.Visible = True
                Me.GroupBox13.Visible = False
                Me.ListView1.Visible = False
                drivername = ListView1.Items(DriverIndex).Text
                servername = Trim(cboServers.Text)
                Me.GroupBox12.Text = drivername & " Windows Server 2003 Printer Driver Details"
                LoadDriverDetails(servername, drivername)
            Else
                Me.lblNumOfPrintDrivers.Visible = False
                Me.GroupBox13.Visible = True
                Me.GroupBox12.Visible = False
                Me.ListView1.Visible = False
                drivername = ListView1.Items(DriverIndex).Text
                servername = Trim(cboServers.Text)
                Me.GroupBox13.Text = drivername & " Windows TSE Printer Driver Details"
                LoadTSEDriverDetails(servername, drivername)
            End If
        End If

    End Sub
    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Does the same as ctxmnu4_Click for the main menu item: it fills the three shared edit fields
    ''' from the selected driver row and then shows the mapping dialog modally.
    ''' </summary>
    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        Dim driverdlg As frmEditDrvMapping = New frmEditDrvMapping
        Dim drivertoedit As Short
        On Error Resume Next
        drivertoedit = ListView1.SelectedIndices(0)

        ClientEdit = ""
        ServerEdit = ListView1.Items(drivertoedit).Text
        PlatformEdit = ListView1.Items(drivertoedit).SubItems(1).Text
        driverdlg.ShowDialog()
        driverdlg.Dispose()


    End Sub

    ''' <summary>
    ''' Undoes what the detail handlers change by hiding both detail panels and showing the driver
    ''' list and its count label again.
    ''' </summary>
    Private Sub cmdCloseDriverDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCloseDriverDetails.Click
        Me.GroupBox12.Visible = False
        Me.GroupBox13.Visible = False
        Me.ListView1.Visible = True
        Me.lblNumOfPrintDrivers.Visible = True
    End Sub
    ''' <summary>
    ''' Right clicks only. The menu is built from the current selection, not from the item under the
    ''' pointer. With no selection, SelectedIndices(0) throws, the empty Catch swallows the error,
    ''' and no menu appears.
    ''' </summary>
    Private Sub lstservers_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstServers.MouseDown
        Dim clickeditem As String

        Dim mypoint As New Point(e.X, e.Y)
        Dim ServerIndex As Short
        Select Case e.Button
            Case MouseButtons.Right
                Try
                    ServerIndex = lstServers.SelectedIndices(0)
                    clickeditem = lstServers.Items(ServerIndex).Text
                    If clickeditem <> "" Then
                        MenuItem3.Visible = True
                        ctxmnu2.Visible = True
                        ctxmnu4.Visible = True
                        ' mypoint holds the mouse position relative to lstServers, so the menu
                        ' opens where the user clicked.
                        ContextMenu1.Show(lstServers, mypoint)
                    End If
                Catch
                End Try
        End Select
    End Sub

    ''' <summary>
    ''' ContextMenu2 opens only while lstServers is hidden. Otherwise the handler returns before it
    ''' checks the mouse button.
    ''' </summary>
    Private Sub ListView1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseDown
        Dim clickeditem As String

        If lstServers.Visible = True Then
            Exit Sub
        End If

        Dim mypoint As New Point(e.X, e.Y)
        Dim DriverIndex As Short
        Select Case e.Button
            Case MouseButtons.Right
                Try
                    DriverIndex = ListView1.SelectedIndices(0)
                    clickeditem = ListView1.Items(DriverIndex).Text
                    If clickeditem <> "" Then
                        MenuItem3.Visible = True
                        ctxmnu2.Visible = True
                        ctxmnu4.Visible = True
                        ContextMenu2.Show(ListView1, mypoint)
                    End If
                Catch
                End Try
        End Select
    End Sub

    ''' <summary>
    ''' Does the same as cmdCloseDriverDetails_Click, so either close button fully restores the list
    ''' view.
    ''' </summary>
    Private Sub cmdTSEDrvDetailsClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTSEDrvDetailsClose.Click
        Me.GroupBox12.Visible = False
        Me.GroupBox13.Visible = False
        Me.ListView1.Visible = True
        Me.lblNumOfPrintDrivers.Visible = True
    End Sub


    ''' <summary>
    ''' Opens the UniversalPrintDrivers key with write access (the True argument) and stores RegVal
    ''' as the "Driver List" string value. There is no error handling here, so a failure to connect
    ''' or open the key goes back to the caller.
    ''' </summary>
    Private Sub SetUPDSettings(ByVal ServerName As String, ByVal RegVal As String)
        Dim basereg As Microsoft.Win32.RegistryKey
        Dim key As Microsoft.Win32.RegistryKey
        basereg = Microsoft.Win32.RegistryKey.OpenRemoteBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, ServerName)
        key = basereg.OpenSubKey("SOFTWARE\Citrix\UniversalPrintDrivers", True)
        key.SetValue("Driver List", RegVal)
        key.Close()
        basereg.Close()
    End Sub

    ''' <summary>
    ''' Builds the confirmation text from the radio buttons and only calls MFCOM if the user clicks
    ''' OK. Cancel leaves the farm unchanged.
    ''' </summary>
    Private Sub cmdSaveSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveSettings.Click
        Dim vResponse As VB.MsgBoxResult
        Dim PolicyText As String
        ' Only the last checked radio's text ends up in PolicyText. If none is checked, it stays
        ' Nothing and the message shows no driver choice.
        If rdoNativeOnly.Checked = True Then
            PolicyText = rdoNativeOnly.Text
        End If
        If rdoUPDifNativeNotThere.Checked = True Then
            PolicyText = rdoUPDifNativeNotThere.Text
        End If
        If rdoUPDOnly.Checked = True Then
            PolicyText = rdoUPDOnly.Text
        End If
        If rdoBoth.Checked = True Then
            PolicyText = rdoBoth.Text
        End If
        vResponse = VB.MsgBox("Click OK to configure the MetaFrame farm to auto-create " _
            & "client printers using " & PolicyText & ".", VB.MsgBoxStyle.OKCancel)

        If vResponse = VB.MsgBoxResult.Ok Then    ' User chose OK.

            Try
                ' The farm object is created and initialized as a Windows farm object before
                ' WinFarmObject is read. farm3 and winFarm3 are class-level fields, so they keep
                ' these objects after the handler returns.
                farm3 = VB.CreateObject("MetaFrameCOM.MetaFrameFarm", "")
                farm3.Initialize(MetaFrameObjectType.MetaFrameWinFarmObject)
                winFarm3 = farm3.WinFarmObject
                ' The radio buttons are tested again rather than reusing PolicyText, so ACCPDriver
                ' gets the enum value, not the display text. If no button is checked, ACCPDriver
                ' is not set.
                If rdoNativeOnly.Checked = True Then
                    winFarm3.ACCPDriver = MetaFrameACCPDriverClass.mfACCP_NativeOnly
                End If
                If rdoUPDifNativeNotThere.Checked = True Then
                    winFarm3.ACCPDriver = MetaFrameACCPDriverClass.mfACCP_UniversalIfNativeNotPresent
                End If
                If rdoUPDOnly.Checked = True Then
                    winFarm3.ACCPDriver = MetaFrameACCPDriverClass.mfACCP_UniversalOnly
                End If
                If rdoBoth.Checked = True Then
                    winFarm3.ACCPDriver = MetaFrameACCPDriverClass.mfACCP_NativeAndUniversal
                End If
            Catch
                ' Any failure, whether creating the object, initializing it or setting the
                ' property, gives this one generic message, and the original error text is not
                ' shown.
                VB.MsgBox("Error contacting MFCOM Server")
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Collects failures in errorFound instead of stopping at the first one, so every server is
    ''' checked and each problem gets its own message box.
    ''' </summary>
    Private Sub CheckServers()
        Dim i As Short
        Dim errorFound As Boolean
        errorFound = False
        Try
            Me.farm = VB.CreateObject("MetaFrameCOM.MetaFrameFarm")
            farm.Initialize(MetaFrameCOM.MetaFrameObjectType.MetaFrameWinFarmObject)

        Catch
            ' The server checks below still run.
            MsgBox(Err.Description, MsgBoxStyle.Critical)
            ' set a flag to bring up the options screen
            errorFound = True
        End Try

        ' The loop bound is inclusive, so pubMFServerName must hold NumberOfMFServers + 1 entries.
        ' For example, NumberOfMFServers = 2 checks indices 0, 1 and 2.
        For i = 0 To NumberOfMFServers
            Try
                Dim regBase As Microsoft.Win32.RegistryKey
                Dim regUPD As Microsoft.Win32.RegistryKey
                regBase = Microsoft.Win32.RegistryKey.OpenRemoteBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, pubMFServerName(i))
                regUPD = regBase.OpenSubKey("SOFTWARE\Citrix\UniversalPrintDrivers", True)
                ' Writing and then deleting a throwaway PCTest value checks for write access to
                ' the key without leaving anything behind.
                regUPD.SetValue("PCTest", "test")
                regUPD.DeleteValue("PCTest")
                regUPD.Close()
                regBase.Close()
            Catch
                MsgBox(Err.Description, MsgBoxStyle.OkOnly)
                errorFound = True
            End Try
            ' Reopens the key and reads PCTest, which was just deleted. This part checks that the
            ' key can be opened and read again, and the missing value itself raises no error.
            Try
                Dim regBase As Microsoft.Win32.RegistryKey
                Dim regUPD As Microsoft.Win32.RegistryKey
                regBase = Microsoft.Win32.RegistryKey.OpenRemoteBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, pubMFServerName(i))
                regUPD = regBase.OpenSubKey("SOFTWARE\Citrix\UniversalPrintDrivers", True)
                regUPD.GetValue("PCTest")
                regUPD.Close()
                regBase.Close()
            Catch
                VB.MsgBox(Err.Description)
                errorFound = True
            End Try
        Next i

        ' Any single failure above sets ErrorFlag and brings up the options dialog. After the
        ' dialog closes, a splash form is shown and the configured driver label is cleared.
        If errorFound = True Then
            ErrorFlag = True
            Dim PCOptionsDlg As frmPCOptions = New frmPCOptions
            PCOptionsDlg.ShowDialog()
            Dim frmSplasher As frmSplash = New frmSplash()
            frmSplasher.Show()

            Me.Refresh()
            frmSplasher.Show()
            frmSplasher.Refresh()
            Me.lblConfiguredDriver.Text = ""

        End If
    End Sub

End Class
