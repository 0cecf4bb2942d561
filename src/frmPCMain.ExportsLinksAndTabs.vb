Option Strict Off
Option Explicit On

Partial Public Class frmPCMain
	Inherits System.Windows.Forms.Form
	
		''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
		'' This section contains the following file menu code sub/functions
		''	 mnuSaveAsTSEWTSUPRN 
		''   mnuSaveAs2KWTSUPRN
		''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Private Sub mnuSaveAsTSEWTSUPRN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveAsTSEWTSUPRN.Click

		''saves the current configured printer drivers in a TSE WTSUPRN.INF text file		
		
		'Sets the Save as Dialog box filter and the default directory
		SaveFileDialog1.Filter = "INF files (*.inf)|*.inf"
		SaveFileDialog1.InitialDirectory = Application.StartupPath
		
		'Opens Common Save Dialog Box
		SaveFileDialog1.FileName = ""
		SaveFileDialog1.ShowDialog()
		
		'Only saves when the SaveFileDialog1.FileName variable contains a value
		If SaveFileDialog1.FileName <> "" Then
			
			'gets the next file handle for saving the data
			Dim FN As Object
			' FreeFile returns the next unused file number. The Finally block closes it even when
			' writing fails partway.
			FN = FreeFile()
			
			'Dimensions local loop variable
			Dim intLoop As Short
			
			'Set Up Error Handle routine
			Try
				'Opens the file for saving the data
				'Uses the SaveFileDialog1.FileName variable from the Common Dialog Save box
				FileOpen(FN, SaveFileDialog1.FileName, OpenMode.Output)
				
				'header information
				PrintLine(FN, ";========================================================================================")
				PrintLine(FN, ";Project Compatibility")
				PrintLine(FN, ";Version 3.0")
				PrintLine(FN, ";")
				PrintLine(FN, ";Windows NT 4.0 Termian Server Edition (TSE) WTSUPRN.INF file")
				PrintLine(FN, ";")
				' Now is formatted in the current culture, so this line looks different on each
				' machine.
				PrintLine(FN, ";Report generated on: " & Now)
				PrintLine(FN, ";")
				PrintLine(FN, ";")
				PrintLine(FN, ";The following is a list of failed autocreated printers found in the " & MFFarmName)
				PrintLine(FN, ";========================================================================================")
				PrintLine(FN, ";")
				
				' The file must have an [Identification] section with OptionType = PRINTER,
				' followed by [ClientPrinters] lines of the form "client" = "server".
				PrintLine(FN, "[Identification]")
				PrintLine(FN, "        OptionType = PRINTER")
				
				PrintLine(FN, "[ClientPrinters]")
				
				PrintLine(FN, ";")
				
				'intLoop cycles through the array outputing to file
				For intLoop = 0 To NumberOfWorkingDrivers
					' Column 2 marks the target platform: "2" rows go to this NT 4.0 file and "1"
					' rows to the Windows 2000 file. Column 0 is the client driver name and column
					' 1 its server replacement.
					If WorkingDrivers(intLoop, 2) = "2" Then 'Prints if it is a NT4 Driver
						' A row with no replacement is still written, but with a leading ";" so
						' the INF ignores it and it stays visible for editing.
						If Trim(WorkingDrivers(intLoop, 1)) = "" Then  'This tests if the drivers los to check if they are commented out
							PrintLine(FN, ";" & """" & WorkingDrivers(intLoop, 0) & """" & " = " & """" & WorkingDrivers(intLoop, 1) & """") 'Adds the ";" to comment the driver
						Else
							PrintLine(FN, """" & WorkingDrivers(intLoop, 0) & """" & " = " & """" & WorkingDrivers(intLoop, 1) & """")
						End If
					End If
				Next intLoop
				
				' -1 means no IMA mappings are loaded. Otherwise the count is the highest array
				' index, so the loop includes it.
				If NumberOfIMAMappings <> -1 Then
					'This prints all other custom IMA printer drivers
					For intLoop = 0 To NumberOfIMAMappings
						If IMAMappings(intLoop, 2) = "2" Then
							PrintLine(FN, """" & IMAMappings(intLoop, 0) & """" & " = " & """" & IMAMappings(intLoop, 1) & """")
						End If
					Next intLoop
				End If
			Catch ex As Exception
				' Any error while opening or writing ends up here. The rows written before the
				' error are left in the file.
				MsgBox("Error Saving File, please verify you have access to the local drive", MsgBoxStyle.Critical)
			Finally
				'Closes the file handle
				FileClose(FN)
			End Try
		End If
		
	End Sub
	'
	'
	Private Sub mnuSaveAs2KWTSUPRN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveAs2KWTSUPRN.Click
		
		''saves the current configured printer drivers in a Windows 2000 WTSUPRN.INF text file
		
		'Sets the Save as Dialog box filter and the default directory
		SaveFileDialog1.Filter = "INF files (*.inf)|*.inf"
		SaveFileDialog1.InitialDirectory = Application.StartupPath
		
		'Opens Common Save Dialog Box
		SaveFileDialog1.FileName = ""
		SaveFileDialog1.ShowDialog()
		
		'Only saves when the SaveFileDialog1.FileName variable contains a value
		If SaveFileDialog1.FileName <> "" Then
			
			'gets the next file handle for saving the data
			Dim FN As Object
			FN = FreeFile()
			
			'Dimensions local loop variable
			Dim intLoop As Short
			
			'Set Up Error Handle routine
			Try
				'Opens the file for saving the data
				'Uses the SaveFileDialog1.FileName variable from the Common Dialog Save box
				FileOpen(FN, SaveFileDialog1.FileName, OpenMode.Output)
				
				'header information
				PrintLine(FN, ";========================================================================================")
				PrintLine(FN, ";Project Compatibility")
				PrintLine(FN, ";Version 3.0")
				PrintLine(FN, ";")
				PrintLine(FN, ";Windows 2000 Terminal Service WTSUPRN.INF file")
				PrintLine(FN, ";")
				PrintLine(FN, ";Report generated on: " & Now)
				PrintLine(FN, ";")
				PrintLine(FN, ";")
				PrintLine(FN, ";The following is a list of failed autocreated printers found in the " & MFFarmName)
				PrintLine(FN, ";========================================================================================")
				PrintLine(FN, ";")
				
				PrintLine(FN, "[Identification]")
				PrintLine(FN, "        OptionType = PRINTER")
				
				PrintLine(FN, "[ClientPrinters]")
				
				PrintLine(FN, ";")
				
				'intLoop cycles through the array outputing to file
				For intLoop = 0 To NumberOfWorkingDrivers
					' Only "1" rows belong in the Windows 2000 file; "2" rows go to the NT 4.0
					' file instead.
					If WorkingDrivers(intLoop, 2) = "1" Then 'Prints if it is a 2K Driver
						If Trim(WorkingDrivers(intLoop, 1)) = "" Then  'This tests if the drivers los to check if they are commented out
							PrintLine(FN, ";" & """" & WorkingDrivers(intLoop, 0) & """" & " = " & """" & WorkingDrivers(intLoop, 1) & """") 'Adds the ";" to comment the driver
						Else
							PrintLine(FN, """" & WorkingDrivers(intLoop, 0) & """" & " = " & """" & WorkingDrivers(intLoop, 1) & """")
						End If
					End If
				Next intLoop
				
				' -1 means no IMA mappings are loaded. Both loops treat the count as the highest
				' index, so 4 means five rows.
				If NumberOfIMAMappings <> -1 Then
					'This prints all other custom IMA printer drivers
					For intLoop = 0 To NumberOfIMAMappings
						If IMAMappings(intLoop, 2) = "1" Then
							PrintLine(FN, """" & IMAMappings(intLoop, 0) & """" & " = " & """" & IMAMappings(intLoop, 1) & """")
						End If
					Next intLoop
				End If
			Catch ex As Exception
				MsgBox("Error Saving File, please verify you have access to the local drive", MsgBoxStyle.Critical)
			Finally
				'Closes the file handle
				FileClose(FN)
			End Try
		End If
		
	End Sub
	''''''''''''''''''''Menu Items
	'''menu items opening web pages
	Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
		
		Dim theIExplorerObject As SHDocVw.InternetExplorer = New SHDocVw.InternetExplorer
		' InternetExplorer starts hidden, and each click opens a separate browser window.
		theIExplorerObject.Visible = True
		theIExplorerObject.Navigate("http://www.consulting-partner.example")
		
	End Sub
	
	Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
		
		Dim theIExplorerObject As SHDocVw.InternetExplorer = New SHDocVw.InternetExplorer
		theIExplorerObject.Visible = True
		theIExplorerObject.Navigate("http://www.dabcc.com")
		
	End Sub
	
	Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
		
		Dim theIExplorerObject As SHDocVw.InternetExplorer = New SHDocVw.InternetExplorer
		theIExplorerObject.Visible = True
		theIExplorerObject.Navigate("http://www.solutions-provider.example")
	End Sub
	
	Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
		
		Dim theIExplorerObject As SHDocVw.InternetExplorer = New SHDocVw.InternetExplorer
		theIExplorerObject.Visible = True
		theIExplorerObject.Navigate("http://www.printingsupport.com")
	End Sub
	
	Private Sub frmPCMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
        'initialize varibles
        FirstTimeRunIMAPrinters = True
		FirstTimeRunUPD = True
		' Options start unchanged, so the "options have changed" message is not shown until they
		' are edited.
		OptionsChanged = False
		MappingsStart = False
		AllDBsUpdated = False
		lblProgressBar.Text = ""
		
		'make the status bar turn off inital
		'needed to avoid a large form to be shown
		StatusBar1.ShowPanels = False
		
		'force the form to show with the splash screen
		Me.Show()
		Me.Focus()
		Me.Refresh()
		
		'basic version control
        PCName = "Project Compatibility 3.1.1"
        PCBuildVersion = "Version 3.1.1"
        PCBuildDate = "October 22, 2003"

        Me.Text = PCName
		
		'invokes splash form
        Dim splashform As New frmSplash
        splashform.Show()
        Me.Refresh()

        splashform.Show()
        splashform.Refresh()

        'loads the INI file
        LoadINI()
        'loads the NT, 2K and 2K3 custom driver dropdown combo boxes
        LoadNTCustomDropDown()
        Load2KCustomDropDown()
        Load2K3CustomDropDown()
        'Loads the Project Compatibility driver database
        LoadPCDatabaseTSE()
        LoadPCDatabase2K()
        LoadPCDatabase2K3()

        ' The mappings are loaded before the aging timer starts, so the timer counts from a
        ' completed load.
        LoadMappingsFromIMA()

        'This starts the timer for the aging algorithm
        FirstTimeLoadIMAPrinters = Now()

        'Loads PC Main Data
        LoadPCData()

        ' An empty LastParseDate means no earlier analysis is recorded. The comparisons below are
        ' skipped, and Start is requested.
        If Trim(LastParseDate) <> "" Then
            ' A parse date later than the last run only reports the date. An equal or earlier date
            ' asks for a new analysis.
            If LastParseDate > DateLastRun Then
                'message code added here
                sbarLeft.Text = "MetaFrame XP servers last analyzed on " & LastParseDate & "."
            End If
            If LastParseDate < DateLastRun Then
                'message code here
                sbarLeft.Text = "MetaFrame XP servers last analyzed on " & LastParseDate & ".  Event Log analysis needed, press Start."
            End If
            If LastParseDate = DateLastRun Then
                'message code here
                sbarLeft.Text = "MetaFrame XP servers last analyzed on " & LastParseDate & ".  Event Log analysis needed, press Start."
            End If
            ' This check runs last, so a missing failed-printer result overrides the date messages
            ' above.
            If lblFailedPrinter.Text = "" Then
                sbarLeft.Text = "MetaFrame XP server's Event Log analysis needed, press Start."
            End If
        Else
            sbarLeft.Text = "MetaFrame XP server's Event Log analysis needed, press Start."
        End If

        ' With no failed printer shown, the counter and configured driver are reset so they don't
        ' show stale values.
        If Trim(lblFailedPrinter.Text) = "" Then
			sbarRight.Text = "0 of 0 Failed Printer Drivers"
			lblConfiguredDriver.Text = ""
		End If
		TabPage1.Focus()
		
	End Sub
	
	'form must be on (visible)
	Private Sub frmPCMain_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing
		
		'If the message box pops up asking if the user wants to exit and
		'the user clicks OK then the settings are saved and the form closes.
		'If the message box pops up asking if the user wants to exit and
		'the user clicks Cancel then the form does not close.
        If MsgBox("Are you sure you want to exit Project Compatibility?", MsgBoxStyle.OKCancel) = MsgBoxResult.OK Then
			' Settings and data are saved only when the user confirms. Cancel keeps the form open
			' and nothing is written.
			SaveINI()
			SavePCData()
			eventArgs.Cancel = False
		Else
			eventArgs.Cancel = True
		End If
		
	End Sub
	
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
		
		' A new MetaFrameFarm COM object is created and initialized as a Windows farm on every tab
		' change, before any page-specific code runs.
		farm = CreateObject("MetaFrameCOM.MetaFrameFarm")
		farm.Initialize(MetaFrameCOM.MetaFrameObjectType.MetaFrameWinFarmObject)
		
		'Check to see what tabbed page is displayed and code to load the data or
		'update diagnosis.  This handles when the tabpage is in focus.
		'This sub executes when the tabs are selected in the tabbed property page
		'NOTE: Tabs start count with LEFT on 0 tab and count to the right
		
		If TabPage1.Focus Then
			'tab selector determines that it looks at the single variable in tabs
			'the last one selected and looks to see what it was select was focused
			'The focus is selected by the variable in TabControl strip 1 and runs
			'the function for the that value of the variable.
			
			sbarRight.Text = ""
			
			'Check to see if the Change Flag is active
			'Reruns the functions && Turns off the change flag
			If IMAMappingChangeFlag = True Then
                Dim splashform2 As New frmSplash
                splashform2.Show()
                Me.Refresh()

                splashform2.Show()
                splashform2.Refresh()

                LoadMappingsFromIMA()

                'This starts the timer for the aging algorithm
                FirstTimeLoadIMAPrinters = Now()


                'if a custom driver is selected and edited, then the drivers need to be reloaded
                Call CompareAllDrivers()
				Call PresentWorkingDrivers()
				Call CompareAndPresentDriverList()
				HideProgressBarInfo()
                ' The flag is cleared only after the mappings are reloaded and the driver lists
                ' rebuilt, so a failure above leaves it set for the next tab change.
                IMAMappingChangeFlag = False
            End If
			If ChangeFlag Then
                Dim splashform2 As New frmSplash
                splashform2.Show()
                Me.Refresh()

                splashform2.Show()
                splashform2.Refresh()

                'if a change flag is selected then it reruns the following functions
                CompareAllDrivers()
				PresentWorkingDrivers()
				CompareAndPresentDriverList()
				HideProgressBarInfo()
				' The comparison runs again only when ChangeFlag is set. Clearing it stops repeat
				' runs on every tab change.
				ChangeFlag = False
            End If
            'Put back window default mouse pointer
            CursorDefault()

            ' The index is zero-based and the count is the highest index. Index 0 with count 4
            ' shows "1 of 5".
            sbarRight.Text = CStr(WorkingDriversIndex + 1) & " of " & CStr(NumberOfWorkingDrivers + 1) & " Failed Printer Drivers "

            'updates configured printer driver
            sbarLeft.Text = ""
			' WorkingDriversIndex must be a valid row here. This line runs whenever the page takes
			' focus, even if no analysis has run.
			lblConfiguredDriver.Text = WorkingDrivers(WorkingDriversIndex, 1)
			StatusBar1.Visible = True

            ' These checks run in order and each later match overwrites sbarLeft. An empty
            ' lblFailedPrinter or a "Reload" button decides the final text.
            If LastParseDate > DateLastRun Then
                'message code added here
                sbarLeft.Text = "MetaFrame XP servers last analyzed on " & LastParseDate & "."
            End If

            If LastParseDate < DateLastRun Then
                'message code here
                sbarLeft.Text = "MetaFrame XP servers last analyzed on " & LastParseDate & ".  Event Log analysis needed, press Start."
            End If

            If LastParseDate = DateLastRun Then
                'message code here
                sbarLeft.Text = "MetaFrame XP servers last analyzed on " & LastParseDate & ".  Event Log analysis needed, press Start."
            End If

            If OptionsChanged Then
                'message code here
                sbarLeft.Text = "Project Compatibility's options have changed.  An Event Log analysis in needed, press Start."
                'resets the Failed Printer count back to zero
                sbarRight.Text = "0 of 0 Failed Printer Drivers"
                lblConfiguredDriver.Text = ""
            End If

            If lblFailedPrinter.Text = "" Then
                'message code here
                sbarLeft.Text = "Project Compatibility's options have changed.  An Event Log analysis in needed, press Start."
                'resets the Failed Printer count back to zero
                sbarRight.Text = "0 of 0 Failed Printer Drivers"
                lblConfiguredDriver.Text = ""
            End If

            If cmdStart.Text = "Reload" Then
                'message code here
                sbarLeft.Text = "MetaFrame XP servers last analyzed on " & LastParseDate & "."
            End If
		End If
		
		If TabPage2.Focus Then
			'This is the code for active updating of mapping
			sbarRight.Text = ""
			sbarLeft.Text = ""
			
			'Check to see if the Change Flag is active
			'Reruns the functions && Turns off the change flag
			If IMAMappingChangeFlag = True Then
                Dim splashform2 As New frmSplash
                splashform2.Show()
                Me.Refresh()

                splashform2.Show()
                splashform2.Refresh()

                LoadMappingsFromIMA()

                'This starts the timer for the aging algorithm
                FirstTimeLoadIMAPrinters = Now()


                'if a custom driver is selected and edited, then the drivers need to be reloaded
                Call CompareAllDrivers()
				Call PresentWorkingDrivers()
				Call CompareAndPresentDriverList()
				'hides the progress bar infomation
				HideProgressBarInfo()
				IMAMappingChangeFlag = False 'Turns off change flag so script will not run until printer mappings are changed
            End If

            ReloadFlag = False
            LoadIMAMappingsTab()
            ' The total counts both the server mappings and the session mappings lists.
            sbarRight.Text = "0 of " & (ListView2.Items.Count + ListViewSessionMappings.Items.Count) & " IMA Mappings Selected"
            StatusBar1.Visible = True
		End If
		
		If TabPage3.Focus Then
			
			' The flag is cleared first, so the server list is built only once per run.
			If FirstTimeRunIMAPrinters Then
				FirstTimeRunIMAPrinters = False
                Dim splashform3 As New frmSplash
                splashform3.Show()
                Me.Refresh()

                splashform3.Show()
                splashform3.Refresh()

                'Puts in wait cursor for window mouse pointer
                CursorWait()

                Me.Refresh()

                'This loop populates the updated list in the form
                'Remove current items
                lstServers.Items.Clear()
				lstServers.BringToFront()
				'cycles through array for each server name and displays it
				cboServers.Items.Clear()
				' "All Servers" sits at index 0, so each server name in the combo is one position
				' after its pubMFServerName index.
				cboServers.Items.Add("All Servers")
				Dim intLoop As Short
				' NumberOfMFServers is the highest index, so every server up to it is added.
				For intLoop = 0 To NumberOfMFServers
					cboServers.Items.Add(pubMFServerName(intLoop))
				Next intLoop
                'Set the text to "All Servers"
                cboServers.Text = "All Servers"
            End If
			
			StatusBar1.Visible = False
			sbarRight.Text = ""
			sbarLeft.Text = ""
			 
			lblNumOfPrintDrivers.Visible = True
			GroupBox12.Visible = False 'drives the dropdown in Commonly IMA Printer
			GroupBox13.Visible = False 'drives the dropdown on the corrected printer
			ListView1.Visible = True
			
		End If
		
        If TabPage4.Focus Then

            Call LoadUPDTab()
            sbarRight.Text = " 0 of " & lstUPDServerValues.Items().Count & " MetaFrame XP Servers Selected"
            StatusBar1.Visible = True
        End If
		
		'put mouse to default and hide progressbar objects
		CursorDefault()
		HideProgressBarInfo()
		'disables UPD tab save setting button to stop splash thread
		rdoEnableUPD.Enabled = False
		rdoDisableUPD.Enabled = False
		chkUPD1.Enabled = False
		chkUPD2.Enabled = False
		cmdSaveUPDSettings.Enabled = False
		
	End Sub
End Class
