''' <summary>
''' Covers a start from an already written pcconfig.ini, the Options dialog's checks, the help
''' menu's links, the About box and the lists of monitored servers. Each test starts through
''' StartConfigured, which resets the data files and Module1, writes the config for the given
''' servers and shows the main window. Replies for dialogs are queued with Ui.Answer before the
''' click that opens them, and the queue answers them in order. Results are read mostly from
''' Module1's shared fields, where the program keeps its settings and driver lists.
''' </summary>
Public Class StartupAndHelpTests
    ''' <summary>
    ''' The exit prompt is recorded in Messages when the main window is closed, and is still there
    ''' after a restart because StartMain does not clear Messages.
    ''' </summary>
    Private Const Confirm As String = "Are you sure you want to exit Project Compatibility?"

    ''' <summary>Starts the program with pcconfig.ini configured for the given servers.</summary>
    Private Shared Function StartConfigured(ParamArray servers() As String) As frmPCMain
        Ui.Reset()
        Ui.WriteIni(servers)
        Return Ui.StartMain()
    End Function

    ''' <summary>Runs the action and returns what the frmListMFServers it opens lists.</summary>
    Private Shared Function Listed(ByVal show As Action) As String()
        ' The reply fills items and closes the list so the calling click returns; if show opens no
        ' such dialog, Nothing is returned.
        Dim items() As String = Nothing
        Ui.Answer(New Action(Of Form)(Sub(f)
                                          items = CType(f, frmListMFServers).ListBox1.Items.Cast(Of String)().ToArray()
                                          f.Close()
                                      End Sub))
        show()
        Return items
    End Function

    <Fact>
    Public Sub ConfiguredStartLoadsDriverListsAndDatabasesAndTheExitSaveIsReadAtTheNextStart()
        ' Two servers are configured, so NumberOfMFServers is expected as 1 later.
        Dim main As frmPCMain = StartConfigured("TSW2K01", "TSNT401")
        Assert.Empty(Ui.Messages)
        Assert.Equal({"HP LaserJet 4", "HP LaserJet 5Si", "HP DeskJet 820C", "Lexmark Optra S 1855", "Epson Stylus COLOR 800"}, main.cboNTCustomDriver.Items.Cast(Of String)())
        Assert.Equal(6, main.cbo2KCustomDriver.Items.Count)
        Assert.Equal({"HP LaserJet 4", "HP LaserJet 1100", "HP Color LaserJet 2500 PCL 6", "Epson Stylus C60", "Lexmark Optra S 1855"}, main.cbo2K3CustomDriver.Items.Cast(Of String)())
        Assert.Equal({5, 6, 5}, {Module1.NumberOfTSEDrivers, Module1.NumberOf2KDrivers, Module1.NumberOf2K3Drivers})
        ' The driver arrays are read at the index equal to their count, which holds the last combo
        ' entry; for example NumberOfTSEDrivers is 5 and TSEDrivers(5) is the fifth item of
        ' cboNTCustomDriver.
        Assert.Equal({"Epson Stylus COLOR 800", "Brother HL-1250", "Lexmark Optra S 1855"}, {Module1.TSEDrivers(5), Module1.W2KDrivers(6), Module1.W2K3Drivers(5)})
        Assert.Equal({2, 3, 2}, {Module1.NumberOfTSECompatMappings, Module1.NumberOf2KCompatMappings, Module1.NumberOf2K3CompatMappings})
        Assert.Equal({"10/22/2003", "10/22/2003", "10/22/2003"}, {Module1.CompatMappingsTSEDate, Module1.CompatMappings2KDate, Module1.CompatMappings2K3Date})
        ' The second index, 0 and 1, holds the two driver names of one compatibility mapping.
        Assert.Equal({"Lexmark Z12", "Lexmark Optra S 1855"}, {Module1.CompatMappingsTSE(2, 0), Module1.CompatMappingsTSE(2, 1)})
        Assert.Equal({"HP LaserJet 4L", "HP LaserJet 4000 Series PCL"}, {Module1.CompatMappings2K(3, 0), Module1.CompatMappings2K(3, 1)})
        Assert.Equal({"HP LaserJet 1000", "HP LaserJet 1100"}, {Module1.CompatMappings2K3(0, 0), Module1.CompatMappings2K3(0, 1)})
        Assert.Equal("MetaFrame XP server's Event Log analysis needed, press Start.", main.sbarLeft.Text)
        Assert.Equal("0 of 0 Failed Printer Drivers", main.sbarRight.Text)

        ' A Start that finds no failed drivers leaves nothing to save; the next start takes the
        ' empty save as nothing saved yet.
        Ui.WriteEvents()
        main.cmdStart.PerformClick()
        Ui.Pump()
        Ui.Messages.Clear()
        ' Closing saves pcconfig.ini; the next start reads it back without opening Options.
        File.Delete(Path.Combine(Ui.Folder, "pcconfig.ini"))
        Ui.Answer("OK")
        main.Close()
        Ui.Pump()
        ' Closing after a Start with no failures writes an empty save file.
        Assert.Equal("", File.ReadAllText(Path.Combine(Ui.Folder, "PCSaveData.pc")))
        ' These fields are set to values unlike those saved, because StartMain does not reset
        ' Module1; finding the saved values afterwards shows they were read at restart.
        Module1.NumberOfMFServers = -1
        Array.Clear(Module1.pubMFServerName, 0, 2)
        Module1.PCDriverDBFilename2K3 = Nothing
        main = Ui.StartMain()
        ' Only the exit prompt is recorded: the restart opened no Options dialog and raised no
        ' error.
        Assert.Equal({Confirm}, Ui.Messages)
        Assert.Equal("0 of 0 Failed Printer Drivers", main.sbarRight.Text)
        Assert.Equal(0, main.TreeView1.Nodes.Count)
        Assert.Equal({"TSW2K01", "TSNT401"}, {Module1.pubMFServerName(0), Module1.pubMFServerName(1)})
        Assert.Equal(1, Module1.NumberOfMFServers)
        Assert.Equal(Path.Combine(Ui.Folder, "PC Driver Database for Windows Server 2003.db"), Module1.PCDriverDBFilename2K3)
        Assert.Equal(2, Module1.NumberOf2K3CompatMappings)
    End Sub

    <Fact>
    Public Sub OptionsRefusesAnEmptyDatabaseAndCancelLeavesTheSettings()
        Dim main As frmPCMain = StartConfigured("TSW2K01", "TSNT401")
        Dim tse As String = Module1.PCDriverDBFilenameTSE
        Dim stayedOpen As Boolean
        Ui.Answer(New Action(Of Form)(Sub(f)
                                          Dim o As frmPCOptions = CType(f, frmPCOptions)
                                          ' The TSE path is changed, and the 2K path set to a
                                          ' single space, which counts as no database.
                                          o.txtWtsuprnFileNameTSE.Text = Path.Combine(Ui.Folder, "other.db")
                                          o.txtWtsuprnFileName2K.Text = " "
                                          o.ListView1.Items(0).Selected = False
                                          o.cmdOK.PerformClick()
                                          ' Visible is read right after OK, so stayedOpen shows
                                          ' that the refusal kept the dialog open; Cancel then
                                          ' closes it.
                                          stayedOpen = o.Visible
                                          o.cmdCancel.PerformClick()
                                      End Sub))
        main.mnuPCMainToolsOptions.PerformClick()
        Assert.Single(Ui.Messages)
        Assert.StartsWith("You are required to enter a Windows NT, Windows 2000 and Windows Server 2003 database", Ui.Messages(0))
        Assert.True(stayedOpen)
        ' Cancel keeps the settings as they were before the dialog, including the changed TSE path
        ' and the deselected server.
        Assert.Equal(tse, Module1.PCDriverDBFilenameTSE)
        Assert.Equal(Path.Combine(Ui.Folder, "PC Driver Database for Windows 2000.db"), Module1.PCDriverDBFilename2K)
        Assert.Equal(1, Module1.NumberOfMFServers)
        Assert.Equal({"TSW2K01", "TSNT401"}, {Module1.pubMFServerName(0), Module1.pubMFServerName(1)})
        Assert.False(CBool(Module1.OptionsChanged))
        Assert.False(Module1.ChangeFlag)
    End Sub

    <Fact>
    Public Sub HelpLinksLinkLabelAndGuideReachTheBrowser()
        Dim main As frmPCMain = StartConfigured("TSW2K01")
        ' LinkLabel offers no public way to click a link, so the protected OnLinkClicked is called
        ' by reflection to raise LinkClicked.
        Dim onLinkClicked As Reflection.MethodInfo = GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        ' Each navigation writes one "Navigate: " line to standard output; splitting on line feeds
        ' and dropping empty entries gives one entry per click.
        Dim lines() As String = Ui.Output(Sub()
                                              main.MenuItem6.PerformClick()
                                              main.MenuItem11.PerformClick()
                                              main.MenuItem12.PerformClick()
                                              main.MenuItem14.PerformClick()
                                              main.MenuItem15.PerformClick()
                                              onLinkClicked.Invoke(main.LinkLabel6, {New LinkLabelLinkClickedEventArgs(main.LinkLabel6.Links(0))})
                                          End Sub).Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
        Assert.Equal({"Navigate: http://www.dabcc.com",
                      "Navigate: http://www.solutions-provider.example",
                      "Navigate: http://www.consulting-partner.example",
                      "Navigate: http://www.printingsupport.com",
                      "Navigate: " & Ui.Folder & "\Project Compatibility Administrator Guide.pdf"}, lines.Take(5))
        ' The sixth address is matched by pattern, so any single word is accepted in its host
        ' name.
        Assert.Matches("^Navigate: http://knowledgebase\.\w+\.com/kb/entry!default\.jspa\?categoryID=118&entryID=2837&fromSearchPage=true$", lines(5))
        ' Six lines for six clicks: each one navigates exactly once.
        Assert.Equal(6, lines.Length)
        ' The guide is opened as a file in the program folder, which the test expects to exist.
        Assert.True(File.Exists(Path.Combine(Ui.Folder, "Project Compatibility Administrator Guide.pdf")))
    End Sub

    <Fact>
    Public Sub AboutShowsNameVersionAndBuildDate()
        Dim main As frmPCMain = StartConfigured("TSW2K01")
        Dim shown() As String = Nothing
        Ui.Answer(New Action(Of Form)(Sub(f)
                                          Dim a As frmPCAbout = CType(f, frmPCAbout)
                                          ' The labels are read before Close is pressed, while the
                                          ' dialog is still shown.
                                          shown = {a.lblName.Text, a.lblVersion.Text, a.lblBuildDate.Text}
                                          a.cmdClose.PerformClick()
                                      End Sub))
        main.mnuPCMainHelpAbout.PerformClick()
        Assert.Equal({"Project Compatibility 3.1.1", "Version 3.1.1", "Build Date: October 22, 2003"}, shown)
    End Sub

    <Fact>
    Public Sub MonitoredServersAndLegendListTheServersChosenInOptions()
        Dim main As frmPCMain = StartConfigured("TSW2K01")
        Ui.Answer(New Action(Of Form)(Sub(f)
                                          Dim o As frmPCOptions = CType(f, frmPCOptions)
                                          o.ListView1.Items(0).Selected = False
                                          o.cmdOK.PerformClick()
                                      End Sub))
        main.mnuPCMainToolsOptions.PerformClick()
        ' Options listed TSW2K301 and TSNT401 after the first row, so deselecting that row leaves
        ' these two; the menu item and the Legend button both open the same server list.
        Assert.Equal({"TSW2K301", "TSNT401"}, Listed(AddressOf main.MenuItem9.PerformClick))
        Assert.Equal({"TSW2K301", "TSNT401"}, Listed(AddressOf main.cmdLegend.PerformClick))
        Assert.Empty(Ui.Messages)
    End Sub
End Class
