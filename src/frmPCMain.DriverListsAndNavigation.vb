' Fills three custom driver combo boxes from driver-list files beside the executable, steps
' through the failed printer drivers held in the shared WorkingDrivers array, and reads, saves and
' deletes farm printer driver mappings through MetaFrameCOM. Each loader reads its file until the
' model section ends, adding every quoted model name to a combo box and to a 1-based driver array
' with its count. Next and Back move WorkingDriversIndex, then refresh the labels and the
' suggested list, set the buttons through SetButtons and pick the combo box for the row's platform
' through SetDropDown. cmdSuggestedAdd deletes any existing mapping, saves the new one, and only
' then updates WorkingDrivers, AllDrivers and the tree icon.
Imports MetaFrameCOM
Imports Project_Compatibility.frmSplash
Imports Microsoft.VisualBasic
Imports Microsoft.Win32
Imports System.Data.SqlClient
Imports System.Net.Sockets
Imports System.Security.Principal
Imports System.security.permissions
Imports System.Media

Partial Public Class frmPCMain
    Inherits System.Windows.Forms.Form


    ''''''''''''''''''''
    ' Routines Section
    ''''''''''''''''''''

    Private Sub LoadNTCustomDropDown()
        Dim MyNTFileHandle As String

        Dim ClosingQuotePosition, CurrentValue, ModelSectionState As Int16
        ' Shows the progress bar and its labels in place of the status bar panels;
        ' HideProgressBarInfo reverses this on every exit path.
        ProgressBar1.Value = 1
        lblProgressBar.Text = ""
        StatusBar1.ShowPanels = False
        ProgressBar1.Visible = True
        lblProgressBar1.Visible = True
        lblProgressBar.Visible = True
        ProgressBar1.BringToFront()
        lblProgressBar1.BringToFront()
        lblProgressBar.BringToFront()
        ProgressBar1.Maximum = 1225
        lblProgressBar.Text = "Loading WinNT Custom ComboBox Drivers"
        ' The file is read on the UI thread with no message pumping, so these Refresh calls are
        ' what get the label painted before the loop blocks.
        lblProgressBar.Refresh()
        lblProgressBar1.Refresh()
        ' The count is reset so a reload starts from the beginning. The count is raised before
        ' each store, so the first name lands in TSEDrivers(1) and index 0 is never written.
        NumberOfTSEDrivers = 0

        Try
            MyNTFileHandle = FreeFile()
            FileOpen(MyNTFileHandle, Application.StartupPath + "\NTprinters.pc", OpenMode.Input)

            Do While Not EOF(MyNTFileHandle)
                ' CurrentValue counts names added, not lines read, so the bar only moves inside
                ' the model section. Setting Value above Maximum raises an exception, which the
                ' Catch below reports as a file error.
                ProgressBar1.Value = CurrentValue
                Dim LineFromTheFile As String
                ' Trimming lets the section markers and the quote positions match even when the
                ' line is indented.
                LineFromTheFile = Trim(LineInput(MyNTFileHandle))

                ' ModelSectionState tracks the section: 0 before the model list, 1 inside it, 2
                ' at its end.
                If LineFromTheFile = "; Model sections." Then ModelSectionState = 1
                If LineFromTheFile = "; Previous Names" Then ModelSectionState = 2
                ' Exit Try skips the rest of the file; Finally still closes it and execution
                ' continues at HideProgressBarInfo after End Try.
                If ModelSectionState = 2 Then Exit Try
                ' The search starts at position 5, so the closing quote of a name shorter than
                ' four characters is missed. For "HP LaserJet 4" the closing quote is at 15, and
                ' Mid(line, 2, 13) returns HP LaserJet 4. Lines without a quote return 0 and are
                ' skipped.
                ClosingQuotePosition = InStr(5, LineFromTheFile, ControlChars.Quote)

                If ClosingQuotePosition > 5 And ModelSectionState = 1 Then
                    cboNTCustomDriver.Items.Add(Mid(LineFromTheFile, 2, ClosingQuotePosition - 2))
                    NumberOfTSEDrivers = NumberOfTSEDrivers + 1
                    TSEDrivers(NumberOfTSEDrivers) = Mid(LineFromTheFile, 2, ClosingQuotePosition - 2)
                    CurrentValue = CurrentValue + 1
                End If
            Loop

        Catch ex As Exception
            ' Any exception lands here, whether from the open or from the loop. Names added before
            ' the failure stay in the combo box and the array. Exit Sub bypasses the later
            ' HideProgressBarInfo, which is why it is also called here.
            MsgBox("Error Opening File - ntprinters.pc", MsgBoxStyle.Critical)
            HideProgressBarInfo()
            Exit Sub
        Finally
            ' Runs on every path out of the Try, including Exit Try and the Exit Sub in the Catch.
            FileClose(MyNTFileHandle)
        End Try

        HideProgressBarInfo()

    End Sub
    ''' <summary>
    ''' Works like the NT loader but reads 2kprinters.pc into cbo2KCustomDriver, W2KDrivers and
    ''' NumberOf2KDrivers, with a bar Maximum of 2000.
    ''' </summary>
    Private Sub Load2KCustomDropDown()
        Dim My2KFileHandle As String

        Dim ClosingQuotePosition, CurrentValue, ModelSectionState As Int16
        ProgressBar1.Value = 1
        lblProgressBar.Text = ""
        StatusBar1.ShowPanels = False
        ProgressBar1.Visible = True
        lblProgressBar1.Visible = True
        lblProgressBar.Visible = True
        ProgressBar1.BringToFront()
        lblProgressBar1.BringToFront()
        lblProgressBar.BringToFront()
        ProgressBar1.Maximum = 2000
        lblProgressBar.Text = "Loading Win2K Custom ComboBox Drivers"
        lblProgressBar.Refresh()
        lblProgressBar1.Refresh()
        NumberOf2KDrivers = 0


        Try
            My2KFileHandle = FreeFile()
            FileOpen(My2KFileHandle, Application.StartupPath + "\2kprinters.pc", OpenMode.Input)

            Do While Not EOF(My2KFileHandle)
                ProgressBar1.Value = CurrentValue
                Dim LineFromTheFile As String
                LineFromTheFile = Trim(LineInput(My2KFileHandle))

                If LineFromTheFile = "; Model sections." Then ModelSectionState = 1
                If LineFromTheFile = "; Previous Names" Then ModelSectionState = 2
                If ModelSectionState = 2 Then Exit Try
                ClosingQuotePosition = InStr(5, LineFromTheFile, ControlChars.Quote)

                If ClosingQuotePosition > 5 And ModelSectionState = 1 Then
                    cbo2KCustomDriver.Items.Add(Mid(LineFromTheFile, 2, ClosingQuotePosition - 2))
                    NumberOf2KDrivers = NumberOf2KDrivers + 1
                    W2KDrivers(NumberOf2KDrivers) = Mid(LineFromTheFile, 2, ClosingQuotePosition - 2)
                    CurrentValue = CurrentValue + 1
                End If
            Loop

        Catch ex As Exception
            MsgBox("Error Opening File - 2kprinters.pc", MsgBoxStyle.Critical)
            HideProgressBarInfo()
            Exit Sub
        Finally
            FileClose(My2KFileHandle)
        End Try

        HideProgressBarInfo()

    End Sub
    ''' <summary>
    ''' Works like the other loaders but reads 2k3printers.pc into cbo2K3CustomDriver and
    ''' W2K3Drivers. Its bar counter starts at 1 rather than 0.
    ''' </summary>
    Private Sub Load2K3CustomDropDown()
        Dim My2K3FileHandle As String

        Dim ModelSectionState As Int16
        ProgressBar1.Value = 1
        lblProgressBar.Text = ""
        StatusBar1.ShowPanels = False
        ProgressBar1.Visible = True
        lblProgressBar1.Visible = True
        lblProgressBar.Visible = True
        ProgressBar1.BringToFront()
        lblProgressBar1.BringToFront()
        lblProgressBar.BringToFront()
        ProgressBar1.Maximum = 2805
        lblProgressBar.Text = "Loading Win2K3 Custom ComboBox Drivers"
        lblProgressBar.Refresh()
        lblProgressBar1.Refresh()
        ' Repaints the whole form before the blocking read, so the newly shown progress controls
        ' appear.
        Me.Refresh()
        Dim LineFromTheFile As String
        Dim CurrentRowIndex, ClosingQuotePosition As Int16
        CurrentRowIndex = 1
        NumberOf2K3Drivers = 0
        Me.Refresh()

        Try
            My2K3FileHandle = FreeFile()
            FileOpen(My2K3FileHandle, Application.StartupPath + "\2k3printers.pc", OpenMode.Input)

            Do While Not EOF(My2K3FileHandle)
                ProgressBar1.Value = CurrentRowIndex
                LineFromTheFile = Trim(LineInput(My2K3FileHandle))

                If LineFromTheFile = "; Model sections." Then ModelSectionState = 1
                If LineFromTheFile = "; Previous Names" Then ModelSectionState = 2
                If ModelSectionState = 2 Then Exit Try
                ClosingQuotePosition = InStr(5, LineFromTheFile, ControlChars.Quote)

                If ClosingQuotePosition > 5 And ModelSectionState = 1 Then
                    cbo2K3CustomDriver.Items.Add(Mid(LineFromTheFile, 2, ClosingQuotePosition - 2))
                    NumberOf2K3Drivers = NumberOf2K3Drivers + 1
                    W2K3Drivers(NumberOf2K3Drivers) = Mid(LineFromTheFile, 2, ClosingQuotePosition - 2)
                    CurrentRowIndex = CurrentRowIndex + 1
                End If
            Loop

        Catch ex As Exception
            MsgBox("Error Opening File - 2k3printers.pc", MsgBoxStyle.Critical)
            HideProgressBarInfo()
            Exit Sub
        Finally
            FileClose(My2K3FileHandle)
        End Try

        HideProgressBarInfo()
    End Sub
    Private Sub CursorWait()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
    End Sub
    Private Sub CursorDefault()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub
    ''' <summary>
    ''' Brings back the status bar panels that the loaders hid.
    ''' </summary>
    Private Sub HideProgressBarInfo()
        ProgressBar1.Visible = False
        lblProgressBar.Visible = False
        lblProgressBar1.Visible = False
        StatusBar1.ShowPanels = True
    End Sub

    ''' <summary>
    ''' Puts the form into its empty state: navigation and add buttons off, the suggested list
    ''' cleared and the status text set to zero drivers.
    ''' </summary>
    Private Sub FormDisable()
        cmdNext.Enabled = False
        cmdBack.Enabled = False
        cmdRemoveFromList.Enabled = False
        sbarRight.Text = "0 of 0 Failed Printer Drivers"
        lblFailedPrinter.Text = "No Failed AutoCreated Printers Found"
        lstSuggestedDriver.Items.Clear()
        lblConfiguredDriver.Text = ""
        lstSuggestedDriver.Enabled = False
        cmdSuggestedAdd.Enabled = False
        cmdAddCustom.Enabled = False
    End Sub

    Private Sub FormEnable()
        cmdNext.Enabled = True
        cmdBack.Enabled = True
        cmdRemoveFromList.Enabled = True
        lstSuggestedDriver.Enabled = True
        cmdSuggestedAdd.Enabled = True
    End Sub

    ''' <summary>
    ''' NumberOfWorkingDrivers is the last valid index, and -1 means no rows. The checks run in
    ''' order and later ones override earlier ones. With one row (0) at index 0, the first block
    ''' turns Next off, the second turns it on, the fourth turns it off again and the fifth leaves
    ''' both off. With -1, FormDisable ends up disabling everything.
    ''' </summary>
    Private Sub SetButtons()

        If WorkingDriversIndex = NumberOfWorkingDrivers Then
            cmdNext.Enabled = False
            cmdBack.Enabled = True
        End If

        If WorkingDriversIndex = 0 Then
            cmdBack.Enabled = False
            cmdNext.Enabled = True
        End If

        If WorkingDriversIndex > 0 And WorkingDriversIndex < NumberOfWorkingDrivers Then
            cmdBack.Enabled = True
            cmdNext.Enabled = True
        End If

        If WorkingDriversIndex = NumberOfWorkingDrivers Then
            cmdNext.Enabled = False
        End If

        If NumberOfWorkingDrivers = 0 Then
            cmdNext.Enabled = False
            cmdBack.Enabled = False
            cmdRemoveFromList.Enabled = True
        End If

        If NumberOfWorkingDrivers = -1 Then
            lblFailedPrinter.Text = "No Failed AutoCreated Printers Found"
            FormDisable()
        End If

    End Sub
    ''' <summary>
    ''' Column 2 holds the platform code: "1" is Windows 2000, "2" is NT 4.0 TSE and "3" is Server
    ''' 2003. That code decides which combo box is cleared, shown and focused. Any other code leaves
    ''' the combo boxes as they were.
    ''' </summary>
    Private Sub SetDropDown()
        If WorkingDrivers(WorkingDriversIndex, 2) = "1" Then
            cbo2KCustomDriver.Text = ""
            cbo2KCustomDriver.Visible = True
            cboNTCustomDriver.Visible = False
            cbo2K3CustomDriver.Visible = False
            cbo2KCustomDriver.BringToFront()
            cbo2KCustomDriver.Focus()
            cbo2KCustomDriver.Refresh()
        End If
        If WorkingDrivers(WorkingDriversIndex, 2) = "2" Then
            cboNTCustomDriver.Text = ""
            cboNTCustomDriver.Visible = True
            cbo2KCustomDriver.Visible = False
            cbo2K3CustomDriver.Visible = False
            cboNTCustomDriver.BringToFront()
            cboNTCustomDriver.Focus()
            cboNTCustomDriver.Refresh()
        End If
        If WorkingDrivers(WorkingDriversIndex, 2) = "3" Then
            cbo2K3CustomDriver.Text = ""
            cbo2K3CustomDriver.Visible = True
            cbo2KCustomDriver.Visible = False
            cboNTCustomDriver.Visible = False
            cbo2K3CustomDriver.BringToFront()
            cbo2K3CustomDriver.Focus()
            cbo2K3CustomDriver.Refresh()
        End If

    End Sub

    ''' <summary>
    ''' Copies each farm mapping into IMAMappings as client name, server name and platform.
    ''' NumberOfIMAMappings ends as the last filled row, or -1 when there are none. Errors are
    ''' swallowed, and a failure partway through leaves the count at -1 even though some rows were
    ''' written.
    ''' </summary>
    Private Sub LoadMappingsFromIMA()
        Dim TempMapping As IMetaFramePrinterDriverMapping
        Dim TempFarm As MetaFrameFarm
        Dim TempWF As IMetaFrameWinFarm3
        Dim TempCounter As Int16
        Try
            NumberOfIMAMappings = -1
            ' The farm object is created late-bound, and Initialize must run before WinFarmObject
            ' is read.
            TempFarm = CreateObject("MetaFrameCOM.MetaFrameFarm")
            TempFarm.Initialize(MetaFrameObjectType.MetaFrameWinFarmObject)
            TempWF = TempFarm.WinFarmObject

            TempCounter = -1

            For Each TempMapping In TempWF.PrinterDriverMappings

                TempCounter = TempCounter + 1
                IMAMappings(TempCounter, 0) = TempMapping.ClientDriverName
                IMAMappings(TempCounter, 1) = TempMapping.ServerDriverName
                IMAMappings(TempCounter, 2) = TempMapping.ServerDriverPlatform

            Next
            NumberOfIMAMappings = TempCounter
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Builds a new mapping object from the three values and persists it with Save. There is no
    ''' handler here, so COM errors reach the caller, which cmdSuggestedAdd catches.
    ''' </summary>
    Private Sub AddMappingToIMA(ByVal ClientDriverName As String, ByVal ServerDriverName As String, ByVal ServerPlatform As String)

        Dim TempMapping As IMetaFramePrinterDriverMapping
        Dim TempFarm As MetaFrameFarm = CreateObject("MetaFrameCOM.MetaFrameFarm")
        TempFarm.Initialize(MetaFrameObjectType.MetaFrameWinFarmObject)
        Dim TempWF As IMetaFrameWinFarm3 = TempFarm.WinFarmObject

        TempMapping = CreateObject("MetaFrameCOM.MetaFramePrinterDriverMapping")


        TempMapping.ServerDriverName = ServerDriverName
        TempMapping.ClientDriverName = ClientDriverName
        TempMapping.ServerDriverPlatform = ServerPlatform
        TempMapping.Save()

    End Sub
    Private Sub DeleteIMAMapping(ByVal ClientDriverName As String, ByVal ServerDriverName As String, ByVal ServerPlatform As String)
        ' Every failing statement below is skipped silently, so callers never see an error from
        ' this routine.
        On Error Resume Next
        Dim TempMapping As IMetaFramePrinterDriverMapping
        Dim TempFarm As MetaFrameCOM.MetaFrameFarm = CreateObject("MetaFrameCOM.MetaFrameFarm")
        TempFarm.Initialize(MetaFrameObjectType.MetaFrameWinFarmObject)

        MFFarmName = TempFarm.FarmName

        Dim TempWF As IMetaFrameWinFarm3 = TempFarm.WinFarmObject

        ' After this loop, TempMapping holds the last mapping enumerated, or Nothing if there were
        ' none; in that case the property sets and Delete fail and are skipped.
        For Each TempMapping In TempWF.PrinterDriverMappings
        Next

        TempFarm = CreateObject("MetaFrameCOM.MetaFrameFarm")
        TempFarm.Initialize(MetaFrameObjectType.MetaFrameWinFarmObject)
        TempWF = TempFarm.WinFarmObject


        ' The given names and platform are written onto that object before Delete is called.
        TempMapping.ClientDriverName = ClientDriverName
        TempMapping.ServerDriverName = ServerDriverName
        TempMapping.ServerDriverPlatform = ServerPlatform
        TempMapping.Delete()

    End Sub

    ''''''''''''''''''''''''''
    ' Command Buttons Section
    ''''''''''''''''''''''''''

    Private Sub cmdSuggestedAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSuggestedAdd.Click
        ' SelectedItem is Nothing when nothing is chosen, and VB treats Nothing as equal to "", so
        ' this catches an empty selection.
        If lstSuggestedDriver.SelectedItem = "" Then
            MsgBox("Please select a compatible Printer Driver", MsgBoxStyle.OkOnly)
            lblConfiguredDriver.Text = WorkingDrivers(WorkingDriversIndex, 1)
            Exit Sub
        End If

        ' A failed driver HP X with HP Y selected gives "HP X" = "HP Y" for the confirmation text.
        Dim BatchDriverString As String = """" & lblFailedPrinter.Text & """" & " = " & """" & lstSuggestedDriver.SelectedItem & """"

        If MsgBox("Are you sure you want to add: " & vbCr & vbCr & BatchDriverString & vbCr & vbCr & _
                      " to the IMA Data Store?", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then

            ' A non-empty configured driver means a mapping already exists. It is deleted using
            ' columns 0 to 2 before the new one is saved. Cancelling here leaves both the farm and
            ' the arrays unchanged.
            If Trim(lblConfiguredDriver.Text) <> "" Then
                If MsgBox("This Printer Driver already has a mapping. Are you sure you want to override?", MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
                    Exit Sub
                End If
                DeleteIMAMapping(WorkingDrivers(WorkingDriversIndex, 0), WorkingDrivers(WorkingDriversIndex, 1), WorkingDrivers(WorkingDriversIndex, 2))

            End If

            ' The mapping is saved before the arrays and tree show it. A failed save is reported
            ' and leaves the row as it was; the label then still shows column 1, the old driver.
            Try
                AddMappingToIMA(lblFailedPrinter.Text, lstSuggestedDriver.SelectedItem, WorkingDrivers(WorkingDriversIndex, 2))
            Catch
                MsgBox("Error contacting MFCOM Server", MsgBoxStyle.Critical)
                Exit Sub
            Finally
                ' Restores the old driver name on both paths; on success, the next lines overwrite
                ' it with the new one.
                lblConfiguredDriver.Text = WorkingDrivers(WorkingDriversIndex, 1)

            End Try

            ' Counts each successful save, overrides included.
            AllMappedDrivers = AllMappedDrivers + 1

            lblConfiguredDriver.Text = lstSuggestedDriver.SelectedItem
            WorkingDrivers(WorkingDriversIndex, 1) = Trim(lstSuggestedDriver.SelectedItem)
            ' Column 4 holds the row's index into AllDrivers, so both arrays get the same driver
            ' and status.
            AllDrivers(WorkingDrivers(WorkingDriversIndex, 4), 1) = Trim(lstSuggestedDriver.SelectedItem)
            WorkingDrivers(WorkingDriversIndex, 3) = 2
            AllDrivers(WorkingDrivers(WorkingDriversIndex, 4), 3) = 2
            ' Child nodes under the first root node are taken to be in the same order as
            ' WorkingDrivers rows, so the row index selects the node. Image 2 matches status 2.
            TreeView1.Nodes(0).Nodes(WorkingDriversIndex).ImageIndex = 2
            TreeView1.Nodes(0).Nodes(WorkingDriversIndex).SelectedImageIndex = 2

        End If

    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click

        cmdBack.Enabled = True
        ' The index is advanced with no bounds check; staying in range depends on Next being
        ' disabled at the last row.
        WorkingDriversIndex = WorkingDriversIndex + 1
        lblFailedPrinter.Text = WorkingDrivers(WorkingDriversIndex, 0)
        CompareAndPresentDriverList()
        ' The display is 1-based: index 2 with a last index of 4 shows "3 of 5".
        sbarRight.Text = WorkingDriversIndex + 1 & " of " & NumberOfWorkingDrivers + 1 & " Failed Printer Drivers  "
        SetButtons()

        If WorkingDriversIndex = NumberOfWorkingDrivers Then
            cmdNext.Enabled = False
            cmdBack.Enabled = True
            ' Focus moves to Back because the Next button that was just clicked is now disabled.
            cmdBack.Focus()

        End If

        ' These labels name the same platform codes that SetDropDown uses to choose a combo box.
        If WorkingDrivers(WorkingDriversIndex, 2) = "1" Then
            lblPlatform.Text = "Windows 2000"
        End If

        If WorkingDrivers(WorkingDriversIndex, 2) = "2" Then
            lblPlatform.Text = "Windows NT Server 4.0, TSE."
        End If
        If WorkingDrivers(WorkingDriversIndex, 2) = "3" Then
            lblPlatform.Text = "Windows Server 2003"
        End If

        ' Column 1 is the server driver currently mapped for this row, which is blank when there
        ' is none.
        lblConfiguredDriver.Text = WorkingDrivers(WorkingDriversIndex, 1)

        SetDropDown()

    End Sub

    Private Sub cmdBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBack.Click

        cmdNext.Enabled = True
        ' Staying at or above 0 depends on Back being disabled at index 0 by SetButtons and the
        ' check below.
        WorkingDriversIndex = WorkingDriversIndex - 1
        lblFailedPrinter.Text = WorkingDrivers(WorkingDriversIndex, 0)
        CompareAndPresentDriverList()
        sbarRight.Text = WorkingDriversIndex + 1 & " of " & NumberOfWorkingDrivers + 1 & " Failed Printer Drivers  "

        If WorkingDriversIndex = 0 Then
            cmdBack.Enabled = False
            cmdNext.Enabled = True
            cmdNext.Focus()
        End If
        SetButtons()

        ' Unlike cmdNext, any code other than "1" first shows the NT label. Code "3" then replaces
        ' it, so an unknown code shows NT here rather than leaving the old label.
        If WorkingDrivers(WorkingDriversIndex, 2) = "1" Then
            lblPlatform.Text = "Windows 2000"
        Else
            lblPlatform.Text = "Windows NT Server 4.0, TSE."
        End If

        If WorkingDrivers(WorkingDriversIndex, 2) = "3" Then
            lblPlatform.Text = "Windows Server 2003"
        End If

        lblConfiguredDriver.Text = WorkingDrivers(WorkingDriversIndex, 1)

        SetDropDown()

    End Sub

End Class
