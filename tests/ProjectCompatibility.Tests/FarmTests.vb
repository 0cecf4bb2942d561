''' <summary>
''' The jobs that talk to the farm (Options, IMA Mappings, Printer Drivers, UPD policy), run on a
''' farm file of the tests' own in the program folder.
''' </summary>
Public Class FarmTests
    ''' <summary>
    ''' The farm is read from a file in the program folder: Start writes it for each test and
    ''' StoredMappings reads it back, so a test can check what the program stored.
    ''' </summary>
    Private ReadOnly FarmFile As String = Path.Combine(Ui.Folder, "MetaFrameFarm.xml")

    ''' <summary>Resets the data files, writes the test farm and starts the program monitoring the
    ''' given servers.</summary>
    Private Function Start(ParamArray servers() As String) As frmPCMain
        ' Reset comes before the farm is saved because it copies the shipped data files back into
        ' the folder and clears Module1; the farm saved after it is the one the started program
        ' finds.
        Ui.Reset()
        ' Server version pairs 5.0, 5.2 and 4.0 are what the tests expect to see as Windows 2000,
        ' Windows Server 2003 and Windows NT. Each driver's Platform matches its server (1, 3, 2).
        ' "Client One"/"Drv A" is mapped twice, on platforms 1 and 3, which the delete step relies
        ' on.
        Dim farm As XElement =
            <Farm Name="HFARM" ACCPDriver="2">
                <Server Name="ALPHA2K" WinNTVerMajor="5" WinNTVerMinor="0" FeatureReleaseLevel="1">
                    <Driver Name="Drv A" Platform="1"/>
                    <Driver Name="Drv Shared" Platform="1"/>
                </Server>
                <Server Name="BETA2K3" WinNTVerMajor="5" WinNTVerMinor="2" FeatureReleaseLevel="3">
                    <Driver Name="Drv B" Platform="3"/>
                    <Driver Name="Drv A" Platform="3"/>
                </Server>
                <Server Name="GAMMANT" WinNTVerMajor="4" WinNTVerMinor="0" FeatureReleaseLevel="2">
                    <Driver Name="Drv C" Platform="2"/>
                    <Driver Name="Drv Shared" Platform="2"/>
                </Server>
                <Mapping ClientDriver="Client One" ServerDriver="Drv A" Platform="1"/>
                <Mapping ClientDriver="Client Two" ServerDriver="Drv B" Platform="3"/>
                <Mapping ClientDriver="Client Three" ServerDriver="Drv C" Platform="2"/>
                <Mapping ClientDriver="Client One" ServerDriver="Drv A" Platform="3"/>
            </Farm>
        farm.Save(FarmFile)
        Ui.WriteIni(servers)
        Return Ui.StartMain()
    End Function

    ''' <summary>The farm file's mappings as "client/server/platform".</summary>
    Private Function StoredMappings() As String()
        ' Mappings come back in file order with their platform, so a test sees both which mappings
        ' remain and where a rewritten one ends up.
        Return XElement.Load(FarmFile).<Mapping>.Select(Function(m) m.@ClientDriver & "/" & m.@ServerDriver & "/" & m.@Platform).ToArray()
    End Function

    Private Shared Function Rows(ByVal list As ListView) As String()
        ' Each row is shown as its text and first subitem joined by "/", so every item must have
        ' at least one subitem.
        Return list.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text & "/" & i.SubItems(1).Text).ToArray()
    End Function

    <Fact>
    Public Sub OptionsListsTheFarmServersWithTheirPlatformsAndOkStoresTheSelectedOnes()
        Dim main As frmPCMain = Start("BETA2K3")
        Dim listed As String() = Nothing
        Ui.Answer(CType(Sub(f As Form)
                            Dim options As frmPCOptions = CType(f, frmPCOptions)
                            listed = Rows(options.ListView1)
                            ' With the second row (BETA2K3) deselected, ALPHA2K and GAMMANT are
                            ' stored; NumberOfMFServers holds the last index, so two servers give
                            ' 1.
                            options.ListView1.Items(1).Selected = False
                            options.cmdOK.PerformClick()
                        End Sub, Action(Of Form)))
        main.mnuPCMainToolsOptions.PerformClick()
        Assert.Equal({"ALPHA2K/Windows 2000", "BETA2K3/Windows Server 2003", "GAMMANT/Windows NT"}, listed)
        Assert.Equal("HFARM", Module1.MFFarmName)
        Assert.Equal(1, Module1.NumberOfMFServers)
        ' Only the first two slots are checked, since pubMFServerName is a fixed array whose later
        ' slots hold nothing this test sets.
        Assert.Equal({"ALPHA2K", "GAMMANT"}, Module1.pubMFServerName.Take(2).ToArray())
    End Sub

    <Fact>
    Public Sub ImaTabListsTheFarmMappingsAndEditReplacesAndDeleteRemovesOne()
        Dim main As frmPCMain = Start("ALPHA2K")
        main.TabControl1.SelectedIndex = 1
        ' Selecting the tab loads the mappings through the message loop, so Pump must run before
        ' the list is read.
        Ui.Pump()
        ' The list shows only client and server driver, so the two "Client One" mappings on
        ' platforms 1 and 3 look identical here.
        Assert.Equal({"Client One/Drv A", "Client Two/Drv B", "Client Three/Drv C", "Client One/Drv A"}, Rows(main.ListView2))
        Assert.StartsWith("There were 4 Printer Driver Mappings found in the ", main.lblNumIMAMappings.Text)

        ' A farm that can't be reached keeps the dialog open with a message, and the row as it was.
        main.ListView2.Items(1).Selected = True
        ' With the file moved away the farm can't be reached. The reply presses OK and then Cancel
        ' because a failed OK leaves the dialog open. The file is moved back before the asserts so
        ' the later steps see the farm.
        File.Move(FarmFile, FarmFile & ".away")
        Ui.Answer(CType(Sub(f As Form)
                            Dim edit As frmEditMapping = CType(f, frmEditMapping)
                            edit.txtClientDrv.Text = "Client Two Edited"
                            edit.cmdOK.PerformClick()
                            edit.cmdCancel.PerformClick()
                        End Sub, Action(Of Form)))
        main.cmdEdit.PerformClick()
        File.Move(FarmFile & ".away", FarmFile)
        Assert.Equal({"Error contacting MFCOM Server"}, Ui.Messages)
        Assert.Equal("Client Two", main.ListView2.Items(1).Text)

        Ui.Answer(CType(Sub(f As Form)
                            Dim edit As frmEditMapping = CType(f, frmEditMapping)
                            edit.txtClientDrv.Text = "Client Two Edited"
                            edit.cmdOK.PerformClick()
                        End Sub, Action(Of Form)))
        main.cmdEdit.PerformClick()
        Assert.Equal("Client Two Edited", main.ListView2.Items(1).Text)
        ' After the edit the list keeps the row at index 1, but the file has the old mapping
        ' removed and the edited one appended at the end.
        Assert.Equal({"Client One/Drv A/1", "Client Three/Drv C/2", "Client One/Drv A/3", "Client Two Edited/Drv B/3"}, StoredMappings())

        ' Deleting the Windows Server 2003 mapping keeps the same names' Windows 2000 mapping.
        main.ListView2.Items(1).Selected = False
        ' Row 3 is the platform-3 "Client One"/"Drv A" mapping. The platform-1 mapping with the
        ' same names survives, so the delete matches on platform too.
        main.ListView2.Items(3).Selected = True
        ' "OK" answers the message box that confirms the delete.
        Ui.Answer("OK")
        main.cmdDeleteIMAMappings.PerformClick()
        Assert.Equal({"Client One/Drv A/1", "Client Three/Drv C/2", "Client Two Edited/Drv B/3"}, StoredMappings())
        Assert.Equal(3, main.ListView2.Items.Count)
        Assert.StartsWith("There were 3 Printer Driver Mappings found in the ", main.lblNumIMAMappings.Text)
        Dim inf As String = Path.Combine(Ui.Folder, "ima2k.inf")
        ' The old file is deleted first, so the assertion can only pass on what this save writes;
        ' the reply types the path into the save dialog and presses Save.
        File.Delete(inf)
        Ui.Answer(Ui.FileDialogReply(main.SaveFileDialog1, inf))
        main.mnuSaveAs2KWTSUPRN.PerformClick()
        ' Each mapping is written as the quoted client name, " = ", then the quoted server driver.
        Assert.Contains("""Client One"" = ""Drv A""", File.ReadAllLines(inf))
    End Sub

    <Fact>
    Public Sub PrinterDriversTabListsTheFarmsDriversTheirServersAndOneServersDrivers()
        ' All three servers are monitored, so the server combo lists them at indexes 1 to 3 in
        ' this order, after entry 0.
        Dim main As frmPCMain = Start("ALPHA2K", "BETA2K3", "GAMMANT")
        main.TabControl1.SelectedIndex = 2
        Ui.Pump()
        ' Drivers are listed server by server in farm order. Platform 2 is shown here as "Windows
        ' NT 4.0, TSE", not as the Options dialog's "Windows NT".
        Assert.Equal({"Drv A/Windows 2000", "Drv Shared/Windows 2000", "Drv B/Windows Server 2003", "Drv A/Windows Server 2003",
                      "Drv C/Windows NT 4.0, TSE", "Drv Shared/Windows NT 4.0, TSE"}, Rows(main.ListView1))
        Assert.Equal("6 Printer Drivers in the MetaFrame XP Farm", main.lblNumOfPrintDrivers.Text)

        ' Row 1 is "Drv Shared", which ALPHA2K and GAMMANT both hold on different platforms, so
        ' the server list matches drivers by name across platforms.
        main.ListView1.Items(1).Selected = True
        Ui.Pump()
        Assert.Equal({"ALPHA2K", "GAMMANT"}, main.lstServers.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray())
        Assert.Equal("2 Servers contain this driver", main.lblNumOfServers.Text)

        ' Index 2 is BETA2K3, the second server given to Start, and index 3 is GAMMANT.
        main.cboServers.SelectedIndex = 2
        Assert.Equal({"Drv B/Windows Server 2003", "Drv A/Windows Server 2003"}, Rows(main.ListView1))
        Assert.Equal("2 Printer Drivers on BETA2K3", main.lblNumOfPrintDrivers.Text)
        main.cboServers.SelectedIndex = 3
        Assert.Equal({"Drv C/Windows NT 4.0, TSE", "Drv Shared/Windows NT 4.0, TSE"}, Rows(main.ListView1))

        ' A Windows 2000 driver's icon needs the server's registry, which is out of reach here.
        main.cboServers.SelectedIndex = 1
        ' ALPHA2K's two drivers each fail with a message, and none is counted: two messages and "0
        ' Printer Drivers".
        Assert.StartsWith("Error enumerating ‘Drv A’ on ALPHA2K.", Ui.Messages.First())
        Assert.Equal(2, Ui.Messages.Count)
        Assert.Equal("0 Printer Drivers on ALPHA2K", main.lblNumOfPrintDrivers.Text)
    End Sub

    <Fact>
    Public Sub AddMappingForADriverWantsAClientDriverAndStoresTheMapping()
        Dim main As frmPCMain = Start("ALPHA2K")
        main.TabControl1.SelectedIndex = 2
        Ui.Pump()
        ' Row 2 is "Drv B" on BETA2K3, platform 3; selecting it fills lstServers, whose first
        ' entry the context menu item acts on.
        main.ListView1.Items(2).Selected = True
        Ui.Pump()
        main.lstServers.Items(0).Selected = True
        ' The first OK, with the client name empty, is refused with a message and the dialog stays
        ' open; the second OK, after the name is typed, stores the mapping.
        Ui.Answer(CType(Sub(f As Form)
                            Dim add As frmEditDrvMapping = CType(f, frmEditDrvMapping)
                            add.cmdDrvOK.PerformClick()
                            add.txtClientDrv.Text = "New Client"
                            add.cmdDrvOK.PerformClick()
                        End Sub, Action(Of Form)))
        main.ctxmnu4.PerformClick()
        Assert.Equal({"You are required to enter a Client driver name."}, Ui.Messages)
        ' The new mapping takes the driver's platform, 3.
        Assert.Contains("New Client/Drv B/3", StoredMappings())

        ' A mapping the farm holds already is stored again for its platform, not a second time.
        Ui.Answer(CType(Sub(f As Form)
                            Dim add As frmEditDrvMapping = CType(f, frmEditDrvMapping)
                            add.txtClientDrv.Text = "Client Two"
                            add.cmdDrvOK.PerformClick()
                        End Sub, Action(Of Form)))
        main.ctxmnu4.PerformClick()
        ' "Client Two"/"Drv B" on platform 3 is already in the farm, so adding it again leaves
        ' exactly one such entry.
        Assert.Equal(1, StoredMappings().Count(Function(m) m.StartsWith("Client Two/")))
        Assert.Contains("Client Two/Drv B/3", StoredMappings())

        ' As in the edit test, an unreachable farm makes OK fail and leave the dialog open, so the
        ' reply also presses Cancel. Last() is used because earlier messages are still in the
        ' list.
        File.Move(FarmFile, FarmFile & ".away")
        Ui.Answer(CType(Sub(f As Form)
                            Dim add As frmEditDrvMapping = CType(f, frmEditDrvMapping)
                            add.txtClientDrv.Text = "Other Client"
                            add.cmdDrvOK.PerformClick()
                            add.cmdCancel.PerformClick()
                        End Sub, Action(Of Form)))
        main.ctxmnu4.PerformClick()
        File.Move(FarmFile & ".away", FarmFile)
        Assert.Equal("Error contacting MFCOM Server", Ui.Messages.Last())

        main.TabControl1.SelectedIndex = 1
        Ui.Pump()
        ' Going back to the IMA tab reloads the list, so the mapping added through the drivers tab
        ' appears there.
        Assert.Contains("New Client/Drv B", Rows(main.ListView2))
    End Sub

    <Fact>
    Public Sub UpdTabShowsTheFarmPolicyAndSaveSettingsStoresTheChosenOne()
        Dim main As frmPCMain = Start("ALPHA2K")
        main.TabControl1.SelectedIndex = 3
        Ui.Pump()
        ' ACCPDriver "2" in the farm shows as the UPD-only choice.
        Assert.True(main.rdoUPDOnly.Checked)
        ' The per-server UPD settings need the servers' registry, which is out of reach here.
        Assert.StartsWith("Error reading remote registry.  Please verify you have access to ALPHA2K.", Ui.Messages.Single())

        main.rdoBoth.Checked = True
        ' "Cancel" answers the save's confirmation, and the farm keeps "2".
        Ui.Answer("Cancel")
        main.cmdSaveSettings.PerformClick()
        Assert.Equal("2", XElement.Load(FarmFile).@ACCPDriver)
        main.rdoNativeOnly.Checked = True
        Ui.Answer("OK")
        main.cmdSaveSettings.PerformClick()
        ' Native-only confirmed with OK is stored as "1".
        Assert.Equal("1", XElement.Load(FarmFile).@ACCPDriver)
    End Sub
End Class
