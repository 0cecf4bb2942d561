Option Strict Off
Option Explicit On 
Imports System.DirectoryServices
Imports System.IO
Imports ADODB
Imports System.Data.SqlClient
Imports System.Security.Permissions
Imports System.Runtime.InteropServices


Partial Public Class frmPCMain
	Inherits System.Windows.Forms.Form


	Private Sub LoadINI()

		Dim ReadPCConfigINI As Short
		Dim nArrayPosition As Short


		CursorWait()
		ReadPCConfigINI = FreeFile
		Try
			' The settings file sits in the program folder and is read line by line, so every
			' field here must stay in the same order as the PrintLine calls in SaveINI.
			FileOpen(ReadPCConfigINI, Application.StartupPath & "\pcconfig.ini", OpenMode.Input)


			'Update Current File with values from INI
			PCDriverDBFilename2K = Trim(LineInput(ReadPCConfigINI))
			CompatMappings2KDate = Trim(LineInput(ReadPCConfigINI))
			PCDriverDBFilenameTSE = Trim(LineInput(ReadPCConfigINI))
			CompatMappingsTSEDate = Trim(LineInput(ReadPCConfigINI))
			PCDriverDBFilename2K3 = Trim(LineInput(ReadPCConfigINI))
			CompatMappings2K3Date = Trim(LineInput(ReadPCConfigINI))
			MFFarmName = Trim(LineInput(ReadPCConfigINI))
			DateLastRun = Trim(LineInput(ReadPCConfigINI))
			LastParseDate = Trim(LineInput(ReadPCConfigINI))
			AllFailedDrivers = Trim(LineInput(ReadPCConfigINI))
			AllMappedDrivers = Trim(LineInput(ReadPCConfigINI))
			NumberOfMFServers = Trim(LineInput(ReadPCConfigINI))
			' The stored count is the highest index, not the number of entries: a value of 2 reads
			' three server lines, and -1 reads none.
			For nArrayPosition = 0 To NumberOfMFServers
				pubMFServerName(nArrayPosition) = Trim(LineInput(ReadPCConfigINI))
			Next nArrayPosition

			NumberOfRemovedPrintDrivers = Trim(LineInput(ReadPCConfigINI))
			' Same inclusive bound as above; -1 means no removed drivers follow.
			For nArrayPosition = 0 To NumberOfRemovedPrintDrivers
				RemovedPrintDrivers(nArrayPosition) = Trim(LineInput(ReadPCConfigINI))
			Next nArrayPosition

		Catch
			Me.Show()
			Me.Focus()

			Dim GetPCOptions As New frmPCOptions
			' The first-launch branch runs only when the 2K filename still holds this marker
			' string, meaning no settings were read before the failure.
			If PCDriverDBFilename2K = "TELVEREN.COM Project Compatibility" Then
				'On Launch the FIRST time
				AllFailedDrivers = 0
				AllMappedDrivers = 0
				DateLastRun = Now
				' -1 is the empty value for the inclusive loops in LoadINI and SaveINI, so the
				' next save writes no driver lines.
				NumberOfRemovedPrintDrivers = -1
				' ErrorFlag is set before the options dialog opens in both branches.
				ErrorFlag = True
				GetPCOptions.ShowDialog()
				Dim ShowSplash As New frmSplash
				ShowSplash.Show()
				Me.Refresh()

				ShowSplash.Show()
				ShowSplash.Refresh()

				lblConfiguredDriver.Text = ""
			Else
				MsgBox("Error Opening INI File", MsgBoxStyle.Critical)
				ErrorFlag = True
				GetPCOptions.ShowDialog()
				Dim ShowSplash As New frmSplash

				ShowSplash.Show()
				Me.Refresh()

				ShowSplash.Show()
				ShowSplash.Refresh()

				lblConfiguredDriver.Text = ""
			End If

		Finally
			' Runs even when FileOpen failed, so the file number from FreeFile is always released.
			FileClose(ReadPCConfigINI)

		End Try

	End Sub

	Private Sub SaveINI()


		Dim PCSettingsINI
		Dim nArrayPosition As Short


		'Update the Settings INI file with the new values
		PCSettingsINI = FreeFile()

		Try
			' Output mode replaces the whole file, so a failure partway through leaves only the
			' lines written so far.
			FileOpen(PCSettingsINI, Application.StartupPath & "\pcconfig.ini", OpenMode.Output)


			' Keep this order identical to LoadINI; adding or moving a line shifts every field
			' read after it.
			PrintLine(PCSettingsINI, PCDriverDBFilename2K)
			PrintLine(PCSettingsINI, CompatMappings2KDate)
			PrintLine(PCSettingsINI, PCDriverDBFilenameTSE)
			PrintLine(PCSettingsINI, CompatMappingsTSEDate)
			PrintLine(PCSettingsINI, PCDriverDBFilename2K3)
			PrintLine(PCSettingsINI, CompatMappings2K3Date)
			PrintLine(PCSettingsINI, MFFarmName)
			' The current time is written, not DateLastRun, so the next load reads back the time
			' of this save.
			PrintLine(PCSettingsINI, Now)
			PrintLine(PCSettingsINI, LastParseDate)
			PrintLine(PCSettingsINI, AllFailedDrivers)
			PrintLine(PCSettingsINI, AllMappedDrivers)
			PrintLine(PCSettingsINI, NumberOfMFServers)
			' Inclusive upper index, matching LoadINI: NumberOfMFServers + 1 lines are written.
			For nArrayPosition = 0 To NumberOfMFServers
				PrintLine(PCSettingsINI, pubMFServerName(nArrayPosition))
			Next nArrayPosition
			PrintLine(PCSettingsINI, NumberOfRemovedPrintDrivers)
			For nArrayPosition = 0 To NumberOfRemovedPrintDrivers
				PrintLine(PCSettingsINI, RemovedPrintDrivers(nArrayPosition))
			Next nArrayPosition

		Catch
			MsgBox("Error Saving INI File, please verify you have access to the local drive", MsgBoxStyle.Critical)

		Finally
			FileClose(PCSettingsINI)

		End Try


	End Sub

	Private Sub LoadPCDatabaseTSE()

		Dim nFileNum As Integer
		Dim sDataRecord As String
		Dim nLenSDataRecord As Integer

		Dim cCurrChar As Char
		Dim bItem1Complete As Boolean
		Dim bItem2 As Boolean
		Dim sEntry As String
		Dim sComplete As String

		Dim nPBCounter As Short
		Dim nCharCounter As Integer

		'This program will parse the .inf file from NT and load it into a string array
		'After all the values are loaded into an array we can quickly write them out to
		'a compatability info file and use this on a split program for Massive deployments
		'Initialize File Number
		ProgressBar1.Value = 1
		nFileNum = FreeFile()
		' Starts at -1 because each quoted record increments it first, so the first record lands
		' in index 0.
		NumberOfTSECompatMappings = -1

		'initialize ProgressBar 
		lblProgressBar.Text = ""

		StatusBar1.ShowPanels = False

		ProgressBar1.Visible = True
		lblProgressBar1.Visible = True
		lblProgressBar.Visible = True
		ProgressBar1.BringToFront()
		lblProgressBar1.BringToFront()
		lblProgressBar.BringToFront()
		lblProgressBar.Refresh()
		lblProgressBar1.Refresh()
		' Placeholder maximum until the header line of the file replaces it.
		ProgressBar1.Maximum = 4000
		lblProgressBar.Text = "Loading WinNT Mappings Database"
		Me.Refresh()

		Try
			FileOpen(nFileNum, Trim(PCDriverDBFilenameTSE), OpenMode.Input)

			'First Read the Highest number in the db as this reflects the numbers of lines and pointer to track our
			'Load Progress
			ProgressBar1.Maximum = Trim(LineInput(nFileNum))
			' The second line is the file's date and is not a mapping record.
			CompatMappingsTSEDate = Trim(LineInput(nFileNum)) 'Placed here because its the offset of the mappings create code.


			'Now Setup the Load Loop
			While Not EOF(nFileNum) 'Main Loop To Loop Through File Until End of File
				'Increment the PB by one, instead of tracking each line
				nPBCounter = nPBCounter + 1

				' The header count must be at least the number of lines that follow; a Value above
				' Maximum throws and ends up in the Catch below. The counter is a Short, so it
				' also overflows past 32767 lines.
				ProgressBar1.Value = nPBCounter

				'Initialize The String Variables & Counters for this Loop
				sEntry = ""
				sComplete = ""
				bItem1Complete = False
				bItem2 = False

				'Read Data Record from File
				sDataRecord = Trim(LineInput(nFileNum))
				nLenSDataRecord = Len(sDataRecord)


				'Skip First Line base on record length 
				'This works around the first line in the database is nothing more than the count of lines 
				If Mid(sDataRecord, 1, 1) = ControlChars.Quote Then 'This checks for a " in the first position as an indicator that these are real data lines
					'Update the Number Of Compatible Records to be incremented to the next record.
					NumberOfTSECompatMappings = NumberOfTSECompatMappings + 1

					' Parsing starts at position 2, just past the opening quote.
					For nCharCounter = 2 To nLenSDataRecord 'Main Loop To Loop Through Each Data Record to parse out Driver and Compat Info
						'Store the current character in data record to this variable
						cCurrChar = Mid(sDataRecord, nCharCounter, 1)


						' Text up to the second quote forms column 0. Everything after it goes to
						' sComplete, and each later quote rewrites column 1. For the line "Printer
						' A" = "Printer B", column 0 is Printer A. sComplete builds up to " =
						' Printer B", and at the closing quote column 1 becomes Printer B.
						If cCurrChar <> ControlChars.Quote Then 'Keep Reading until the Next " is found...ie starts at position 2
							If bItem1Complete = False Then sEntry = sEntry & cCurrChar


							If bItem1Complete = True Then bItem2 = True

							If bItem2 = True Then

								'Here we need to go ahead and read in the the desccription portion of the Field in the FIle

								sComplete = sComplete & cCurrChar

							End If

						Else 'this section handles the creation of the combined array elements with the str driver and compat support record
							'If we have hit this section, then we need to add the variables to strings before the rest of the
							'code for this loop runs kicks in.  Then we will add them to array Compatmappings
							If bItem1Complete = False Then
								' The mapping array must have room for every quoted line in the
								' file; lines not starting with a quote use no index.
								CompatMappingsTSE(NumberOfTSECompatMappings, 0) = sEntry
								bItem1Complete = True
							End If

							If bItem1Complete = True Then
								If bItem2 = True Then
									' Mid from position 2 drops the first character of the trimmed
									' text, which is the separator between the two quoted parts.
									' Text after the last quote is never stored.
									CompatMappingsTSE(NumberOfTSECompatMappings, 1) = Trim(Mid(Trim(sComplete), 2, Len(Trim(sComplete))))
								End If
							End If

						End If

					Next nCharCounter

				End If

			End While   'End Main File Loop


		Catch 'Here is Record Not Found Section.
			'Get the config dialog, set it to how it opened last time, and display an error message
			MsgBox("Error Opening File - Please select another Drive Mapping (wtsuprn.inf) file", MsgBoxStyle.Critical)
			Dim GetPCOptions As New frmPCOptions
			Me.Show()


			ErrorFlag = True
			GetPCOptions.ShowDialog()

			lblConfiguredDriver.Text = ""
			'initialize ProgressBar 
			HideProgressBarInfo()
			' Exit Sub skips the HideProgressBarInfo call below, which is why it is also called
			' just above; the Finally block still closes the file.
			Exit Sub

		Finally
			' Also reached on Exit Sub from the Catch, so the file is closed on every path.
			FileClose(nFileNum)
		End Try

		HideProgressBarInfo()

	End Sub

	Private Sub LoadPCDatabase2K()


		Dim nFileNum As Integer
		Dim sDataRecord As String
		Dim nLenSDataRecord As Integer

		Dim cCurrChar As Char
		Dim bItem1Complete As Boolean
		Dim bItem2 As Boolean
		Dim sEntry As String
		Dim sComplete As String

		Dim nPBCounter As Short
		Dim nCharCounter As Integer

		'This program will parse the .inf file from NT and load it into a string array
		'After all the values are loaded into an array we can quickly write them out to
		'a compatability info file and use this on a split program for Massive deployments
		'Initialize File Number
		ProgressBar1.Value = 1
		nFileNum = FreeFile()


		NumberOf2KCompatMappings = -1

		'initialize ProgressBar 
		lblProgressBar.Text = ""

		StatusBar1.ShowPanels = False

		ProgressBar1.Visible = True
		lblProgressBar1.Visible = True
		lblProgressBar.Visible = True

		lblProgressBar1.BringToFront()
		lblProgressBar.BringToFront()
		ProgressBar1.BringToFront()

		lblProgressBar1.Refresh()
		lblProgressBar1.Refresh()
		lblProgressBar.Refresh()
		ProgressBar1.Refresh()
		'intialize project bar values
		ProgressBar1.Value = 1

		' Placeholder maximum until the header line of the file replaces it.
		ProgressBar1.Maximum = 5000
		lblProgressBar.Text = "Loading Win2K Mappings Database"
		Me.Refresh()
		Try
			FileOpen(nFileNum, Trim(PCDriverDBFilename2K), OpenMode.Input)

			'First Read the Highest number in the db as this reflects the numbers of lines and pointer to track our
			'Load Progress
			ProgressBar1.Maximum = Trim(LineInput(nFileNum))


			' Unlike the WinNT loader, the date line counts toward progress here, so the counter
			' equals the lines read after the header.
			nPBCounter = nPBCounter + 1

			ProgressBar1.Value = nPBCounter
			'Read in the next line and get the dateof the mapping file for versioning control
			CompatMappings2KDate = Trim(LineInput(nFileNum)) 'Placed here because its the offset of the mappings create code.

			'Now Setup the Load Loop
			While Not EOF(nFileNum) 'Main Loop To Loop Through File Until End of File
				'Increment the PB by one, instead of tracking each line
				nPBCounter = nPBCounter + 1

				ProgressBar1.Value = nPBCounter

				'Initialize The String Variables & Counters for this Loop
				sEntry = ""
				sComplete = ""
				bItem1Complete = False
				bItem2 = False

				'Read Data Record from File
				sDataRecord = Trim(LineInput(nFileNum))
				nLenSDataRecord = Len(sDataRecord)


				'Skip First Line base on record length 
				'This works around the first line in the database is nothing more than the count of lines 
				If Mid(sDataRecord, 1, 1) = ControlChars.Quote Then 'This checks for a " in the first position as an indicator that these are real data lines
					'Update the Number Of Compatible Records to be incremented to the next record.
					NumberOf2KCompatMappings = NumberOf2KCompatMappings + 1

					For nCharCounter = 2 To nLenSDataRecord 'Main Loop To Loop Through Each Data Record to parse out Driver and Compat Info
						'Store the current character in data record to this variable
						cCurrChar = Mid(sDataRecord, nCharCounter, 1)


						If cCurrChar <> ControlChars.Quote Then 'Keep Reading until the Next " is found...ie starts at position 2
							If bItem1Complete = False Then sEntry = sEntry & cCurrChar


							If bItem1Complete = True Then bItem2 = True

							If bItem2 = True Then

								'Here we need to go ahead and read in the the desccription portion of the Field in the FIle

								sComplete = sComplete & cCurrChar

							End If

						Else 'this section handles the creation of the combined array elements with the str driver and compat support record
							'If we have hit this section, then we need to add the variables to strings before the rest of the
							'code for this loop runs kicks in.  Then we will add them to array Compatmappings
							If bItem1Complete = False Then
								' The mapping array must have room for every quoted line in the
								' file.
								CompatMappings2K(NumberOf2KCompatMappings, 0) = sEntry
								bItem1Complete = True
							End If

							If bItem1Complete = True Then
								If bItem2 = True Then
									' Drops the separator character; the last quote on the line
									' decides the final value of column 1.
									CompatMappings2K(NumberOf2KCompatMappings, 1) = Trim(Mid(Trim(sComplete), 2, Len(Trim(sComplete))))
								End If
							End If

						End If

					Next nCharCounter

				End If

			End While   'End Main File Loop


		Catch 'Here is Record Not Found Section.
			'Get the config dialog, set it to how it opened last time, and display an error message
			MsgBox("Error Opening File - Please select another Drive Mapping (wtsuprn.inf) file", MsgBoxStyle.Critical)
			Dim GetPCOptions As New frmPCOptions
			Me.Show()
			ErrorFlag = True
			GetPCOptions.ShowDialog()
			' The splash is shown again after the options dialog closes; the WinNT loader does not
			' do this.
			Dim showsplash As New frmSplash
			showsplash.Show()
			lblConfiguredDriver.Text = ""
			'initialize ProgressBar 
			HideProgressBarInfo()
			' HideProgressBarInfo has already run; the Finally block still closes the file.
			Exit Sub

		Finally
			FileClose(nFileNum)
		End Try

		HideProgressBarInfo()

	End Sub

	Private Sub LoadPCDatabase2K3()


		Dim nFileNum As Integer
		Dim sDataRecord As String
		Dim nLenSDataRecord As Integer

		Dim cCurrChar As Char
		Dim bItem1Complete As Boolean
		Dim bItem2 As Boolean
		Dim sEntry As String
		Dim sComplete As String

		Dim nPBCounter As Short
		Dim nCharCounter As Integer

		'This program will parse the .inf file from NT and load it into a string array
		'After all the values are loaded into an array we can quickly write them out to
		'a compatability info file and use this on a split program for Massive deployments
		'Initialize File Number
		ProgressBar1.Value = 1
		nFileNum = FreeFile()


		' Starts at -1 so the first quoted record becomes index 0.
		NumberOf2K3CompatMappings = -1

		'initialize ProgressBar 
		lblProgressBar.Text = ""

		lblProgressBar.Text = "Loading Win2K3 Mappings Database"
		StatusBar1.ShowPanels = False
		'intialize project bar values
		ProgressBar1.Value = 1


		ProgressBar1.Visible = True
		lblProgressBar1.Visible = True
		lblProgressBar.Visible = True

		lblProgressBar1.BringToFront()
		lblProgressBar.BringToFront()
		ProgressBar1.BringToFront()

		lblProgressBar1.Refresh()
		lblProgressBar1.Refresh()
		lblProgressBar.Refresh()
		ProgressBar1.Refresh()
		' Placeholder maximum until the header line of the file replaces it.
		ProgressBar1.Maximum = 4000
		Me.Refresh()
		Try
			FileOpen(nFileNum, Trim(PCDriverDBFilename2K3), OpenMode.Input)

			'First Read the Highest number in the db as this reflects the numbers of lines and pointer to track our
			'Load Progress
			ProgressBar1.Maximum = Trim(LineInput(nFileNum))
			' The date line counts toward progress here too, so the header count must cover it
			' plus every record line.
			nPBCounter = nPBCounter + 1
			ProgressBar1.Value = nPBCounter
			'Read in the next line and get the dateof the mapping file for versioning control
			CompatMappings2K3Date = Trim(LineInput(nFileNum)) 'Placed here because its the offset of the mappings create code.


			'Now Setup the Load Loop
			While Not EOF(nFileNum) 'Main Loop To Loop Through File Until End of File


				'Increment the PB by one, instead of tracking each line
				nPBCounter = nPBCounter + 1

				' A Value above the header maximum throws and is reported by the Catch as a file
				' error.
				ProgressBar1.Value = nPBCounter


				'Initialize The String Variables & Counters for this Loop
				sEntry = ""
				sComplete = ""
				bItem1Complete = False
				bItem2 = False

				'Read Data Record from File
				sDataRecord = Trim(LineInput(nFileNum))
				nLenSDataRecord = Len(sDataRecord)


				'Skip First Line base on record length 
				'This works around the first line in the database is nothing more than the count of lines 
				If Mid(sDataRecord, 1, 1) = ControlChars.Quote Then 'This checks for a " in the first position as an indicator that these are real data lines
					'Update the Number Of Compatible Records to be incremented to the next record.
					NumberOf2K3CompatMappings = NumberOf2K3CompatMappings + 1

					For nCharCounter = 2 To nLenSDataRecord 'Main Loop To Loop Through Each Data Record to parse out Driver and Compat Info
						'Store the current character in data record to this variable
						cCurrChar = Mid(sDataRecord, nCharCounter, 1)


						If cCurrChar <> ControlChars.Quote Then 'Keep Reading until the Next " is found...ie starts at position 2
							If bItem1Complete = False Then sEntry = sEntry & cCurrChar


							If bItem1Complete = True Then bItem2 = True

							If bItem2 = True Then

								'Here we need to go ahead and read in the the desccription portion of the Field in the FIle

								sComplete = sComplete & cCurrChar

							End If

						Else 'this section handles the creation of the combined array elements with the str driver and compat support record
							'If we have hit this section, then we need to add the variables to strings before the rest of the
							'code for this loop runs kicks in.  Then we will add them to array Compatmappings
							If bItem1Complete = False Then
								' The mapping array must have room for every quoted line in the
								' file.
								CompatMappings2K3(NumberOf2K3CompatMappings, 0) = sEntry
								bItem1Complete = True
							End If

							If bItem1Complete = True Then
								If bItem2 = True Then
									' Drops the separator character; the last quote on the line
									' decides the final value of column 1.
									CompatMappings2K3(NumberOf2K3CompatMappings, 1) = Trim(Mid(Trim(sComplete), 2, Len(Trim(sComplete))))
								End If
							End If

						End If

					Next nCharCounter

				End If

			End While   'End Main File Loop


		Catch 'Here is Record Not Found Section.
			'Get the config dialog, set it to how it opened last time, and display an error message
			MsgBox("Error Opening File - Please select another Drive Mapping (wtsuprn.inf) file", MsgBoxStyle.Critical)
			Dim GetPCOptions As New frmPCOptions
			Me.Show()
			ErrorFlag = True
			GetPCOptions.ShowDialog()

			Dim showsplash As New frmSplash
			showsplash.Show()


			lblConfiguredDriver.Text = ""
			'initialize ProgressBar 
			HideProgressBarInfo()
			' The Finally block still runs and closes the file after this Exit Sub.
			Exit Sub

		Finally
			FileClose(nFileNum)
		End Try

		HideProgressBarInfo()

	End Sub


End Class
