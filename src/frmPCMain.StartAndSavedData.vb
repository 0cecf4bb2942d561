' Runs the driver-analysis cycle on the main form, exports failed printer mappings to an INF file,
' and persists the driver table between sessions. cmdStart_Click fills the form-level tables
' through the loaders and then runs CompareAllDrivers, PresentWorkingDrivers and
' CompareAndPresentDriverList. LoadPCData restores the AllDrivers table from PCSaveData.pc and
' then runs that same compare-and-present chain without any loaders. SavePCData writes the file in
' the six-lines-per-row layout that LoadPCData reads back, so the two must change together.
Imports System.Data.OleDb
Imports System
Imports System.IO
Imports System.DirectoryServices


Partial Public Class frmPCMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Writes an INF with comment header lines, an [Identification] section and a [ClientPrinters]
    ''' section, then one quoted name = value line for each WorkingDrivers or IMAMappings row whose
    ''' column 2 is "3".
    ''' </summary>
    Private Sub mnuSaveAs2K3WTSUPRN_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSaveAs2K3WTSUPRN.Click
        Dim intLoop As Int16
        Dim intFileNum As Object

        SaveFileDialog1.Filter = "INF files (*.inf)|*.inf"

        SaveFileDialog1.InitialDirectory = Application.StartupPath


        ' Clearing the name before ShowDialog means a cancelled dialog leaves it empty, so the
        ' check below skips writing instead of reusing an earlier file name.
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.ShowDialog()

        If SaveFileDialog1.FileName <> "" Then
            ' FreeFile supplies the next unused file number for the legacy
            ' FileOpen/PrintLine/FileClose calls below.
            intFileNum = FreeFile()

            Try

                FileOpen(intFileNum, SaveFileDialog1.FileName, OpenMode.Output)

                PrintLine(intFileNum, ";========================================================================================")
                PrintLine(intFileNum, ";Project Compatibility")
                PrintLine(intFileNum, ";Version 3.0")
                PrintLine(intFileNum, ";")
                PrintLine(intFileNum, ";Windows Server 2003 - WTSUPRN.INF file")
                PrintLine(intFileNum, ";")
                PrintLine(intFileNum, ";Report generated on: " & Now)
                PrintLine(intFileNum, ";")
                PrintLine(intFileNum, ";")
                PrintLine(intFileNum, ";The following is a list of failed autocreated printers found in the " & MFFarmName)
                PrintLine(intFileNum, ";========================================================================================")
                PrintLine(intFileNum, ";")
                PrintLine(intFileNum, "[Identification]")
                PrintLine(intFileNum, "        OptionType = PRINTER")
                PrintLine(intFileNum, "[ClientPrinters]")
                PrintLine(intFileNum, ";")

                ' The bound is inclusive, so NumberOfWorkingDrivers acts as the last index, not a
                ' count; at -1 the loop body never runs.
                For intLoop = 0 To NumberOfWorkingDrivers
                    If WorkingDrivers(intLoop, 2) = "3" Then
                        ' A row with a blank column 1 is still written, but with a leading ";" so
                        ' the INF treats it as a comment, e.g. ;"DriverA" = "".
                        If Trim$(WorkingDrivers(intLoop, 1)) = "" Then
                            PrintLine(intFileNum, ";" & """" & WorkingDrivers(intLoop, 0) & """" & " = " & """" & WorkingDrivers(intLoop, 1) & """")
                        Else
                            PrintLine(intFileNum, """" & WorkingDrivers(intLoop, 0) & """" & " = " & """" & WorkingDrivers(intLoop, 1) & """")
                        End If
                    End If
                Next

                ' -1 marks an empty mapping table; as above, the count is used as the last index.
                If NumberOfIMAMappings <> -1 Then
                    For intLoop = 0 To NumberOfIMAMappings
                        If IMAMappings(intLoop, 2) = "3" Then
                            PrintLine(intFileNum, """" & IMAMappings(intLoop, 0) & """" & " = " & """" & IMAMappings(intLoop, 1) & """")
                        End If
                    Next
                End If


            Catch
                MsgBox("Error Saving File, please verify you have access to the local drive", MsgBoxStyle.Critical)
            Finally
                FileClose(intFileNum)
            End Try
        End If


    End Sub

    ''' <summary>
    ''' Shows the server list form modally, so this handler returns only after that form is closed.
    ''' </summary>
    Private Sub MenuItem9_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem9.Click
        Dim ServersForm As New frmListMFServers

        ServersForm.ShowDialog()

    End Sub

    ''' <summary>
    ''' The button doubles as Start and Reload, and its caption picks the path: text "Start" runs
    ''' the full first load, and any other text takes the reload branch.
    ''' </summary>
    Private Sub cmdStart_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdStart.Click
        Dim strMsg As String
        Dim SplashScreen2 As frmSplash


        If Trim(cmdStart.Text) = "Reload" Then
            strMsg = "Click OK to proceed with reloading failed printer drivers from selected MetaFrame XP servers." + vbCr + vbCr + "Important! This could take a long time depending on the number of servers and the size of their respective Event Logs."
        Else
            strMsg = "Click OK to proceed with analyzing MetaFrame XP servers for failed printer drivers." + vbCr + vbCr + "Important! This could take a long time depending on the number of servers and the size of their respective Event Logs."

        End If
        If MsgBox(strMsg, MsgBoxStyle.OKCancel) = MsgBoxResult.OK Then

            ' LastParseDate is stamped before loading and is what the status bar reports at the
            ' end of this handler.
            OptionsChanged = False
            LastParseDate = Now

            If Trim(cmdStart.Text) = "Start" Then


                Me.Show()
                Me.Focus()
                Me.Refresh()

                ' MappingsStart is set before any loader runs.
                MappingsStart = True

                SplashScreen2 = New frmSplash

                SplashScreen2.Show()
                Me.Refresh()

                SplashScreen2.Show()
                SplashScreen2.Refresh()

                ' The first run loads all three platform databases, then the event logs and IMA
                ' mappings, before the compare and present steps that follow.
                LoadPCDatabaseTSE()
                LoadPCDatabase2K()
                LoadPCDatabase2K3()

                LoadMFServersEventLogs()

                'Mappings Require IMA Farms to be set and saved in the INI.

                LoadMappingsFromIMA()

                FirstTimeLoadIMAPrinters = Now

                CompareAllDrivers()

                PresentWorkingDrivers()

                CompareAndPresentDriverList()

                HideProgressBarInfo()

                SetDropDown()

                Me.Show()
                Me.Focus()

                ' The working-driver count from this run is added to the running AllFailedDrivers
                ' total; the reload branch does not add to it.
                AllFailedDrivers = AllFailedDrivers + NumberOfWorkingDrivers

                cmdStart.ImageList = ImageList1
                cmdStart.ImageIndex = 11

                ' The padded caption is why both checks above compare against Trim(cmdStart.Text).
                cmdStart.Text = "     Reload"

                HideProgressBarInfo()

                lblConfiguredDriver.Text = ""

                Me.Show()
                Me.Focus()

            Else

                ' Reload saves the INI and then reads it back with LoadINI before loading, so the
                ' loaders run against the settings just saved; it skips the platform databases and
                ' SetDropDown, and loads IMA mappings before the event logs.
                SaveINI()

                Me.Show()
                Me.Focus()
                Me.Refresh()

                SplashScreen2 = New frmSplash

                SplashScreen2.Show()
                Me.Refresh()

                SplashScreen2.Show()
                SplashScreen2.Refresh()

                Call LoadINI()

                'Mappings Require IMA Farms to be set and saved in the INI.

                LoadMappingsFromIMA()

                FirstTimeLoadIMAPrinters = Now

                LoadMFServersEventLogs()

                CompareAllDrivers()
                PresentWorkingDrivers()
                CompareAndPresentDriverList()
                HideProgressBarInfo()

                lblConfiguredDriver.Text = ""

                Me.Show()
                Me.Focus()

            End If

        End If

        ' These controls are enabled whether or not the user clicked OK; SetButtons then sets Next
        ' and Back by the index and disables the form when nothing is listed.
        lblFailedPrinter.Enabled = True
        lblPlatform.Enabled = True
        cmdNext.Enabled = True
        cmdBack.Enabled = True
        cmdRemoveFromList.Enabled = True
        lstSuggestedDriver.Enabled = True
        cmdSuggestedAdd.Enabled = True
        RadioButton1.Enabled = True
        RadioButton2.Enabled = True
        cmdAddCustom.Enabled = True
        lblConfiguredDriver.Enabled = True
        SetButtons()

        ' This also runs after Cancel, and then it shows the previous LastParseDate.
        sbarLeft.Text = "MetaFrame XP servers last analyzed on " & LastParseDate & "."

    End Sub

    ''' <summary>
    ''' Writes columns 0 to 5 of each AllDrivers row, rows 0 through NumberOfAllDrivers, as six
    ''' plain lines per row with no header; when the count is -1 the file ends up empty, which
    ''' LoadPCData treats as never saved.
    ''' </summary>
    Private Sub SavePCData()
        Dim intFileNum As Object
        Dim intLineCount As Short

        intFileNum = FreeFile()

        Try

            FileOpen(intFileNum, Application.StartupPath & "\PCSaveData.pc", OpenMode.Output)

            For intLineCount = 0 To NumberOfAllDrivers
                PrintLine(intFileNum, AllDrivers(intLineCount, 0))
                PrintLine(intFileNum, AllDrivers(intLineCount, 1))
                PrintLine(intFileNum, AllDrivers(intLineCount, 2))
                PrintLine(intFileNum, AllDrivers(intLineCount, 3))
                PrintLine(intFileNum, AllDrivers(intLineCount, 4))
                PrintLine(intFileNum, AllDrivers(intLineCount, 5))
            Next

        Catch
            MsgBox("Error Saving File, please verify you have access to the local drive", MsgBoxStyle.Critical)
        Finally
            FileClose(intFileNum)
        End Try


    End Sub

    ''' <summary>
    ''' Rebuilds AllDrivers from PCSaveData.pc six lines per record and then refreshes the display
    ''' through the same compare and present calls as the first run.
    ''' </summary>
    Private Sub LoadPCData()
        Dim intFileNum As Object
        Dim strData As String


        intFileNum = FreeFile()

        Try

            FileOpen(intFileNum, Application.StartupPath & "\PCSaveData.pc", OpenMode.Input)

            ' The counter is used as the next free row while reading and is turned into a last
            ' index after the loop.
            NumberOfAllDrivers = 0

            If Not EOF(intFileNum) Then strData = Trim$(LineInput(intFileNum))

            ' "NeverRun", an empty file or an empty first line means nothing has been saved yet. Exit
            ' Sub still passes through Finally, so the file is closed.
            If strData = "NeverRun" Or strData = "" Then
                'First time that user ever runs the program
                Exit Sub
            End If

            ' Each pass consumes six lines, or five for the first record, whose column 0 came from
            ' the earlier read; a truncated record makes LineInput read past the end and throw,
            ' which lands in the Catch.
            While Not EOF(intFileNum)

                If PCDataFirstRecordRead = True Then
                    AllDrivers(NumberOfAllDrivers, 0) = Trim$(LineInput(intFileNum))
                Else
                    ' The first line was already read above, so for the first record it serves as
                    ' column 0. Later records read column 0 here once PCDataFirstRecordRead is True.
                    AllDrivers(NumberOfAllDrivers, 0) = strData
                End If
                AllDrivers(NumberOfAllDrivers, 1) = Trim$(LineInput(intFileNum))
                AllDrivers(NumberOfAllDrivers, 2) = Trim$(LineInput(intFileNum))
                AllDrivers(NumberOfAllDrivers, 3) = Trim$(LineInput(intFileNum))
                AllDrivers(NumberOfAllDrivers, 4) = Trim$(LineInput(intFileNum))
                AllDrivers(NumberOfAllDrivers, 5) = Trim$(LineInput(intFileNum))

                NumberOfAllDrivers = NumberOfAllDrivers + 1
                PCDataFirstRecordRead = True

            End While

            ' The loop leaves the count one past the last row: 12 lines give 2 records, the
            ' counter reaches 2, and this makes it 1, the last index.
            NumberOfAllDrivers = NumberOfAllDrivers - 1

            ' Only the compare and present chain runs here, so the displayed lists come entirely
            ' from the restored table.
            CompareAllDrivers()

            PresentWorkingDrivers()

            CompareAndPresentDriverList()

            HideProgressBarInfo()

            SetDropDown()

            Me.Show()
            Me.Focus()

            ' As in the first-run path, the restored working-driver count is added to
            ' AllFailedDrivers.
            AllFailedDrivers = AllFailedDrivers + NumberOfWorkingDrivers

            HideProgressBarInfo()

            lblConfiguredDriver.Text = ""

            Me.Show()
            Me.Focus()

        Catch
            MsgBox("Error Saving File, please verify you have access to the local drive", MsgBoxStyle.Critical)
        Finally
            FileClose(intFileNum)
        End Try

    End Sub

    ''' <summary>
    ''' Opens the PDF guide from the application's startup folder in an Internet Explorer window
    ''' created through COM, made visible before navigating.
    ''' </summary>
    Private Sub MenuItem15_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem15.Click

        Dim theIExplorerObject As New SHDocVw.InternetExplorer
        Dim GuidePath As String
        theIExplorerObject.Visible = True
        'sstartup path gets the startup path of the app.(bin path)
        GuidePath = Application.StartupPath & "\Project Compatibility Administrator Guide.pdf"
        theIExplorerObject.Navigate(GuidePath)

    End Sub

End Class
