''' <summary>
''' Tests the mapping-database update end to end. Each test writes a version file and three mapping
''' databases into a folder that a local HTTP server serves. It then starts the main window with one
''' analysed server, clicks the update menu item and answers the dialogs that open. Finally it
''' checks the stored files, the messages shown and the drivers the main window suggests afterwards.
''' Analysed has to run before Update, because it resets the version file and starts the server.
''' </summary>
Public Class UpdateTests
    ''' <summary>The update server's folder; the tests write the files it serves into pc\.</summary>
    Private Shared ReadOnly Www As String = Directory.CreateDirectory(Path.Combine(Ui.Folder, "UpdateWww", "pc")).Parent.FullName
    ''' <summary>
    ''' Shared by every test in the class, so the server is started only once on its port even
    ''' though each test calls Analysed.
    ''' </summary>
    Private Shared serverStarted As Boolean

    <Fact>
    Public Sub UpdateWritesAllThreeDatabasesReportsEachAndTheMainWindowReloadsThem()
        ' The 2003 database has fewer lines than the two before it, so a progress bar carried over
        ' from them would cut it short; its new mapping is the last line.
        Dim tse() As String = Serve("pctsedb.inf", "2/12/2004", """HP LaserJet 4L"" = ""HP LaserJet 4""", """HP DeskJet 840C"" = ""HP DeskJet 820C""", """Lexmark Z12"" = ""Lexmark Optra S 1855""", """HP LaserJet 5L"" = ""HP LaserJet 5""", """Epson Stylus COLOR 740"" = ""Epson Stylus COLOR 600""", """HP DeskJet 895C"" = ""HP DeskJet 890C""")
        Dim w2k() As String = Serve("pc2kdb.inf", "2/12/2004", """HP LaserJet 4L"" = ""HP LaserJet 4""", """HP DeskJet 690C"" = ""HP DeskJet 660C""", """Canon Bubble-Jet BJC-4300"" = ""Canon Bubble-Jet BJC-4100""", """HP LaserJet 4L"" = ""HP LaserJet 4000 Series PCL""", """HP LaserJet 5L"" = ""HP LaserJet 5""", """Epson Stylus COLOR 740"" = ""Epson Stylus COLOR 760""", """Brother HL-1240"" = ""Brother HL-1250""")
        Dim w2k3() As String = Serve("pc2k3db.inf", "2/12/2004", """HP LaserJet 1000"" = ""HP LaserJet 1100""", """HP Color LaserJet 1500"" = ""HP Color LaserJet 2500 PCL 6""", """Epson Stylus C62"" = ""Epson Stylus C60""", """HP LaserJet 1200"" = ""HP LaserJet 1200 Series PCL""", """Epson Stylus C82"" = ""Epson Stylus C80""", """HP LaserJet 1000"" = ""HP LaserJet 1022""")
        ' The failed driver appears only in the 2003 file, so the suggestions checked below can
        ' only come from the newly downloaded copy.
        Dim main As frmPCMain = Analysed("TSW2K301", 1107, "HP LaserJet 1000")
        Update(main)

        Assert.Equal(tse, File.ReadAllLines(Path.Combine(Ui.Folder, "PC Driver Database for Windows TSE.db")))
        Assert.Equal(w2k, File.ReadAllLines(Path.Combine(Ui.Folder, "PC Driver Database for Windows 2000.db")))
        Assert.Equal(w2k3, File.ReadAllLines(Path.Combine(Ui.Folder, "PC Driver Database for Windows Server 2003.db")))
        Assert.Contains("You are running the current version of Project Compatibility", Ui.Messages)
        Assert.Contains("Windows NT 4.0 Terminal Server Edition (TSE) Mapping Database file Successfully updated!", Ui.Messages)
        Assert.Contains("Windows 2000 Mapping Database file Successfully updated!", Ui.Messages)
        Assert.Contains("Windows Server 2003 Mapping Database file Successfully updated!", Ui.Messages)
        ' Both 2003 mappings for the failed driver are listed in file order, which shows the main
        ' window re-read the stored file after the update.
        Assert.Equal({"HP LaserJet 1100", "HP LaserJet 1022"}, Suggestions(main))
    End Sub

    <Fact>
    Public Sub DatabaseDatedAsTheLoadedOneIsUpToDateAndNotRewrittenWhileTheOthersStillReload()
        Serve("pctsedb.inf", "2/12/2004", """HP LaserJet 4L"" = ""HP LaserJet 4""")
        Serve("pc2kdb.inf", "2/12/2004", """HP DeskJet 690C"" = ""HP DeskJet 660C""", """HP DeskJet 690C"" = ""HP DeskJet 692C""")
        ' Same date as the shipped 2003 database, other contents.
        Serve("pc2k3db.inf", "10/22/2003", """HP LaserJet 1000"" = ""HP LaserJet 1022""")
        ' The shipped copy is read before the update so the installed file can be compared byte
        ' for byte afterwards.
        Dim before() As Byte = File.ReadAllBytes(Path.Combine(Ui.Folder, "Pristine", "PC Driver Database for Windows Server 2003.db"))
        Dim main As frmPCMain = Analysed("TSW2K01", 1106, "HP DeskJet 690C")
        Update(main)

        Assert.Contains("The Windows Server 2003 print driver mappings database is up to date.", Ui.Messages)
        Assert.DoesNotContain("Windows Server 2003 Mapping Database file Successfully updated!", Ui.Messages)
        Assert.Equal(before, File.ReadAllBytes(Path.Combine(Ui.Folder, "PC Driver Database for Windows Server 2003.db")))
        ' These suggestions exist only in the served 2000 file, so the 2000 database still
        ' reloaded even though the 2003 one was skipped.
        Assert.Equal({"HP DeskJet 660C", "HP DeskJet 692C"}, Suggestions(main))
    End Sub

    <Fact>
    Public Sub NewerVersionOpensUpgradeWithBothVersionsAndItsLinkOpensTheDownload()
        Dim main As frmPCMain = Analysed("TSW2K01", 1106, "HP DeskJet 690C")
        ' This overwrites the version that Analysed just wrote, so it must come after it; a higher
        ' version makes the check offer an upgrade.
        File.WriteAllText(Path.Combine(Www, "pc", "pcversion3.inf"), "3.2" & vbLf)
        Dim current As String = Nothing, offered As String = Nothing, headline As String = Nothing
        ' Two replies are registered: the first handles the update dialog and the second the
        ' upgrade form it leads to.
        Ui.Answer(UpdateReply(), CType(Sub(f As Form)
                                           Dim u As frmPCUpgrade = CType(f, frmPCUpgrade)
                                           current = u.lblCurrentVersion.Text
                                           offered = u.lblUpgradeVersion.Text
                                           headline = u.lblUpgradeVersion1.Text
                                           ' OnLinkClicked is not public, so it is invoked through
                                           ' reflection to raise LinkClicked for the first link as
                                           ' a real click would.
                                           GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(u.LinkLabel1, {New LinkLabelLinkClickedEventArgs(u.LinkLabel1.Links(0))})
                                           u.Button1.PerformClick()
                                       End Sub, Action(Of Form)))
        ' Output captures text written during the click; the Navigate line in it shows the link
        ' tried to open the download.
        Dim out As String = Ui.Output(Sub() main.mnuUpdateDB.PerformClick())

        Assert.Equal("Current Version 3.1.1", current)
        Assert.Equal("Upgrade Version 3.2", offered)
        Assert.Equal("Version 3.2", headline)
        Assert.Contains("Navigate: http://www.vendor.example/pc/pc3.2.zip", out)
        ' When a newer version is offered, the current-version message is not shown.
        Assert.DoesNotContain("You are running the current version of Project Compatibility", Ui.Messages)
    End Sub

    <Fact>
    Public Sub DownloadThatFailsPartwayIsReportedAndNotCalledUpdated()
        ' The TSE file's count line understates its 30 mappings, so the progress bar overflows.
        Dim tse() As String = Serve("pctsedb.inf", "2/12/2004", Enumerable.Range(1, 30).Select(Function(i) """Printer " & i & """ = ""HP LaserJet 4""").ToArray())
        ' Serve wrote a count of 31 for 30 mappings; replacing it with 1 makes the count
        ' understate the contents.
        tse(0) = "1"
        ' The file is rewritten with a trailing empty string so it keeps the blank line that ends
        ' the download.
        File.WriteAllLines(Path.Combine(Www, "pc", "pctsedb.inf"), tse.Concat({""}))
        Serve("pc2kdb.inf", "2/12/2004", """HP DeskJet 690C"" = ""HP DeskJet 660C""")
        Serve("pc2k3db.inf", "2/12/2004", """HP LaserJet 1000"" = ""HP LaserJet 1022""")
        Update(Analysed("TSW2K01", 1106, "HP DeskJet 690C"))

        ' The failure is shown as an error message, the TSE success message is withheld and the
        ' 2000 file still updates, so one failed download does not stop the next.
        Assert.Contains("Error: 5", Ui.Messages)
        Assert.DoesNotContain("Windows NT 4.0 Terminal Server Edition (TSE) Mapping Database file Successfully updated!", Ui.Messages)
        Assert.Contains("Windows 2000 Mapping Database file Successfully updated!", Ui.Messages)
    End Sub

    ''' <summary>Writes a served database in the shipped format (count line, date, mappings, and the
    ''' empty line that ends the download) and returns the lines the program should store.</summary>
    Private Shared Function Serve(ByVal name As String, ByVal [date] As String, ByVal ParamArray mappings() As String) As String()
        ' The count line is the number of mappings plus one; six mappings give "7".
        Dim lines As New List(Of String) From {CStr(mappings.Length + 1), [date]}
        lines.AddRange(mappings)
        ' The trailing empty string adds the ending blank line, while the returned array leaves it
        ' out, matching what the program stores.
        File.WriteAllLines(Path.Combine(Www, "pc", name), lines.Concat({""}))
        Return lines.ToArray()
    End Function

    ''' <summary>Starts the update server once, then the program with one monitored server whose
    ''' event log holds one failed driver, and runs the analysis.</summary>
    Private Shared Function Analysed(ByVal server As String, ByVal eventId As Integer, ByVal driver As String) As frmPCMain
        ' This resets the version to 3.1.1 on every call, so the check reports the version as
        ' current unless the test later overwrites the file.
        File.WriteAllText(Path.Combine(Www, "pc", "pcversion3.inf"), "3.1.1" & vbLf)
        If Not serverStarted Then UpdateServer.Server.Start(8086, Www)
        serverStarted = True
        ' The event log entry is passed as the event id and the driver name joined by "|".
        Return Ui.Analyse({server}, eventId & "|" & driver)
    End Function

    ''' <summary>Presses Update and then Close once frmUpdateDB is up.</summary>
    Private Shared Function UpdateReply() As Action(Of Form)
        Return Sub(f As Form)
                   Dim u As frmUpdateDB = CType(f, frmUpdateDB)
                   ' Button1 runs the update, and cmdClose then closes the dialog so the menu
                   ' click can return.
                   u.Button1.PerformClick()
                   u.cmdClose.PerformClick()
               End Sub
    End Function

    Private Shared Sub Update(ByVal main As frmPCMain)
        ' The reply is registered before the click because the dialog opens while the click is
        ' running.
        Ui.Answer(UpdateReply())
        main.mnuUpdateDB.PerformClick()
    End Sub

    ''' <summary>Selects the failed driver again, as a user does after the update, and returns the
    ''' suggested drivers the main window lists for it.</summary>
    Private Shared Function Suggestions(ByVal main As frmPCMain) As String()
        ' Selecting the root first guarantees a selection change when the driver node is selected
        ' again.
        main.TreeView1.SelectedNode = main.TreeView1.Nodes(0)
        main.TreeView1.SelectedNode = main.TreeView1.Nodes(0).Nodes(0)
        ' Pending messages are processed so the suggestion list fills before it is read.
        Ui.Pump()
        Return main.lstSuggestedDriver.Items.Cast(Of Object).Select(Function(i) CStr(i)).ToArray()
    End Function
End Class
