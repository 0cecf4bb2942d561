''' <summary>
''' Drives frmPCMain end to end through the Ui helper. Ui.Analyse or Ui.StartMain returns a form
''' built from the given server names and event entries, and Ui.Answer queues the replies that the
''' next message boxes or dialogs get, either button texts or actions run on the dialog form.
''' Assertions then read the failed-driver tree, the suggestion list, the status bar and the Mapping
''' elements of MetaFrameFarm.xml in Ui.Folder, the store that the MetaFrameCOM classes load and
''' save on every call. Each test picks the row it acts on by setting TreeView1.SelectedNode before
''' clicking a button, because the buttons work on the selection.
''' </summary>
Public Class AnalysisTests
    Private Shared ReadOnly Servers() As String = {"TSW2K01", "TSW2K301", "TSNT401"}

    ''' <summary>
    ''' Returns the texts of the root's children in display order. Tests compare whole arrays, so
    ''' both order and repeated names count.
    ''' </summary>
    Private Shared Function Tree(ByVal main As frmPCMain) As String()
        Return main.TreeView1.Nodes(0).Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToArray()
    End Function

    ''' <summary>
    ''' Returns the lstSuggestedDriver items as strings, which is empty when the selected row has no
    ''' suggestions.
    ''' </summary>
    Private Shared Function Suggested(ByVal main As frmPCMain) As String()
        Return main.lstSuggestedDriver.Items.Cast(Of Object)().Select(Function(o) CStr(o)).ToArray()
    End Function

    ''' <summary>
    ''' Reads the farm file again on each call and renders each Mapping as client=server=platform.
    ''' For example, a mapping stored for Windows Server 2003 renders as "A=B=3", matching
    ''' metaFramePlatformWin2003.
    ''' </summary>
    Private Shared Function Mappings() As String()
        Return XDocument.Load(Path.Combine(Ui.Folder, "MetaFrameFarm.xml")).Root.Elements("Mapping").
            Select(Function(m) m.@ClientDriver & "=" & m.@ServerDriver & "=" & m.@Platform).ToArray()
    End Function

    <Fact>
    Public Sub StartListsEachFailedDriverPerPlatformLeavingOutMappedAndRemovedAndReloadRunsAgain()
        Ui.Reset()
        Ui.WriteIni(Servers)
        ' Edits the ini written for the servers in place: its last line becomes "0" and a driver
        ' name is appended after it. That driver never appears in the tree below, even though an
        ' event entry names it.
        Dim ini As List(Of String) = File.ReadAllLines(Path.Combine(Ui.Folder, "pcconfig.ini")).ToList()
        ini(ini.Count - 1) = "0"
        ini.Add("Canon BJC-80")
        File.WriteAllLines(Path.Combine(Ui.Folder, "pcconfig.ini"), ini)
        ' Only five rows come from these nine entries. The DocuPrint, BJC-80 and Spooler Driver
        ' names and the entry with no name are all absent from the tree asserted below.
        Ui.WriteEvents("1106|HP LaserJet 4L", "1107|HP LaserJet 1000", "1107|HP LaserJet 1000", "1103|Xerox DocuPrint N17",
                    "1103|HP DeskJet 840C", "1106", "7036|Spooler Driver", "1106|Canon BJC-80", "1106|Samsung ML-1710 (PCL)")
        Dim main As frmPCMain = Ui.StartMain()
        ' The first Start is answered Cancel and must leave Next and Back disabled; the second
        ' Start runs the analysis.
        Ui.Answer("Cancel")
        main.cmdStart.PerformClick()
        Assert.False(main.cmdNext.Enabled)
        Assert.False(main.cmdBack.Enabled)
        main.cmdStart.PerformClick()
        Ui.Pump()

        Assert.Equal("PRINTFARM", main.TreeView1.Nodes(0).Text)
        Assert.Equal({"HP LaserJet 4L", "HP LaserJet 1000", "Samsung ML-1710 (PCL)", "HP LaserJet 1000", "HP DeskJet 840C"}, Tree(main))
        ' The status bar counts from the selected row, so "1 of 5" means the first of five rows is
        ' selected. That is also why Back is off and Next is on.
        Assert.StartsWith("1 of 5 ", main.sbarRight.Text)
        Assert.False(main.cmdBack.Enabled)
        Assert.True(main.cmdNext.Enabled)
        ' Trim is used because the caption may carry spaces around the word.
        Assert.Equal("Reload", Trim(main.cmdStart.Text))

        ' A reload replaces the tree rather than adding to it. It asks first, and the queued OK
        ' answers that question. The two rows come out in the opposite order to the log entries.
        Ui.WriteEvents("1103|Lexmark Z12", "1106|HP LaserJet 4L")
        Ui.Answer("OK")
        main.cmdStart.PerformClick()
        Ui.Pump()
        Assert.StartsWith("Click OK to proceed with reloading", Ui.Messages.Last())
        Assert.Equal({"HP LaserJet 4L", "Lexmark Z12"}, Tree(main))
        Assert.StartsWith("1 of 2 ", main.sbarRight.Text)
    End Sub

    <Fact>
    Public Sub TreeNextAndBackShowPlatformConfiguredDriverAndTheSuggestionsOfThePlatformsDatabase()
        ' The 4050 mapping in the farm failed again after the last run, so it is listed with it.
        Dim main As frmPCMain = Ui.Analyse(Servers, "1106|HP LaserJet 4L", "1107|HP LaserJet 4050 Series PCL 6|-1",
                                        "1107|HP LaserJet 1000", "1103|HP DeskJet 840C")
        ' Two drivers appear twice. The walk below shows that node 2's copy is on Windows 2000 and
        ' node 3's copy is on Windows Server 2003.
        Assert.Equal({"HP LaserJet 4L", "HP LaserJet 4050 Series PCL 6", "HP LaserJet 1000",
                      "HP LaserJet 4050 Series PCL 6", "HP LaserJet 1000", "HP DeskJet 840C"}, Tree(main))

        ' Selecting a node fills the detail labels at once. Node 2 has no suggestions and shows "3
        ' of 6".
        main.TreeView1.SelectedNode = main.TreeView1.Nodes(0).Nodes(2)
        Assert.Equal("HP LaserJet 1000", main.lblFailedPrinter.Text)
        Assert.Equal("Windows 2000", main.lblPlatform.Text)
        Assert.Empty(Suggested(main))
        Assert.StartsWith("3 of 6 ", main.sbarRight.Text)

        ' Each Next moves the selection one node down and refreshes every label. Node 3's driver
        ' already has a farm mapping for its platform, so the label shows the configured driver.
        main.cmdNext.PerformClick()
        Assert.Equal("Windows Server 2003", main.lblPlatform.Text)
        Assert.Equal("HP LaserJet 4000 Series PCL6", main.lblConfiguredDriver.Text)
        main.cmdNext.PerformClick()
        Assert.Equal({"HP LaserJet 1100"}, Suggested(main))
        ' A row without a mapping shows an empty configured-driver label, not the previous row's
        ' value.
        Assert.Equal("", main.lblConfiguredDriver.Text)
        main.cmdNext.PerformClick()
        Assert.Equal("Windows NT Server 4.0, TSE.", main.lblPlatform.Text)
        Assert.Equal({"HP DeskJet 820C"}, Suggested(main))
        ' Next is disabled at the last node.
        Assert.False(main.cmdNext.Enabled)

        ' Back steps one node up from the selection, so from node 1 it lands on node 0, the first
        ' row, and that disables Back.
        main.TreeView1.SelectedNode = main.TreeView1.Nodes(0).Nodes(1)
        main.cmdBack.PerformClick()
        Assert.Equal("HP LaserJet 4L", main.lblFailedPrinter.Text)
        Assert.Equal({"HP LaserJet 4", "HP LaserJet 4000 Series PCL"}, Suggested(main))
        Assert.False(main.cmdBack.Enabled)
    End Sub

    <Fact>
    Public Sub AddAndAddCustomStoreTheMappingInTheFarmMarkTheNodeAndAskBeforeOverriding()
        Dim main As frmPCMain = Ui.Analyse(Servers, "1107|HP LaserJet 1000", "1106|Samsung ML-1710 (PCL)")
        ' Counts the mappings before any change, for the net check at the end of this test.
        Dim before As Integer = Mappings().Length

        ' Node 2 gets its first suggestion. The farm stores it with platform code 3, and the node
        ' switches to image 2.
        main.TreeView1.SelectedNode = main.TreeView1.Nodes(0).Nodes(2)
        main.lstSuggestedDriver.SelectedIndex = 0
        Ui.Answer("OK")
        main.cmdSuggestedAdd.PerformClick()
        Assert.Contains("HP LaserJet 1000=HP LaserJet 1100=3", Mappings())
        Assert.Equal(2, main.TreeView1.Nodes(0).Nodes(2).ImageIndex)
        Assert.Equal("HP LaserJet 1100", main.lblConfiguredDriver.Text)

        ' RadioButton2 switches to custom entry and shows the Server 2003 custom box for this row.
        main.RadioButton2.Checked = True
        Assert.True(main.cbo2K3CustomDriver.Visible)
        main.cbo2K3CustomDriver.SelectedIndex = main.cbo2K3CustomDriver.FindStringExact("HP LaserJet 4")
        ' The override question is the last message shown. Answering OK replaces the stored
        ' mapping for this client driver and platform instead of adding a second one.
        Ui.Answer("OK", "OK")
        main.cmdAddCustom.PerformClick()
        Assert.Equal("This Printer Driver already has a mapping. Are you sure you want to override?", Ui.Messages.Last())
        Assert.Contains("HP LaserJet 1000=HP LaserJet 4=3", Mappings())
        Assert.DoesNotContain("HP LaserJet 1000=HP LaserJet 1100=3", Mappings())
        ' Text of only spaces counts as no driver: the prompt appears and the farm is unchanged.
        main.cbo2K3CustomDriver.Text = "   "
        main.cmdAddCustom.PerformClick()
        Assert.Equal("Please enter a customer Printer Driver", Ui.Messages.Last())
        Assert.Contains("HP LaserJet 1000=HP LaserJet 4=3", Mappings())
        ' An Add that the farm can't store leaves the row as it was.
        Dim farm As String = Path.Combine(Ui.Folder, "MetaFrameFarm.xml")
        ' With the farm file moved away, FarmFile.Load throws, so this Add shows the MFCOM error
        ' and leaves both the label and the WorkingDrivers row as they were. The file is moved
        ' back before the asserts so that later steps can reach the farm again.
        File.Move(farm, farm & ".away")
        main.RadioButton1.Checked = True
        main.lstSuggestedDriver.SelectedIndex = 0
        Ui.Answer("OK", "OK")
        main.cmdSuggestedAdd.PerformClick()
        File.Move(farm & ".away", farm)
        Assert.Equal("Error contacting MFCOM Server", Ui.Messages.Last())
        Assert.Equal("HP LaserJet 4", main.lblConfiguredDriver.Text)
        ' Row 2 of WorkingDrivers matches tree node 2 here, and its column 1 holds the same
        ' configured driver the label shows.
        Assert.Equal("HP LaserJet 4", Module1.WorkingDrivers(2, 1))
        Ui.Messages.Clear()

        ' Node 1 in custom mode with nothing chosen in its box gives the same prompt.
        main.TreeView1.SelectedNode = main.TreeView1.Nodes(0).Nodes(1)
        main.RadioButton2.Checked = True
        main.cmdAddCustom.PerformClick()
        Assert.Equal("Please enter a customer Printer Driver", Ui.Messages.Last())
        ' The count is before + 1: the suggested add adds one, the override removes one and adds
        ' one, and the failed and rejected adds add none.
        Assert.Equal(before + 1, Mappings().Length)

        ' Node 1 uses the Windows 2000 box, so its mapping is stored with platform code 1.
        main.cbo2KCustomDriver.SelectedIndex = main.cbo2KCustomDriver.FindStringExact("HP DeskJet 660C")
        main.cmdAddCustom.PerformClick()
        Assert.Contains("Samsung ML-1710 (PCL)=HP DeskJet 660C=1", Mappings())
        Assert.Equal(2, main.TreeView1.Nodes(0).Nodes(1).ImageIndex)
    End Sub

    <Fact>
    Public Sub RemoveTakesADriverOffTheListAndTheRemovedPrintersDialogPutsItBack()
        Dim main As frmPCMain = Ui.Analyse(Servers, "1106|HP LaserJet 4L", "1106|Samsung ML-1710 (PCL)")
        ' Removing node 0 shrinks the tree to one row and moves the selection to the remaining
        ' row, whose driver has no suggestions.
        main.TreeView1.SelectedNode = main.TreeView1.Nodes(0).Nodes(0)
        main.cmdRemoveFromList.PerformClick()
        Assert.Equal("Printer Driver was removed successfully", Ui.Messages.Last())
        Assert.Equal({"Samsung ML-1710 (PCL)"}, Tree(main))
        Assert.Equal("Samsung ML-1710 (PCL)", main.lblFailedPrinter.Text)
        Assert.Empty(Suggested(main))

        Dim listed As String() = Nothing
        ' The queued action runs against the dialog that the menu opens. It records the removed
        ' list, puts its first entry back and closes the dialog.
        Ui.Answer(CType(Sub(f As Form)
                            Dim d As frmRemovedDrivers = CType(f, frmRemovedDrivers)
                            listed = d.lstRemovedPrinters.Items.Cast(Of Object)().Select(Function(o) CStr(o)).ToArray()
                            d.lstRemovedPrinters.SelectedIndex = 0
                            d.cmdAddToList.PerformClick()
                            d.cmdClose.PerformClick()
                        End Sub, Action(Of Form)))
        main.mnuRemovedPrinters.PerformClick()
        Assert.Equal({"HP LaserJet 4L"}, listed)
        ' The driver put back returns to its old place ahead of the other row, and its suggestions
        ' show again. The removed count becomes -1 once the list is empty.
        Assert.Equal({"HP LaserJet 4L", "Samsung ML-1710 (PCL)"}, Tree(main))
        Assert.Equal({"HP LaserJet 4", "HP LaserJet 4000 Series PCL"}, Suggested(main))
        Assert.Equal(-1, Module1.NumberOfRemovedPrintDrivers)

        ' Options' OK then still resets the list for a new analysis.
        Ui.Answer(CType(Sub(f As Form) CType(f, frmPCOptions).cmdOK.PerformClick(), Action(Of Form)))
        ' OK in the Options dialog clears the whole tree, root included, and resets the status
        ' text to 0 of 0.
        main.mnuPCMainToolsOptions.PerformClick()
        Assert.Equal(0, main.TreeView1.Nodes.Count)
        Assert.Equal("0 of 0 Failed Printer Drivers", main.sbarRight.Text)
    End Sub

    <Fact>
    Public Sub ThisRunsMappingsListEachAddedOneAndDeleteRemovesOnlyTheSelectedOne()
        ' The same failed driver mapped for two platforms gives two rows with one client driver.
        Dim main As frmPCMain = Ui.Analyse({"TSW2K01", "TSW2K301"}, "1107|HP LaserJet 1000")
        ' Each pass maps the selected row through custom entry. Filling both boxes lets the same
        ' loop serve a Windows 2000 row and a Windows Server 2003 row.
        For Each node As TreeNode In main.TreeView1.Nodes(0).Nodes
            main.TreeView1.SelectedNode = node
            main.RadioButton2.Checked = True
            main.cbo2KCustomDriver.Text = "HP LaserJet 4"
            main.cbo2K3CustomDriver.Text = "HP LaserJet 4"
            Ui.Answer("OK")
            main.cmdAddCustom.PerformClick()
        Next
        ' Tab 1 lists the mappings made in this session; sub-item 2 holds the platform text.
        main.TabControl1.SelectedIndex = 1
        Ui.Pump()
        Assert.Equal({"Windows 2000", "Windows Server 2003"}, main.ListViewSessionMappings.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(2).Text).ToArray())

        ' Deleting the first session row removes only its Windows 2000 mapping from the farm. The
        ' Server 2003 mapping for the same client driver stays, and the count label drops to 1.
        main.ListViewSessionMappings.Items(0).Selected = True
        Ui.Answer("OK")
        main.cmdDeleteSessionMappings.PerformClick()
        Assert.Equal({"HP LaserJet 1000=HP LaserJet 4=3"}, Mappings().Where(Function(m) m.StartsWith("HP LaserJet 1000=")).ToArray())
        Assert.Equal({"Windows Server 2003"}, main.ListViewSessionMappings.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(2).Text).ToArray())
        Assert.StartsWith("There have been 1 Printer Driver Mappings made since ", main.lblNumSessionMappings.Text)
    End Sub

    <Fact>
    Public Sub FileExportsHoldTheListsRowsAndTheFarmsMappingsOfEachPlatform()
        Dim main As frmPCMain = Ui.Analyse(Servers, "1106|HP LaserJet 4L", "1107|HP LaserJet 1000", "1103|HP DeskJet 840C")
        ' Node 0's first suggestion creates the Windows 2000 mapping that the IMA export checks
        ' below.
        main.TreeView1.SelectedNode = main.TreeView1.Nodes(0).Nodes(0)
        main.lstSuggestedDriver.SelectedIndex = 0
        Ui.Answer("OK")
        main.cmdSuggestedAdd.PerformClick()

        ' Deletes the target first, so a file left by an earlier step cannot pass a check. It then
        ' answers the save dialog with that path and returns the lines that were written.
        Dim export = Function(item As MenuItem, name As String) As String()
                         Dim file As String = Path.Combine(Ui.Folder, name)
                         IO.File.Delete(file)
                         Ui.Answer(Ui.FileDialogReply(main.SaveFileDialog1, file))
                         item.PerformClick()
                         Return IO.File.ReadAllLines(file)
                     End Function
        Dim ima As String() = export(main.mnuSaveIMA, "ima.txt")
        ' The IMA export has one mapping section per platform, in the order NT, 2000, 2003. Each
        ' section's first mapping sits two lines below its heading.
        Dim nt As Integer = Array.IndexOf(ima, "Windows NT 4.0 Terminal Server Edition (TSE) - Mappings")
        Dim w2k As Integer = Array.IndexOf(ima, "Microsoft Windows 2000 Terminal Services - Mappings")
        Dim w2k3 As Integer = Array.IndexOf(ima, "Microsoft Windows Server 2003 Terminal Services - Mappings")
        Assert.True(nt >= 0 AndAlso nt < w2k AndAlso w2k < w2k3)
        Assert.Equal(nt + 2, Array.IndexOf(ima, """Xerox DocuPrint N17"" = ""HP LaserJet 5Si"""))
        Assert.Equal(w2k + 2, Array.IndexOf(ima, """HP LaserJet 4L"" = ""HP LaserJet 4"""))
        Assert.Equal(w2k3 + 2, Array.IndexOf(ima, """HP LaserJet 4050 Series PCL 6"" = ""HP LaserJet 4000 Series PCL6"""))
        ' The IMA file holds only farm mappings, so a failed driver with no mapping is absent from
        ' it.
        Assert.DoesNotContain(ima, Function(l) l.Contains("DeskJet 840C"))
        ' A cancelled export writes nothing, not even over the file saved last.
        For Each item As MenuItem In {main.mnuSaveAsTSEWTSUPRN, main.mnuSaveAs2KWTSUPRN, main.mnuSaveAs2K3WTSUPRN}
            Ui.Answer(CType(Sub(f As Form) CType(f.CancelButton, Button).PerformClick(), Action(Of Form)))
            item.PerformClick()
            Assert.Equal(ima, File.ReadAllLines(Path.Combine(Ui.Folder, "ima.txt")))
        Next

        ' In each INF, the lines after [ClientPrinters] and the line that follows it hold that
        ' platform's farm mappings as quoted client = server pairs. Each unmapped failed driver of
        ' that platform is written as a commented line with an empty target.
        Dim tse As String() = export(main.mnuSaveAsTSEWTSUPRN, "tse.inf")
        Assert.Equal({";""HP DeskJet 840C"" = """"", """Xerox DocuPrint N17"" = ""HP LaserJet 5Si"""}, tse.SkipWhile(Function(l) l <> "[ClientPrinters]").Skip(2).ToArray())
        Dim inf2k As String() = export(main.mnuSaveAs2KWTSUPRN, "2k.inf")
        Assert.Equal({"""HP LaserJet 4L"" = ""HP LaserJet 4""", ";""HP LaserJet 1000"" = """""}, inf2k.SkipWhile(Function(l) l <> "[ClientPrinters]").Skip(2).ToArray())
        Dim inf2k3 As String() = export(main.mnuSaveAs2K3WTSUPRN, "2k3.inf")
        Assert.Equal({";""HP LaserJet 1000"" = """"", """HP LaserJet 4050 Series PCL 6"" = ""HP LaserJet 4000 Series PCL6"""}, inf2k3.SkipWhile(Function(l) l <> "[ClientPrinters]").Skip(2).ToArray())
        ' The fixed index checks the exact number of lines written before the Server 2003 file's
        ' [Identification] header.
        Assert.Equal("[Identification]", inf2k3(12))
    End Sub

    <Fact>
    Public Sub ExitAsksAndClosingSavesTheListThatTheNextStartShowsWithoutANewAnalysis()
        Dim main As frmPCMain = Ui.Analyse(Servers, "1106|HP LaserJet 4L", "1103|HP DeskJet 840C")
        ' OK on the menu ends the process (End), so only its question is answered here.
        Ui.Answer("Cancel")
        main.mnuPCMainFileExit.PerformClick()
        Assert.Equal("Are you sure you want to exit Project Compatibility?", Ui.Messages.Last())
        Assert.False(main.IsDisposed)
        ' Cancelling exit saves nothing, so the save file still begins with NeverRun.
        Assert.Equal("NeverRun", File.ReadAllLines(Path.Combine(Ui.Folder, "PCSaveData.pc"))(0))

        Ui.Answer("Cancel")
        main.Close()
        Assert.False(main.IsDisposed)
        Ui.Answer("OK")
        main.Close()
        Assert.True(main.IsDisposed)
        ' There are three questions: one from the menu and one from each Close.
        Assert.Equal(3, Ui.Messages.Where(Function(m) m = "Are you sure you want to exit Project Compatibility?").Count())

        Dim saved As String() = {"pcconfig.ini", "PCSaveData.pc"}
        Dim contents As String() = saved.Select(Function(f) File.ReadAllText(Path.Combine(Ui.Folder, f))).ToArray()
        ' The save file's first line is the first row's driver.
        Assert.Equal("HP LaserJet 4L", contents(1).Split(ControlChars.Lf)(0).TrimEnd())
        ' Only the two captured files are written back after the reset, and no event entries are
        ' written. The next start's tree can therefore come only from the saved list.
        Ui.Reset()
        For i As Integer = 0 To 1
            File.WriteAllText(Path.Combine(Ui.Folder, saved(i)), contents(i))
        Next
        Ui.WriteEvents()
        main = Ui.StartMain()
        Assert.Equal({"HP LaserJet 4L", "HP DeskJet 840C"}, Tree(main))
        Assert.StartsWith("1 of 2 ", main.sbarRight.Text)
        ' A start from saved data keeps the caption Start, and the server names come back from the
        ' ini in their original order.
        Assert.Equal("Start", Trim(main.cmdStart.Text))
        Assert.Equal(Servers, Module1.pubMFServerName.Take(3).ToArray())
    End Sub
End Class
