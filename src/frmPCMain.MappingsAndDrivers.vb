' Manages the printer driver mappings held in a MetaFrame XP farm's IMA data store, and lists the
' printer drivers on the whole farm or on one server. ListView2 mirrors the IMAMappings array row
' for row. ListViewSessionMappings shows the WorkingDrivers rows whose status is "2", and each
' item's Tag holds its WorkingDrivers row. LoadIMAMappingsTab rebuilds both lists from those
' arrays and clears ChangeFlag. The delete and edit handlers then change the list and the arrays
' together and pass deletions to DeleteIMAMapping. The driver side enumerates drivers through
' MetaFrameCOM objects, reads a remote registry to choose an icon for Windows 2000 drivers, and on
' selection searches every farm server for the chosen driver name.
Option Strict Off
Option Explicit On 
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.Win32
Imports System.Windows.Forms
Imports System.Diagnostics
Imports System.Resources
Imports System.DirectoryServices

Partial Public Class frmPCMain
    Inherits System.Windows.Forms.Form
#Region " Add/Edit/Delete MetaFrame XP IMA Driver Mappings "
    ''' <summary>
    ''' Shows the 1-based position of the selected IMA mapping out of both lists combined. When the
    ''' selection is cleared, Item(0) fails and On Error Resume Next skips it, so SelectedRow stays
    ''' 0.
    ''' </summary>
    Private Sub ListView2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView2.SelectedIndexChanged
        On Error Resume Next
        Dim SelectedRow As Short
        SelectedRow = ListView2.SelectedIndices.Item(0)
        ' With 5 IMA rows and 3 session rows, selecting index 2 here gives "3 of 8".
        sbarRight.Text = CStr(SelectedRow + 1) & " of " & CStr(ListView2.Items.Count + ListViewSessionMappings.Items.Count) & " IMA Mappings Selected"
    End Sub

    Private Sub ListViewSessionMappings_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListViewSessionMappings.SelectedIndexChanged
        On Error Resume Next
        Dim SelectedRow As Short
        SelectedRow = ListViewSessionMappings.SelectedIndices.Item(0)
        ' Session rows are numbered after the IMA rows. With 5 IMA rows and 3 session rows,
        ' selecting session index 0 gives "6 of 8".
        sbarRight.Text = CStr(SelectedRow + 1 + ListView2.Items.Count) & " of " & CStr(ListView2.Items.Count + ListViewSessionMappings.Items.Count) & " IMA Mappings Selected"
    End Sub

    ''' <summary>
    ''' After confirmation, this takes the selected row's client, server and platform. It then
    ''' compacts IMAMappings without that row, lowers the top index, and sends the deletion with a
    ''' numeric platform code. Finally it removes the list item and refreshes the count label and
    ''' buttons. Any exception, such as an empty selection, ends the handler in the empty Catch.
    ''' </summary>
    Private Sub cmdDeleteIMAMappings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeleteIMAMappings.Click
        Try
            Dim FoundFlag As Boolean
            Dim Counter1 As Short
            Dim Counter2 As Short
            Dim Platform As String
            Dim MFClient As String
            Dim MFServer As String
            Dim NewCounter As Short

            If MsgBox("Are you sure you to remove the selected Driver from the IMA?", MsgBoxStyle.OKCancel) = MsgBoxResult.Ok Then
                ChangeFlag = True
                ' ChangeFlag is already True at this point, so it stays True even when this read
                ' fails because nothing is selected.
                Counter1 = ListView2.SelectedIndices.Item(0)
                MFClient = ListView2.Items.Item(Counter1).Text
                MFServer = ListView2.Items.Item(Counter1).SubItems.Item(1).Text
                Platform = ListView2.Items.Item(Counter1).SubItems.Item(2).Text
                ' NewCounter is the next free slot in the compacted array. It ends one below the
                ' old row count.
                NewCounter = 0

                FoundFlag = False
                ' Compacts IMAMappings in place. Every row but the selected one is copied down to
                ' slot NewCounter. The selected list row index is also used as the array row, so
                ' ListView2 and IMAMappings must stay in the same order, as LoadIMAMappingsTab builds
                ' them.
                For Counter2 = 0 To NumberOfIMAMappings
                    ' Only the selected row goes: the same names on another platform are another
                    ' mapping, which stays in the farm and in the list.
                    If Counter2 <> Counter1 Then
                        IMAMappings(NewCounter, 0) = IMAMappings(Counter2, 0)
                        IMAMappings(NewCounter, 1) = IMAMappings(Counter2, 1)
                        IMAMappings(NewCounter, 2) = IMAMappings(Counter2, 2)
                        NewCounter = NewCounter + 1
                    End If

                Next Counter2
                ' NumberOfIMAMappings is the highest used index, not a count, so -1 means empty.
                ' For example, 3 mappings have top index 2, and after one delete the top index is
                ' 1. The old top slot is left holding its previous values beyond the new bound.
                NumberOfIMAMappings = NumberOfIMAMappings - 1

                Dim DriverPlatform As Short
                'Delete the indexed item
                If Platform = "Windows Server 2003" Then DriverPlatform = 3
                If Platform = "Windows 2000" Then DriverPlatform = 1
                If Platform = "Windows NT" Then DriverPlatform = 2
                DeleteIMAMapping(MFClient, MFServer, DriverPlatform)

                If FoundFlag = False Then
                    ' The list item is removed after the array compaction, so list index and array
                    ' index keep matching for the rows that remain.
                    ListView2.Items.Item(Counter1).Remove()
                    FoundFlag = True
                End If

                'This enables the appropriate command lists
                If NumberOfIMAMappings = -1 Then
                    lblNumIMAMappings.Text = "There were 0 Printer Driver Mappings found in the " & MFFarmName & "'s IMA Data Store."
                    Me.cmdDeleteIMAMappings.Enabled = False
                    Me.cmdEdit.Enabled = False
                Else
                    lblNumIMAMappings.Text = "There were " & CStr(NumberOfIMAMappings + 1) & " Printer Driver Mappings found in the " & MFFarmName & "'s IMA Data Store."
                    Me.cmdDeleteIMAMappings.Enabled = True
                    Me.cmdEdit.Enabled = True
                End If


            End If
        Catch
            'This exists to gracefully handle when there are no IMA mappings found
        End Try


    End Sub

    ''' <summary>
    ''' Deletes the selected session mapping. The item's Tag gives its WorkingDrivers row. That row
    ''' and its linked AllDrivers row lose the server driver and get status "1", and the list item
    ''' is removed. The buttons and count label are refreshed even when the user cancels.
    ''' </summary>
    Private Sub cmdDeleteSessionMappings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeleteSessionMappings.Click
        Try
            Dim ItemCounter As Short
            Dim ClientDriver As String
            Dim FoundFlag As Boolean
            Dim Counter1 As Short
            Dim ServerDriver As String
            Dim RowTag As Short

            ItemCounter = ListViewSessionMappings.SelectedIndices.Item(0)
            ClientDriver = ListViewSessionMappings.Items.Item(ItemCounter).Text
            ServerDriver = ListViewSessionMappings.Items.Item(ItemCounter).SubItems.Item(1).Text
            ' LoadIMAMappingsTab set this Tag to the WorkingDrivers row index, so it names the
            ' exact array row behind the item.
            RowTag = ListViewSessionMappings.Items.Item(ItemCounter).Tag
            If MsgBox("Are you sure you to remove the selected Driver from the IMA?", MsgBoxStyle.OKCancel) = MsgBoxResult.Ok Then
                FoundFlag = False
                ' Only the WorkingDrivers row behind the selected list item (its Tag) is cleared
                ' and deleted from the store; a row of the same client driver on another platform
                ' is another mapping.
                For Counter1 = 0 To NumberOfWorkingDrivers
                    If Counter1 = RowTag Then
                        ChangeFlag = True
                        WorkingDrivers(Counter1, 1) = ""
                        ' Column 4 of WorkingDrivers holds the index of the matching AllDrivers
                        ' row, so both arrays are changed together.
                        AllDrivers(WorkingDrivers(Counter1, 4), 1) = ""
                        ' Status "1" keeps the row out of the session list the next time
                        ' LoadIMAMappingsTab runs, because that method lists only status "2".
                        WorkingDrivers(Counter1, 3) = "1"
                        AllDrivers(WorkingDrivers(Counter1, 4), 3) = "1"
                        If FoundFlag = False Then
                            ListViewSessionMappings.Items.Item(ItemCounter).Remove()
                            FoundFlag = True
                        End If
                        ' The platform code goes to DeleteIMAMapping as stored in column 2, one of
                        ' the codes "1" to "3" that the list decodes.
                        DeleteIMAMapping(ClientDriver, ServerDriver, WorkingDrivers(Counter1, 2))
                    End If
                Next Counter1
            End If
            ' Runs whether or not the deletion was confirmed, so the buttons always match the
            ' current item count.
            If ListViewSessionMappings.Items.Count = 0 Then
                Me.cmdDeleteSessionMappings.Enabled = False
                Me.cmdEditSession.Enabled = False
            Else
                Me.cmdDeleteSessionMappings.Enabled = True
                Me.cmdEditSession.Enabled = True
            End If
            lblNumSessionMappings.Text = "There have been " & CStr(ListViewSessionMappings.Items.Count) & " Printer Driver Mappings made since " & FirstTimeLoadIMAPrinters & "."
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Does the same work as cmdEdit_Click.
    ''' </summary>
    Private Sub ListView2_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView2.DoubleClick
        ' Any failure, such as an empty selection, is skipped by On Error Resume Next, and the
        ' remaining steps still run.
        Dim EditForm As New frmEditMapping
        On Error Resume Next
        Dim Item As Short

        'Find out what is selected, then change the form values to that selection
        Item = ListView2.SelectedIndices.Item(0)
        ' The edit form is reached through the shared fields ClientEdit, ServerEdit and
        ' PlatformEdit. They are filled before ShowDialog and read back after it closes.
        ClientEdit = ListView2.Items.Item(Item).Text
        ServerEdit = ListView2.Items.Item(Item).SubItems.Item(1).Text
        PlatformEdit = ListView2.Items.Item(Item).SubItems.Item(2).Text
        EditForm.ShowDialog()
        EditForm.Dispose()
        ListView2.Items.Item(Item).Text = ClientEdit
        ListView2.Items.Item(Item).SubItems.Item(1).Text = ServerEdit
        ListView2.Items.Item(Item).SubItems.Item(2).Text = PlatformEdit
        ' Only the names go back into IMAMappings. Column 2 keeps its numeric platform code while
        ' the list shows the platform text.
        IMAMappings(Item, 0) = ClientEdit
        IMAMappings(Item, 1) = ServerEdit
    End Sub

    ''' <summary>
    ''' Does the same work as cmdEditSession_Click.
    ''' </summary>
    Private Sub ListViewSessionMappings_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListViewSessionMappings.DoubleClick
        Dim EditForm As New frmEditMapping
        On Error Resume Next
        Dim Item As Short

        'Find out what is selected, then change the form values to that selection
        Item = ListViewSessionMappings.SelectedIndices.Item(0)
        ClientEdit = ListViewSessionMappings.Items.Item(Item).Text
        ServerEdit = ListViewSessionMappings.Items.Item(Item).SubItems.Item(1).Text
        PlatformEdit = ListViewSessionMappings.Items.Item(Item).SubItems.Item(2).Text

        EditForm.ShowDialog()
        EditForm.Dispose()
        ' Session edits are applied only while ChangeFlag is True. LoadIMAMappingsTab clears the
        ' flag, and the delete handlers set it.
        If ChangeFlag = True Then
            ListViewSessionMappings.Items.Item(Item).Text = ClientEdit
            ListViewSessionMappings.Items.Item(Item).SubItems.Item(1).Text = ServerEdit
            ' Writes the edited names through the Tag into WorkingDrivers, then through column 4
            ' into AllDrivers, so the list and both arrays agree.
            WorkingDrivers(ListViewSessionMappings.Items.Item(Item).Tag, 0) = ClientEdit
            WorkingDrivers(ListViewSessionMappings.Items.Item(Item).Tag, 1) = ServerEdit
            AllDrivers(WorkingDrivers(ListViewSessionMappings.Items.Item(Item).Tag, 4), 0) = ClientEdit
            AllDrivers(WorkingDrivers(ListViewSessionMappings.Items.Item(Item).Tag, 4), 1) = ServerEdit

        End If

    End Sub

    ''' <summary>
    ''' Does the same work as ListView2_DoubleClick. The edited client and server names go to both
    ''' the list item and the IMAMappings row with the same index.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Dim EditForm As New frmEditMapping
        On Error Resume Next
        Dim Item As Short

        'Find out what is selected, then change the form values to that selection
        Item = ListView2.SelectedIndices.Item(0)
        ClientEdit = ListView2.Items.Item(Item).Text
        ServerEdit = ListView2.Items.Item(Item).SubItems.Item(1).Text
        PlatformEdit = ListView2.Items.Item(Item).SubItems.Item(2).Text

        EditForm.ShowDialog()
        EditForm.Dispose()
        ListView2.Items.Item(Item).Text = ClientEdit
        ListView2.Items.Item(Item).SubItems.Item(1).Text = ServerEdit
        ListView2.Items.Item(Item).SubItems.Item(2).Text = PlatformEdit
        ' This relies on ListView2 and IMAMappings being in the same order, as LoadIMAMappingsTab
        ' builds them.
        IMAMappings(Item, 0) = ClientEdit
        IMAMappings(Item, 1) = ServerEdit
    End Sub

    ''' <summary>
    ''' Like the session double-click handler, but it also writes the edited platform text into the
    ''' list's third column.
    ''' </summary>
    Private Sub cmdEditSession_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEditSession.Click
        Dim EditForm As New frmEditMapping
        On Error Resume Next
        Dim Item As Short

        'Find out what is selected, then change the form values to that selection
        Item = ListViewSessionMappings.SelectedIndices.Item(0)
        ClientEdit = ListViewSessionMappings.Items.Item(Item).Text
        ServerEdit = ListViewSessionMappings.Items.Item(Item).SubItems.Item(1).Text
        PlatformEdit = ListViewSessionMappings.Items.Item(Item).SubItems.Item(2).Text

        EditForm.ShowDialog()
        EditForm.Dispose()
        ' Nothing is written back unless ChangeFlag is True, even if the dialog changed the shared
        ' fields.
        If ChangeFlag = True Then
            ListViewSessionMappings.Items.Item(Item).Text = ClientEdit
            ListViewSessionMappings.Items.Item(Item).SubItems.Item(1).Text = ServerEdit
            ListViewSessionMappings.Items.Item(Item).SubItems.Item(2).Text = PlatformEdit
            WorkingDrivers(ListViewSessionMappings.Items.Item(Item).Tag, 0) = ClientEdit
            WorkingDrivers(ListViewSessionMappings.Items.Item(Item).Tag, 1) = ServerEdit
            AllDrivers(WorkingDrivers(ListViewSessionMappings.Items.Item(Item).Tag, 4), 0) = ClientEdit
            AllDrivers(WorkingDrivers(ListViewSessionMappings.Items.Item(Item).Tag, 4), 1) = ServerEdit

        End If

    End Sub

    ''' <summary>
    ''' Rebuilds both mapping lists from the arrays and clears ChangeFlag. It then sets the delete
    ''' and edit buttons and both count labels from the results. Call it after IMAMappings,
    ''' NumberOfIMAMappings, WorkingDrivers and NumberOfWorkingDrivers are loaded.
    ''' </summary>
    Private Sub LoadIMAMappingsTab()
        Dim MappingCounter As Short
        Dim ListItem As ListViewItem
        ' Declares four slots, 0 to 3. Only slots 0 to 2 are filled, so each item gets client,
        ' server and platform columns.
        Dim ListViewArray(3) As String

        'setup  IMA mapping listview
        ChangeFlag = False
        Me.ListView2.Items.Clear()
        Me.ListViewSessionMappings.Items.Clear()
        Me.ListView2.View = System.Windows.Forms.View.Details
        Me.ListView2.FullRowSelect = True

        ' Runs zero times when NumberOfIMAMappings is -1, which leaves ListView2 empty.
        For MappingCounter = 0 To NumberOfIMAMappings
            ListViewArray(0) = IMAMappings(MappingCounter, 0)
            ListViewArray(1) = IMAMappings(MappingCounter, 1)
            Dim MappingPlatform As String = IMAMappings(MappingCounter, 2)
            ' Any code other than "1", "2" or "3" leaves slot 2 with the previous row's text,
            ' because the array is reused across iterations.
            If MappingPlatform = "1" Then
                ListViewArray(2) = "Windows 2000"
            ElseIf MappingPlatform = "2" Then
                ListViewArray(2) = "Windows NT"
            ElseIf MappingPlatform = "3" Then
                ListViewArray(2) = "Windows Server 2003"
            End If
            ' The ListViewItem constructor turns the array entries into sub-items, so the array
            ' can be reused for the next row.
            ListItem = New ListViewItem(ListViewArray)
            Me.ListView2.Items.Add(ListItem)
        Next MappingCounter

        'setup Session mapping listview
        Me.ListViewSessionMappings.View = System.Windows.Forms.View.Details
        Me.ListViewSessionMappings.FullRowSelect = True
        Dim RowCounter As Short
        Dim TempListviewArray(3) As String

        'Read the working printer driver array to find drivers with status of  "2" changed but not synced to the IMA this session
        For RowCounter = 0 To NumberOfWorkingDrivers
            ' Trim lets a padded status such as "2 " still count as a session mapping. Status "1",
            ' set by the session delete, is left out.
            If Trim(WorkingDrivers(RowCounter, 3)) = "2" Then
                TempListviewArray(0) = WorkingDrivers(RowCounter, 0)
                TempListviewArray(1) = WorkingDrivers(RowCounter, 1)
                Dim SessionPlatform As String
                SessionPlatform = WorkingDrivers(RowCounter, 2)
                If SessionPlatform = "1" Then
                    TempListviewArray(2) = "Windows 2000"
                ElseIf SessionPlatform = "2" Then
                    TempListviewArray(2) = "Windows NT"
                ElseIf SessionPlatform = "3" Then
                    TempListviewArray(2) = "Windows Server 2003"
                End If
                Dim ListItemTemp As ListViewItem
                ListItemTemp = New ListViewItem(TempListviewArray)
                Dim LI As ListViewItem = Me.ListViewSessionMappings.Items.Add(ListItemTemp)
                ' This Tag is the link that the session delete and edit handlers use to reach
                ' WorkingDrivers and AllDrivers.
                LI.Tag = RowCounter

            End If
        Next RowCounter
        'This enables the appropriate command lists
        If ListView2.Items.Count = 0 Then
            Me.cmdDeleteIMAMappings.Enabled = False
            Me.cmdEdit.Enabled = False
        Else
            Me.cmdDeleteIMAMappings.Enabled = True
            Me.cmdEdit.Enabled = True
        End If
        If ListViewSessionMappings.Items.Count = 0 Then
            Me.cmdDeleteSessionMappings.Enabled = False
            Me.cmdEditSession.Enabled = False
        Else
            Me.cmdDeleteSessionMappings.Enabled = True
            Me.cmdEditSession.Enabled = True
        End If
        ' The count shown is the top index plus one, for example 4 when NumberOfIMAMappings is 3.
        If NumberOfIMAMappings = -1 Then
            lblNumIMAMappings.Text = "There were 0 Printer Driver Mappings found in the " & MFFarmName & "'s IMA Data Store."
        Else
            lblNumIMAMappings.Text = "There were " & CStr(NumberOfIMAMappings + 1) & " Printer Driver Mappings found in the " & MFFarmName & "'s IMA Data Store."
        End If
        lblNumSessionMappings.Text = "There have been " & CStr(ListViewSessionMappings.Items.Count) & " Printer Driver Mappings made since " & FirstTimeLoadIMAPrinters & "."
    End Sub
