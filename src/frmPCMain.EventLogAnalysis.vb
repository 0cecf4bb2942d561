' Scans each listed server's event log for printer-driver failure entries and lets the user map
' each failed driver to a replacement. LoadMFServersEventLogs fills AllDrivers, CompareAllDrivers
' filters it into WorkingDrivers, and PresentWorkingDrivers shows WorkingDrivers as tree nodes
' whose Tag is the row index; selecting a node drives the labels and the suggestion list. Both
' arrays share one column layout: 0 failed driver name, 1 mapped driver, 2 platform code, 3 state
' code, 4 row index in AllDrivers, 5 first log time, 6 ";"-prefixed machine names. The Number*
' counters hold the highest used index, so -1 means empty. Most steps do nothing while
' OptionsChanged is set.
Option Explicit On 

Imports ADODB
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Diagnostics
Imports MetaFrameCOM
Imports System.Security.Principal


Partial Public Class frmPCMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the selected failed driver's platform, suggestions and configured mapping, using the
    ''' node's Tag as the WorkingDrivers row.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect

        ' The index is stored before the OptionsChanged exit, so the current row changes even when
        ' nothing is redrawn.
        WorkingDriversIndex = TreeView1.SelectedNode.Tag

        If OptionsChanged Then
            Exit Sub
        End If


        ' PresentWorkingDrivers adds this placeholder child when no rows remain, and it has no
        ' usable Tag row behind it.
        If TreeView1.Nodes.Item(0).Nodes.Item(0).Text = "No Failed Printers Found" Then
            lblFailedPrinter.Text = "No Failed AutoCreated Printers Found"
            lblPlatform.Text = "N/A"
            RadioButton1.Enabled = False
            RadioButton2.Enabled = False
        Else
            RadioButton1.Enabled = True
            RadioButton2.Enabled = True
            lblFailedPrinter.Text = (WorkingDrivers(WorkingDriversIndex, 0))

            ' Platform code "1" reads Windows 2000 and any other code reads NT 4.0; code "3" then
            ' overrides that, so "3" ends as Windows Server 2003.
            If WorkingDrivers(WorkingDriversIndex, 2) = "1" Then
                lblPlatform.Text = "Windows 2000"
            Else
                lblPlatform.Text = "Windows NT Server 4.0, TSE."
            End If
            If (WorkingDrivers(WorkingDriversIndex, 2) = "3") Then
                lblPlatform.Text = "Windows Server 2003"
            End If

            CompareAndPresentDriverList()

            ' Index and count are zero-based, so row 0 of highest index 4 reads "1 of 5".
            sbarRight.Text = WorkingDriversIndex + 1 & " of " & NumberOfWorkingDrivers + 1 & " Failed Printer Drivers  "
            lblConfiguredDriver.Text = (WorkingDrivers(WorkingDriversIndex, 1))
            SetButtons()
            SetDropDown()
            TreeView1.Focus()

        End If

    End Sub

    ''' <summary>
    ''' Adds the displayed driver to the removed list, which CompareAllDrivers checks so that the
    ''' driver leaves the working list, then rebuilds the list and tree.
    ''' </summary>
    Private Sub cmdRemoveFromList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemoveFromList.Click
        Dim Ct1 As Short
        Dim Driver_Already_Excepted As Boolean

        If MsgBox("Are you sure you want to remove the selected Printer Driver?", MsgBoxStyle.OKCancel) = MsgBoxResult.OK Then
            ' Scans indexes 0 through NumberOfRemovedPrintDrivers so the same name is not appended
            ' twice.
            For Ct1 = 0 To NumberOfRemovedPrintDrivers
                If lblFailedPrinter.Text = RemovedPrintDrivers(Ct1) Then
                    Driver_Already_Excepted = True
                End If
            Next Ct1
            If Driver_Already_Excepted = False Then
                NumberOfRemovedPrintDrivers = NumberOfRemovedPrintDrivers + 1
                RemovedPrintDrivers(NumberOfRemovedPrintDrivers) = Trim(lblFailedPrinter.Text)
                MsgBox("Printer Driver was removed successfully")
                ' AllDrivers is not rescanned; only the filtering, the tree and the suggestions
                ' are rebuilt, which resets the selection to row 0.
                CompareAllDrivers()
                PresentWorkingDrivers()
                CompareAndPresentDriverList()
                HideProgressBarInfo()
                lblConfiguredDriver.Text = ""
            End If
        End If


    End Sub


    ''' <summary>
    ''' Saves a user-typed mapping for the current failed driver, reading from the combo box that
    ''' matches the row's platform code.
    ''' </summary>
    Private Sub cmdAddCustom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddCustom.Click
        Dim Add_These_Mappings As String
        Dim Destination_Driver As String

        ' Exactly one of the three platform checks matches codes "1" to "3"; an empty box for that
        ' platform aborts with no change.
        If WorkingDrivers(WorkingDriversIndex, 2) = "1" Then
            If Trim(cbo2KCustomDriver.Text) = "" Then
                MsgBox("Please enter a customer Printer Driver")
                Exit Sub
            Else
                Destination_Driver = Trim(cbo2KCustomDriver.Text)
            End If
        End If
        If WorkingDrivers(WorkingDriversIndex, 2) = "2" Then
            If Trim(cboNTCustomDriver.Text) = "" Then
                MsgBox("Please enter a customer Printer Driver")
                Exit Sub
            Else
                Destination_Driver = Trim(cboNTCustomDriver.Text)
            End If
        End If

        If WorkingDrivers(WorkingDriversIndex, 2) = "3" Then
            If Trim(cbo2K3CustomDriver.Text) = "" Then
                MsgBox("Please enter a customer Printer Driver")
                Exit Sub
            Else
                Destination_Driver = Trim(cbo2K3CustomDriver.Text)
            End If
        End If

        ' Builds the quoted pair shown for confirmation, so failed "A" and target "B" read as "A"
        ' = "B".
        Add_These_Mappings = """" & lblFailedPrinter.Text & """" & " = " & """" & Destination_Driver & """"
        If MsgBox("Are you sure you want to add: " & vbCr & vbCr & Add_These_Mappings & vbCr & vbCr & " to the IMA Data Store?", MsgBoxStyle.OKCancel) = MsgBoxResult.OK Then

            ' A non-empty configured label means a stored mapping exists, so after confirmation
            ' that mapping is deleted before the new one is added.
            If Trim(lblConfiguredDriver.Text) <> "" Then
                If MsgBox("This Printer Driver already has a mapping. Are you sure you want to override?", MsgBoxStyle.OKCancel) = MsgBoxResult.Cancel Then
                    cbo2KCustomDriver.Text = ""
                    cboNTCustomDriver.Text = ""
                    Exit Sub
                End If
                DeleteIMAMapping(WorkingDrivers(WorkingDriversIndex, 0), WorkingDrivers(WorkingDriversIndex, 1), WorkingDrivers(WorkingDriversIndex, 2))
            End If

            ' Saved first, so a failed save leaves the row, tree and count as they were.
            Try
                AddMappingToIMA(lblFailedPrinter.Text, Destination_Driver, WorkingDrivers(WorkingDriversIndex, 2))
            Catch
                MsgBox("Error contacting MFCOM Server", MsgBoxStyle.Critical)
                Exit Sub
            End Try

            lblConfiguredDriver.Text = Destination_Driver
            WorkingDrivers(WorkingDriversIndex, 1) = Destination_Driver
            ' Column 4 holds the row's index in AllDrivers, so the master row gets the same update
            ' and the next CompareAllDrivers pass keeps it.
            AllDrivers(WorkingDrivers(WorkingDriversIndex, 4), 1) = Destination_Driver
            ' State "2" marks a row mapped in this session; PresentWorkingDrivers gives it icon 2
            ' while column 1 is non-empty.
            WorkingDrivers(WorkingDriversIndex, 3) = "2"
            AllDrivers(WorkingDrivers(WorkingDriversIndex, 4), 3) = "2"

            cbo2KCustomDriver.Text = ""
            cboNTCustomDriver.Text = ""
            TreeView1.Nodes(0).Nodes(WorkingDriversIndex).ImageIndex = 2
            TreeView1.Nodes(0).Nodes(WorkingDriversIndex).SelectedImageIndex = 2
            AllMappedDrivers = AllMappedDrivers + 1

        End If

    End Sub


    ''' <summary>
    ''' Switches to choosing from the suggested list: the custom combo boxes and their Add button
    ''' are disabled.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged

        Label2.Enabled = False
        Label5.Enabled = False
        Label1.Enabled = False
        cbo2KCustomDriver.Enabled = False
        cboNTCustomDriver.Enabled = False
        cbo2K3CustomDriver.Enabled = False
        cmdAddCustom.Enabled = False

        lstSuggestedDriver.Enabled = True
        cmdSuggestedAdd.Enabled = True

    End Sub

    ''' <summary>
    ''' Switches to custom entry: the suggestion list and its Add button are disabled and the three
    ''' platform combo boxes enabled.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged

        lstSuggestedDriver.Enabled = False
        cmdSuggestedAdd.Enabled = False

        Label2.Enabled = True
        Label5.Enabled = True
        Label1.Enabled = True
        cbo2KCustomDriver.Enabled = True
        cboNTCustomDriver.Enabled = True
        cbo2K3CustomDriver.Enabled = True
        cmdAddCustom.Enabled = True

    End Sub

    ''' <summary>
    ''' Opens frmListMFServers as a modal dialog.
    ''' </summary>
    Private Sub cmdLegend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLegend.Click

        Dim Form As New frmListMFServers()
        Form.ShowDialog()

    End Sub

    ''' <summary>
    ''' Rebuilds AllDrivers from scratch by reading every entry of each server's event log and
    ''' recording one row per distinct driver name and platform code.
    ''' </summary>
    Private Sub LoadMFServersEventLogs()
        Dim Win_Server_Version As Object
        Dim WinNTVersion As String
        Dim objPrintDriver As String
        Dim MFServer As Object

        ' In the event the admin has changed settings we do not want to present any results
        ' this is an inherent miss-fire and will occur shortly
        If OptionsChanged Then
            Exit Sub
        End If

        lblProgressBar.Text = ""
        StatusBar1.ShowPanels = False
        ProgressBar1.Visible = True
        lblProgressBar1.Visible = True
        lblProgressBar.Visible = True
        lblProgressBar.Refresh()
        lblProgressBar1.Refresh()
        ProgressBar1.Refresh()

        Dim ws As Short
        Try


            Dim objEventLogEntry As EventLogEntry
            ' object type collection
            NumberOfAllDrivers = -1
            For ws = 0 To NumberOfMFServers
                Dim oMFServer As IMetaFrameServer

                ' Each server index 0 through NumberOfMFServers gets its own server object to read
                ' its Windows version before its log is opened.
                oMFServer = CreateObject("MetaFrameCOM.MetaFrameServer")
                oMFServer.Initialize(MetaFrameCOM.MetaFrameObjectType.MetaFrameWinSrvObject, pubMFServerName(ws))
                MFServer = oMFServer.WinServerObject

                ' Version "5.0" gives code 1 and everything else code 2, then "5.2" is raised to
                ' 3; so "5.2" gives 3 and "4.0" gives 2.
                WinNTVersion = MFServer.WinNTVerMajor & "." & MFServer.WinNTVerMinor
                If WinNTVersion = "5.0" Then
                    Win_Server_Version = 1
                Else
                    Win_Server_Version = 2
                End If
                If WinNTVersion = "5.2" Then
                    Win_Server_Version = 3
                End If

                lblProgressBar.Text = "Analyzing " & pubMFServerName(ws) & "'s Event Log"
                lblProgressBar.Refresh()

                EventLog1.MachineName = Trim(pubMFServerName(ws))
                ProgressBar1.Value = 0
                ' The bar is sized to the entry count read here, and each entry scanned adds one.
                ProgressBar1.Maximum = EventLog1.Entries.Count ' Initialize the maximum number of the progress bar.

                Dim printerDriverRegex As Regex = New Regex("Printer driver: \((?<printerDriver>.*)\)")
                For Each objEventLogEntry In EventLog1.Entries
                    ' Raises the maximum by one when the value is two below the entry count read
                    ' on this iteration.
                    If ProgressBar1.Value + 2 = EventLog1.Entries.Count Then
                        ProgressBar1.Maximum += 1
                    End If
                    ProgressBar1.Value = ProgressBar1.Value + 1 'Increment the value of a progress bar.
                    ' Only entry ID 1106 on code 1, 1107 on codes 1 or 3, and 1103 on code 2 are
                    ' treated as driver failures; all other entries only advance the bar.
                    If (objEventLogEntry.EventID.Equals(1106) And Win_Server_Version = 1) Or _
                            (objEventLogEntry.EventID.Equals(1107) And (Win_Server_Version = 1 Or Win_Server_Version = 3)) Or _
                            (objEventLogEntry.EventID.Equals(1103) And Win_Server_Version = 2) Then


                        objPrintDriver = ""
                        ' Greedy capture up to the last ")" on the line: "Printer driver: (HP
                        ' LaserJet 4) failed" gives "HP LaserJet 4". No match leaves the name
                        ' empty.
                        Dim driverMatch As Match = printerDriverRegex.Match(objEventLogEntry.Message)
                        If driverMatch.Success Then
                            objPrintDriver = driverMatch.Groups("printerDriver").Value
                        End If

                        Dim driverAlreadyListed As Boolean = False

                        ' The scan runs only once at least one row exists, so the hard-coded
                        ' universal driver name below is marked as listed only from then on.
                        If NumberOfAllDrivers > -1 Then
                            Dim ct As Integer
                            For ct = 0 To NumberOfAllDrivers
                                If Trim(objPrintDriver) = "Citrix PCL4 Universal Driver" Then
                                    driverAlreadyListed = True
                                End If
                                ' Trimmed names compare case-sensitively; a name seen on another
                                ' platform code gets its own row, while a repeat on the same code
                                ' only appends the machine name.
                                If StrComp(Trim(objPrintDriver), Trim(AllDrivers(ct, 0)), CompareMethod.Binary) = 0 Then
                                    If AllDrivers(ct, 2) = Win_Server_Version Then
                                        driverAlreadyListed = True
                                        AllDrivers(ct, 6) = AllDrivers(ct, 6) & ";" & objEventLogEntry.MachineName
                                        Exit For
                                    End If
                                End If
                            Next ct
                        End If

                        If driverAlreadyListed = False Then
                            NumberOfAllDrivers = NumberOfAllDrivers + 1
                            ' Column 5 keeps the time of the first matching entry found, which
                            ' CompareAllDrivers compares with DateLastRun.
                            AllDrivers(NumberOfAllDrivers, 0) = objPrintDriver
                            AllDrivers(NumberOfAllDrivers, 1) = ""
                            AllDrivers(NumberOfAllDrivers, 2) = Win_Server_Version
                            AllDrivers(NumberOfAllDrivers, 4) = NumberOfAllDrivers
                            AllDrivers(NumberOfAllDrivers, 5) = objEventLogEntry.TimeGenerated
                            AllDrivers(NumberOfAllDrivers, 6) = ";" & objEventLogEntry.MachineName
                            ' An empty name is written and then dropped by moving the count back,
                            ' so the next new driver overwrites that row.
                            If Trim(AllDrivers(NumberOfAllDrivers, 0)) = "" Then
                                NumberOfAllDrivers = NumberOfAllDrivers - 1
                            End If
                        End If
                    End If


                Next objEventLogEntry

            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            ' ws still holds the index of the server whose log failed.
            MsgBox("Error communicating with the " & pubMFServerName(ws) & " event log. Please verify you have administrative access or remove " & pubMFServerName(ws) & " from the selection.  If problem persists, please send an email to support@example.com")
            Me.Show()
            Me.Focus()
            Dim Form As frmPCOptions = New frmPCOptions
            ErrorFlag = True
            ' After the options dialog closes, the whole load is repeated, including a recursive
            ' call to this method, so a repeated failure repeats this recovery.
            Form.ShowDialog()
            Dim Form2 As New frmSplash()
            Form2.Show()
            LoadMappingsFromIMA()
            FirstTimeLoadIMAPrinters = CStr(Now)
            LoadMFServersEventLogs()
            CompareAllDrivers()
            PresentWorkingDrivers()
            HideProgressBarInfo()
            lblConfiguredDriver.Text = ""
        End Try


    End Sub


    ''' <summary>
    ''' Rebuilds WorkingDrivers from AllDrivers, leaving out drivers that already have a stored
    ''' mapping for the same platform code or that the user removed.
    ''' </summary>
    Private Sub CompareAllDrivers()
        Dim this_driver_already_mapped As Boolean
        Dim ww As Short
        Dim ww_IMA As Short
        Dim ww_Removed As Short
        Dim datelastimadrivercreated As Date
        Dim datelastran As Date


        If OptionsChanged Then
            Exit Sub
        End If

        NumberOfWorkingDrivers = -1
        For ww = 0 To NumberOfAllDrivers
            this_driver_already_mapped = False
            For ww_IMA = 0 To NumberOfIMAMappings
                ' Matches by trimmed name and equal platform code against each stored mapping from
                ' 0 through NumberOfIMAMappings.
                If Trim(AllDrivers(ww, 0)) = Trim(IMAMappings(ww_IMA, 0)) Then
                    If AllDrivers(ww, 2) = IMAMappings(ww_IMA, 2) Then
                        this_driver_already_mapped = True
                        datelastimadrivercreated = CDate(AllDrivers(ww, 5))
                        datelastran = CDate(DateLastRun)
                        ' A failure logged after the last run keeps a mapped driver in the list:
                        ' mapping present, entry at 10:00, DateLastRun 09:00, so the row stays
                        ' with state "3" and the stored target in column 1.
                        If datelastimadrivercreated > datelastran Then
                            this_driver_already_mapped = False
                            AllDrivers(ww, 3) = "3"
                            AllDrivers(ww, 1) = IMAMappings(ww_IMA, 1)
                            AllDrivers(ww, 2) = IMAMappings(ww_IMA, 2)
                        End If
                    End If
                End If
            Next ww_IMA
            ' Checked after the mapping test, so a removed name is excluded even when its state
            ' was set to "3".
            For ww_Removed = 0 To NumberOfRemovedPrintDrivers
                If Trim(AllDrivers(ww, 0)) = Trim(RemovedPrintDrivers(ww_Removed)) Then
                    this_driver_already_mapped = True
                End If
            Next ww_Removed
            If Not this_driver_already_mapped Then
                NumberOfWorkingDrivers = NumberOfWorkingDrivers + 1
                ' Column 4 is copied too, which is how later edits find the matching AllDrivers
                ' row.
                WorkingDrivers(NumberOfWorkingDrivers, 0) = AllDrivers(ww, 0)
                WorkingDrivers(NumberOfWorkingDrivers, 1) = AllDrivers(ww, 1)
                WorkingDrivers(NumberOfWorkingDrivers, 2) = AllDrivers(ww, 2)
                WorkingDrivers(NumberOfWorkingDrivers, 3) = AllDrivers(ww, 3)
                WorkingDrivers(NumberOfWorkingDrivers, 4) = AllDrivers(ww, 4)
                WorkingDrivers(NumberOfWorkingDrivers, 5) = AllDrivers(ww, 5)
                WorkingDrivers(NumberOfWorkingDrivers, 6) = AllDrivers(ww, 6)

            End If
        Next ww

    End Sub

    ''' <summary>
    ''' Rebuilds the tree from WorkingDrivers under a root named after the farm and selects row 0 in
    ''' the labels.
    ''' </summary>
    Private Sub PresentWorkingDrivers()

        If OptionsChanged Then
            Exit Sub
        End If

        Dim ww As Short
        Dim typeOfDriver As String
        FormEnable()
        TreeView1.BeginUpdate()
        TreeView1.Nodes.Clear()
        Dim parentNode As TreeNode = TreeView1.Nodes.Add(MFFarmName)

        TreeView1.Nodes(0).ImageIndex = 0
        TreeView1.Nodes(0).SelectedImageIndex = 0

        ' With no rows, a placeholder child is added and the form disabled; TreeView1_AfterSelect
        ' checks for that text.
        If NumberOfWorkingDrivers = -1 Then
            TreeView1.BeginUpdate()
            TreeView1.Nodes.Item(0).Nodes.Add(New TreeNode("No Failed Printers Found"))
            RadioButton1.Enabled = False
            RadioButton2.Enabled = False
            TreeView1.EndUpdate()
            FormDisable()
        Else
            RadioButton1.Enabled = True
            RadioButton2.Enabled = True
        End If

        For ww = 0 To NumberOfWorkingDrivers
            TreeView1.Nodes(0).Nodes.Add(New TreeNode(WorkingDrivers(ww, 0)))
            ' The Tag holds the row index that TreeView1_AfterSelect reads back as
            ' WorkingDriversIndex.
            TreeView1.Nodes(0).Nodes.Item(ww).Tag = ww

            typeOfDriver = WorkingDrivers(ww, 3)
            ' State "1" gives icon 1, state "2" with a mapped driver icon 2, and state "3" icon 4.
            If typeOfDriver = "1" Then
                TreeView1.Nodes(0).Nodes(ww).ImageIndex = 1
                TreeView1.Nodes(0).Nodes(ww).SelectedImageIndex = 1
            ElseIf typeOfDriver = "2" Then
                If WorkingDrivers(ww, 1) <> "" Then
                    TreeView1.Nodes(0).Nodes(ww).ImageIndex = 2
                    TreeView1.Nodes(0).Nodes(ww).SelectedImageIndex = 2
                Else
                    ' A state "2" row with no mapped driver is set back to "1" in the array and
                    ' gets no icon set in this pass.
                    WorkingDrivers(ww, 3) = "1"
                End If
            ElseIf typeOfDriver = "3" Then
                TreeView1.Nodes(0).Nodes(ww).ImageIndex = 4
                TreeView1.Nodes(0).Nodes(ww).SelectedImageIndex = 4
            End If

        Next ww

        TreeView1.EndUpdate()
        TreeView1.ExpandAll()

        WorkingDriversIndex = 0


        If NumberOfWorkingDrivers <> -1 Then
            If WorkingDrivers(WorkingDriversIndex, 2) = "1" Then
                lblPlatform.Text = "Windows 2000"
            Else
                lblPlatform.Text = "Windows NT Server 4.0, TSE."
            End If
            If WorkingDrivers(WorkingDriversIndex, 2) = "3" Then
                lblPlatform.Text = "Windows Server 2003"
            End If
            lblFailedPrinter.Text = WorkingDrivers(WorkingDriversIndex, 0)
            sbarRight.Text = CStr(WorkingDriversIndex + 1) & " of " & CStr(NumberOfWorkingDrivers + 1) & " Failed Printer Drivers"
        Else
            FormDisable()
        End If

        If WorkingDriversIndex = 0 Then
            cmdBack.Enabled = False
            cmdNext.Focus()
        End If

        SetButtons()
        SetDropDown()

        ' An empty failed-printer label means no row was shown, so the tree and mapping controls
        ' are cleared as well.
        If lblFailedPrinter.Text = "" Then
            TreeView1.Nodes.Clear()
            lblPlatform.Text = ""
            lblConfiguredDriver.Text = ""
            cmdRemoveFromList.Enabled = False
            cmdSuggestedAdd.Enabled = False
            RadioButton1.Enabled = False
            RadioButton2.Enabled = False
        End If


    End Sub

    ''' <summary>
    ''' Fills the suggestion list with every target paired with the current driver name in the
    ''' compatibility table for its platform code; each matching pair adds an entry, so repeats in
    ''' the table show up more than once.
    ''' </summary>
    Private Sub CompareAndPresentDriverList()
        Dim Ct3 As Integer

        If OptionsChanged Then
            Exit Sub
        End If

        lstSuggestedDriver.Items.Clear()

        ' Codes "1", "2" and "3" select the 2K, TSE and 2K3 tables; any other code leaves the list
        ' empty.
        If Trim(WorkingDrivers(WorkingDriversIndex, 2)) = "1" Then
            For Ct3 = 0 To NumberOf2KCompatMappings
                If Trim(WorkingDrivers(WorkingDriversIndex, 0)) = Trim(CompatMappings2K(Ct3, 0)) Then
                    lstSuggestedDriver.Items.Add(CompatMappings2K(Ct3, 1))
                End If
            Next Ct3
        End If
        If Trim(WorkingDrivers(WorkingDriversIndex, 2)) = "2" Then
            For Ct3 = 0 To NumberOfTSECompatMappings
                If Trim(WorkingDrivers(WorkingDriversIndex, 0)) = Trim(CompatMappingsTSE(Ct3, 0)) Then
                    lstSuggestedDriver.Items.Add(CompatMappingsTSE(Ct3, 1))
                End If
            Next Ct3
        End If

        If Trim(WorkingDrivers(WorkingDriversIndex, 2)) = "3" Then
            For Ct3 = 0 To NumberOf2K3CompatMappings
                If Trim(WorkingDrivers(WorkingDriversIndex, 0)) = Trim(CompatMappings2K3(Ct3, 0)) Then
                    lstSuggestedDriver.Items.Add(CompatMappings2K3(Ct3, 1))
                End If
            Next Ct3
        End If


    End Sub

    ''' <summary>
    ''' Opens frmPCAbout as a modal dialog.
    ''' </summary>
    Private Sub mnuPCMainHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPCMainHelpAbout.Click
        Dim Form As New frmPCAbout()
        Form.ShowDialog()
    End Sub

End Class