#End Region
    ''' <summary>
    ''' Opens the remote machine's HKLM and reads the Provider value under the driver's Version-3
    ''' key for the Windows NT x86 environment. It returns True only when that value equals
    ''' "Microsoft Windows 2000". If the key is missing, OpenSubKey returns Nothing and the GetValue
    ''' call throws, which LoadServerDrivers catches to try Version-2.
    ''' </summary>
    Function GetDriverVersion3(ByVal ServerName As String, ByVal DriverName As String) As Boolean
        'This open the HKLM hive of a remote computer
        Dim regLMKey As Microsoft.Win32.RegistryKey
        regLMKey = Microsoft.Win32.RegistryKey.OpenRemoteBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, ServerName)
        Dim regPrint As Microsoft.Win32.RegistryKey
        regPrint = regLMKey.OpenSubKey("SYSTEM\CurrentControlSet\Control\Print\Environments\Windows NT x86\Drivers\Version-3\" & DriverName)
        Dim DriverAttrib As Object
        DriverAttrib = regPrint.GetValue("Provider")
        regPrint.Close()
        regLMKey.Close()
        ' Under Option Strict Off, the Object value is compared late-bound with the string.
        If DriverAttrib = "Microsoft Windows 2000" Then
            GetDriverVersion3 = True
        Else
            GetDriverVersion3 = False
        End If
    End Function

    ''' <summary>
    ''' Same as GetDriverVersion3 but reads the Version-2 driver key. LoadServerDrivers calls it
    ''' only after the Version-3 read throws.
    ''' </summary>
    Function GetDriverVersion2(ByVal ServerName As String, ByVal DriverName As String) As Boolean
        'This open the HKLM hive of a remote computer
        Dim regLMKey As Microsoft.Win32.RegistryKey
        regLMKey = Microsoft.Win32.RegistryKey.OpenRemoteBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, ServerName)
        Dim regPrint As Microsoft.Win32.RegistryKey
        regPrint = regLMKey.OpenSubKey("SYSTEM\CurrentControlSet\Control\Print\Environments\Windows NT x86\Drivers\Version-2\" & DriverName)
        Dim DriverAttrib As Object
        DriverAttrib = regPrint.GetValue("Provider")
        regPrint.Close()
        regLMKey.Close()
        If DriverAttrib = "Microsoft Windows 2000" Then
            GetDriverVersion2 = True
        Else
            GetDriverVersion2 = False
        End If
    End Function
    ''' <summary>
    ''' Lists every farm-wide printer driver in ListView1 with icon 3 and its platform text, while
    ''' the progress bar tracks the count. It finishes by updating the count label and calling
    ''' HideProgressBarInfo.
    ''' </summary>
    Private Sub LoadFarmDrivers()

        'Get all of the server info from the farm
        Dim myFarm As MetaFrameCOM.MetaFrameFarm = CreateObject("MetaFrameCOM.MetaFrameFarm")
        myFarm.Initialize(MetaFrameCOM.MetaFrameObjectType.MetaFrameWinFarmObject)
        Dim ServerDriver As MetaFrameCOM.IMetaFramePrinterDriver
        Dim objListItem As ListViewItem
        Dim ListViewArray() As String
        Dim objFarm3 As MetaFrameCOM.IMetaFrameFarm3 = myFarm.WinFarmObject()
        Dim Counter1 As Short = 0
        lblProgressBar.Text = ""
        StatusBar1.ShowPanels = False
        ProgressBar1.Visible = True
        lblProgressBar1.Visible = True
        lblProgressBar.Visible = True
        ProgressBar1.Maximum = objFarm3.Drivers.Count
        lblProgressBar.Text = "Enumerating farm printer drivers."
        lblProgressBar.Refresh()
        lblProgressBar1.Refresh()

        'Process for printer drivers found in the farm.
        ReDim ListViewArray(2)
        Me.ListView1.Items.Clear()
        For Each ServerDriver In objFarm3.Drivers
            Counter1 += 1
            ' Counter1 rises before each assignment, giving 1 to Count, so the last value equals
            ' Maximum. For example, 12 drivers give values 1 to 12.
            ProgressBar1.Value = Counter1
            ListViewArray(0) = ServerDriver.DriverName
            ' A platform outside the three cases keeps the text from the previous driver, because
            ' ListViewArray is reused.
            Select Case ServerDriver.DriverPlatform
                Case MetaFrameCOM.MetaFrameDriverPlatform.metaFramePlatformWin2000
                    ListViewArray(1) = "Windows 2000"
                Case MetaFrameCOM.MetaFrameDriverPlatform.metaFramePlatformWinNT
                    ListViewArray(1) = "Windows NT 4.0, TSE"
                Case MetaFrameCOM.MetaFrameDriverPlatform.metaFramePlatformWin2003
                    ListViewArray(1) = "Windows Server 2003"
            End Select

            ' Create a new ListViewItem object for this data.
            objListItem = New ListViewItem(ListViewArray)

            'Set the appropriate system image
            ListView1.Items.Add(objListItem).ImageIndex = 3

        Next
        lblNumOfPrintDrivers.Text = CStr(ListView1.Items.Count) & " Printer Drivers in the MetaFrame XP Farm"

        HideProgressBarInfo()
    End Sub
    ''' <summary>
    ''' Lists one server's printer drivers in ListView1. NT drivers get icon 8 and Server 2003
    ''' drivers get icon 10. Windows 2000 drivers get icon 6 when the registry Provider is
    ''' "Microsoft Windows 2000" and icon 7 otherwise. Drivers on other platforms are not added, so
    ''' the count label can be lower than the server's driver count.
    ''' </summary>
    Private Sub LoadServerDrivers(ByVal ServerName As Object)
        'Get all of the server info from the farm
        Dim ServerDriver As MetaFrameCOM.IMetaFramePrinterDriver
        Dim myServer As MetaFrameCOM.MetaFrameServer = CreateObject("MetaFrameCOM.MetaFrameServer")
        myServer.Initialize(MetaFrameCOM.MetaFrameObjectType.MetaFrameWinSrvObject, ServerName)
        Dim objListItem As ListViewItem
        Dim ListViewArray() As String
        Dim objServer3 As MetaFrameCOM.IMetaFrameServer3 = myServer.WinServerObject()
        Dim Counter1 As Short = 0
        lblProgressBar.Text = ""
        StatusBar1.ShowPanels = False
        ProgressBar1.Visible = True
        lblProgressBar1.Visible = True
        lblProgressBar.Visible = True
        ProgressBar1.Maximum = objServer3.PrinterDrivers.Count
        lblProgressBar.Text = "Enumerating server printer drivers."
        lblProgressBar.Refresh()
        lblProgressBar1.Refresh()
        ReDim ListViewArray(2)
        Me.ListView1.Items.Clear()
        For Each ServerDriver In objServer3.PrinterDrivers
            Counter1 += 1
            ProgressBar1.Value = Counter1
            ListViewArray(0) = ServerDriver.DriverName
            Select Case ServerDriver.DriverPlatform
                Case MetaFrameCOM.MetaFrameDriverPlatform.metaFramePlatformWin2000
                    ListViewArray(1) = "Windows 2000"
                    objListItem = New ListViewItem(ListViewArray)
                    'See if the driver is version3 or version 2 and display appropriate icon
                    Try
                        ' The Version-3 key is tried first. Any exception from it falls through to
                        ' the Version-2 read below.
                        If GetDriverVersion3(ServerName, ServerDriver.DriverName) = True Then
                            ListView1.Items.Add(objListItem).ImageIndex = 6
                        Else
                            ListView1.Items.Add(objListItem).ImageIndex = 7
                        End If
                    Catch
                        Try
                            If GetDriverVersion2(ServerName, ServerDriver.DriverName) = True Then
                                ListView1.Items.Add(objListItem).ImageIndex = 6
                            Else
                                ListView1.Items.Add(objListItem).ImageIndex = 7
                            End If
                        Catch
                            ' If neither registry read succeeds, a warning is shown and this
                            ' driver is left out of the list.
                            MsgBox("Error enumerating ‘" & ServerDriver.DriverName & "’ on " & ServerName & ".    " _
                                 & "This is caused by the MetaFrame XP IMA datastore not being in sync with " _
                                 & "the latest driver updates made in Project Compatibility.   " _
                                 & "Click OK to ignore this error and open the CMC and right click " _
                                 & "on Printer Management and click Update Printer and Driver information.", MsgBoxStyle.Exclamation)
                        End Try
                    End Try
                Case MetaFrameCOM.MetaFrameDriverPlatform.metaFramePlatformWinNT
                    ListViewArray(1) = "Windows NT 4.0, TSE"
                    objListItem = New ListViewItem(ListViewArray)
                    ListView1.Items.Add(objListItem).ImageIndex = 8
                Case MetaFrameCOM.MetaFrameDriverPlatform.metaFramePlatformWin2003
                    ListViewArray(1) = "Windows Server 2003"
                    objListItem = New ListViewItem(ListViewArray)
                    ListView1.Items.Add(objListItem).ImageIndex = 10
            End Select
        Next
        lblNumOfPrintDrivers.Text = CStr(ListView1.Items.Count) & " Printer Drivers on " & ServerName

        HideProgressBarInfo()
    End Sub

    ''' <summary>
    ''' "All Servers" shows Panel1 and the farm-wide list. Any other text is taken as a server name:
    ''' GroupBox9 and lstServers are shown, and that server's drivers are listed. The mapping group
    ''' boxes are hidden in both cases.
    ''' </summary>
    Private Sub cboServers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboServers.SelectedIndexChanged

        Me.ListView1.Items.Clear()

        If cboServers.Text = "All Servers" Then
            'Disable the Add/edit/delete mapping group box
            CursorWait()
            Me.GroupBox12.Visible = False
            Me.GroupBox13.Visible = False
            Me.ListView1.Visible = True
            Me.Panel1.BringToFront()
            Me.Panel1.Visible = True
            Me.GroupBox9.Visible = False
            ' Repaints before the slow enumeration, so the panels appear switched while the wait
            ' cursor is shown.
            Me.Refresh()
            Me.lblNumOfServers.Visible = True
            LoadFarmDrivers()
            CursorDefault()
        Else
            'Disable the Add/edit/delete mapping group box
            Me.GroupBox12.Visible = False
            Me.GroupBox13.Visible = False
            Me.ListView1.Visible = True
            CursorWait()
            Me.GroupBox9.BringToFront()
            Me.Panel1.Visible = False
            Me.GroupBox9.Visible = True
            Me.lstServers.Items.Clear()
            Me.Refresh()
            Me.lblNumOfServers.Visible = False
            LoadServerDrivers(cboServers.Text)
            CursorDefault()
        End If

    End Sub

    ''' <summary>
    ''' Runs the search only in single-server mode, where lstServers is visible. It creates a farm
    ''' object, walks every server and its drivers, and adds a server name for each driver whose
    ''' name matches the selection. A server holding that name on two platforms is listed and
    ''' counted twice.
    ''' </summary>
    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        ' if not on All Server mode, Go to each server to see if this driver exists there
        CursorWait()
        If Me.lstServers.Visible = True Then
            Dim Server_Driver As MetaFrameCOM.IMetaFramePrinterDriver
            Dim myServer As MetaFrameCOM.MetaFrameServer
            Dim ServerDriverCount As Short
            Dim SelectedDriver As String = ""
            ServerDriverCount = 0
            SelectedDriver = ""
            ServerDriverCount = 0
            Dim Server As MetaFrameCOM.IMetaFrameServer
            Dim objServer3 As MetaFrameCOM.IMetaFrameServer3
            Dim Index As Short = 0
            On Error Resume Next
            Index = ListView1.SelectedIndices.Item(0)
            SelectedDriver = ListView1.Items.Item(Index).Text

            Me.lstServers.Items.Clear()
            ' farm is a form-level field, and it is replaced by a new farm object on each
            ' selection change.
            farm = CreateObject("MetaFrameCOM.MetaFrameFarm")
            farm.Initialize(MetaFrameCOM.MetaFrameObjectType.MetaFrameWinFarmObject)

            'Cycle through each server in the farm
            For Each Server In farm.Servers
                'Get all of the server info from the farm
                myServer = CreateObject("MetaFrameCOM.MetaFrameServer")
                myServer.Initialize(MetaFrameCOM.MetaFrameObjectType.MetaFrameWinSrvObject, Server.ServerName)
                objServer3 = myServer.WinServerObject()
                'Locate which servers the printer is running on
                For Each Server_Driver In objServer3.PrinterDrivers
                    'If printer driver is on this server, increment the counter
                    If SelectedDriver = Server_Driver.DriverName Then
                        ServerDriverCount += 1
                        Me.lstServers.Items.Add(Server.ServerName)
                    End If
                Next
            Next Server

            ' The count follows the number of matches found, which is also the number of entries
            ' added to lstServers.
            Me.lblNumOfServers.Text = CStr(ServerDriverCount) & " Servers contain this driver"
            HideProgressBarInfo()
        End If
        CursorDefault()
    End Sub
End Class
