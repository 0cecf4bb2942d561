Option Strict Off
Option Explicit On 
Imports System
Imports System.Drawing

Partial Public Class frmPCMain
    Inherits System.Windows.Forms.Form


    Private Sub mnuPCMainToolsOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPCMainToolsOptions.Click
        'Show the options window to allow options to be changed

        Dim PCMainOptionsForm As New frmPCOptions
        ' ShowDialog blocks, so ChangeFlag is read only after the options window has closed. When
        ' it is False the tree, lists and buttons are reset below; otherwise the flag is only
        ' cleared.
        PCMainOptionsForm.ShowDialog()

        'If the options were not changed (i.e. cancel button was clicked), then reset ChangeFlag back the False
        'and do nothing, other wise re-intalized properties to the default state
        If ChangeFlag = False Then
            'Clear the tree view to something blank
            TreeView1.Nodes.Clear()

            'Reset the options changed variable to true
            OptionsChanged = True

            'Reset the Failed printer sub to always start off
            FirstTimeRunUPD = True
            FirstTimeRunIMAPrinters = True

            'Clear and reload the mapping lists
            LoadMappingsFromIMA()
            ' The load time is taken after LoadMappingsFromIMA returns, so it marks when the
            ' mappings were actually read.
            FirstTimeLoadIMAPrinters = Now

            'Reset number of drivers
            NumberOfAllDrivers = -1
            ' A count of -1 makes the loops over WorkingDrivers ("0 To -1") run zero times.
            NumberOfWorkingDrivers = -1

            'Disable items out of the Problem Printer data tab of the PC main screen
            lblFailedPrinter.Enabled = False
            lblPlatform.Enabled = False
            lblConfiguredDriver.Enabled = False
            lblConfiguredDriver.Text = ""
            lblPlatform.Text = ""
            lblFailedPrinter.Text = ""
            cmdNext.Enabled = False
            cmdBack.Enabled = False
            cmdRemoveFromList.Enabled = False
            lstSuggestedDriver.Enabled = False
            lstSuggestedDriver.Items.Clear()
            cmdSuggestedAdd.Enabled = False
            RadioButton1.Enabled = False
            RadioButton2.Enabled = False
            cbo2KCustomDriver.Enabled = False
            cbo2K3CustomDriver.Enabled = False
            cboNTCustomDriver.Enabled = False
            cmdAddCustom.Enabled = False
            cmdStart.ImageList = ImageList1
            cmdStart.ImageIndex = 13
            cmdStart.Text = "    Start"

            sbarRight.Text = "0 of 0 Failed Printer Drivers"
        Else
            ChangeFlag = False
        End If
        ' This runs on both branches. After a reset lblFailedPrinter has just been emptied, so the
        ' Start prompt always appears then.
        If Trim(lblFailedPrinter.Text) = "" Then
            sbarLeft.Text = "Project Compatibility's options have changed.  An Event Log analysis in needed, press Start."
            sbarRight.Text = "0 of 0 Failed Printer Drivers"
            lblConfiguredDriver.Text = ""

        End If


    End Sub

    Private Sub mnuExecutiveSummary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Prompt user for name of file to save Executive Summary (This is not being used right now)
        SaveFileDialog1.Filter = "Text files (*.txt)|*.txt"
        SaveFileDialog1.InitialDirectory = Application.StartupPath
        ' Clearing the name lets a cancelled dialog be detected below and keeps an earlier file
        ' name from being reused.
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.ShowDialog()
        Dim i As Short
        Dim FileNum As Integer
        'Get available file handle
        FileNum = FreeFile()

        If SaveFileDialog1.FileName = "" Then Exit Sub
        Try
            ' Append mode adds each report after any text already in the file. If writing fails
            ' partway, the lines written so far stay in it.
            FileOpen(FileNum, SaveFileDialog1.FileName, OpenMode.Append)

            'Create the Executive Summary of the selected Farm
            PrintLine(FileNum, "Project Compatibility")
            PrintLine(FileNum, "Version 3.0")
            PrintLine(FileNum, "")
            PrintLine(FileNum, "Executive Summary")
            PrintLine(FileNum, "")
            PrintLine(FileNum, ";Report generated on: " & Now)
            PrintLine(FileNum, "")
            PrintLine(FileNum, "")

            PrintLine(FileNum, "Project Compatibility found " & NumberOfWorkingDrivers + 1 & " failed autocreated printers in the " & MFFarmName & " farm")
            PrintLine(FileNum, "====================================================================================================")
            PrintLine(FileNum, "")
            PrintLine(FileNum, "")
            PrintLine(FileNum, "")
            PrintLine(FileNum, "")
            PrintLine(FileNum, "")
            PrintLine(FileNum, "")

            'Present the driver availablity information of the selected farm
            For i = 0 To NumberOfWorkingDrivers
                ' An entry whose target driver is blank or only spaces is still written, with a
                ' leading semicolon like the timestamp line.
                If Trim(WorkingDrivers(i, 1)) = "" Then
                    PrintLine(FileNum, ";""" & WorkingDrivers(i, 0) & """" & " = " & """" & WorkingDrivers(i, 1) & """")
                Else
                    PrintLine(FileNum, """" & WorkingDrivers(i, 0) & """" & " = " & """" & WorkingDrivers(i, 1) & """")
                End If
            Next

        Catch
            MsgBox("Error Saving File, please verify you have access to the local drive", MsgBoxStyle.Critical)
        Finally
            ' Finally runs after the error message as well, so the file number is released on
            ' every path.
            FileClose(FileNum)
        End Try
    End Sub


    Private Sub mnuPCMainFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPCMainFileExit.Click
        If MsgBox("Are you sure you want to exit Project Compatibility?", MsgBoxStyle.OKCancel) = MsgBoxResult.OK Then

            ' SaveINI and SavePCData must run before End, because End stops the program at once
            ' and no form closing code runs afterwards to save anything.
            SaveINI()
            SavePCData()
            End
        End If
    End Sub

    Private Sub mnuRemovedPrinters_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRemovedPrinters.Click
        ' The wait cursor covers both the dialog and the reload, and it is restored at the end on
        ' either branch.
        CursorWait()

        'Show the Removed Drivers form
        Dim DriversList As New frmRemovedDrivers
        DriversList.ShowDialog()

        'Check it the Changed Flag, has been changed. If it has that means that the list need to be
        'reloaded and the usresd made aware
        If ChangeFlag = True Then
            'Make and show a splash screen
            Dim splash As New frmSplash
            ' The reload below runs synchronously, so the main form and the splash are refreshed
            ' first, or they may not paint until it ends.
            splash.Show()
            Me.Refresh()
            splash.Show()
            splash.Refresh()

            'Reload the working driver list without changing the failed
            'printer driver list
            CompareAllDrivers()

            'Reload and show the working drivers
            PresentWorkingDrivers()
            CompareAndPresentDriverList()
            HideProgressBarInfo()

            'Clear the configured driver text box to force all to reload
            lblConfiguredDriver.Text = ""
            ChangeFlag = False
        Else
            ChangeFlag = False
        End If

        CursorDefault()

    End Sub

    Private Sub mnuReload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Current settings are saved first so that LoadINI below reads them back, not older
        ' values.
        SaveINI()
        Me.Show()
        Me.Focus()
        Me.Refresh()
        Dim splash As New frmSplash
        splash.Show()
        Me.Refresh()
        splash.Show()
        splash.Refresh()

        'Empty and reload variables
        LoadINI()
        LoadMappingsFromIMA()
        FirstTimeLoadIMAPrinters = Now

        ' The event logs are read before drivers are compared, and the comparison runs before both
        ' lists are presented.
        LoadMFServersEventLogs()
        CompareAllDrivers()
        PresentWorkingDrivers()
        CompareAndPresentDriverList()
        HideProgressBarInfo()

        'Clear the configured driver text box to force all to reload
        lblConfiguredDriver.Text = ""

        'Open the first tab on the error screend
        TabControl1.SelectedIndex = 0

        ' The splash can take focus, so the main form is shown and focused again once the reload
        ' has finished.
        Me.Show()
        Me.Focus()

    End Sub

    Private Sub mnuSaveIMA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveIMA.Click
        'Prompt user for name of file to save the list of mappings
        SaveFileDialog1.Filter = "Text files (*.txt)|*.txt"
        SaveFileDialog1.InitialDirectory = Application.StartupPath
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.ShowDialog()
        Dim i As Short, j As Short, k As Short
        Dim FileNum As Integer
        'Get available file handle
        FileNum = FreeFile()

        If SaveFileDialog1.FileName = "" Then Exit Sub
        Try
            FileOpen(FileNum, SaveFileDialog1.FileName, OpenMode.Append)

            'Create the header of the report
            PrintLine(FileNum, "Project Compatibility")
            PrintLine(FileNum, "Version 3.0")
            PrintLine(FileNum, "")
            PrintLine(FileNum, "Report generated on: " & Now)
            PrintLine(FileNum, "")
            PrintLine(FileNum, "Please send comments and or suggestions to: feedback@mail.example")
            PrintLine(FileNum, "")
            PrintLine(FileNum, "The following is a list all the printer driver mapping currently found in the " & MFFarmName)
            PrintLine(FileNum, "")
            PrintLine(FileNum, "")
            PrintLine(FileNum, "")
            PrintLine(FileNum, "")


            PrintLine(FileNum, "Windows NT 4.0 Terminal Server Edition (TSE) - Mappings")
            PrintLine(FileNum, "========================================================================================")
            'Present the driver availablity information of the selected farm
            For i = 0 To NumberOfIMAMappings
                If IMAMappings(i, 2) = "2" AndAlso Not IMAMappings(i, 1) = "" Then
                    PrintLine(FileNum, """" & IMAMappings(i, 0) & """" & " = " & """" & IMAMappings(i, 1) & """")
                End If
            Next

            For k = 0 To NumberOfWorkingDrivers

                If WorkingDrivers(k, 2) = "2" AndAlso Not WorkingDrivers(k, 1) = "" Then
                    PrintLine(FileNum, """" & WorkingDrivers(k, 0) & """" & " = " & """" & WorkingDrivers(k, 1) & """")
                End If
            Next

            PrintLine(FileNum, "")
            PrintLine(FileNum, "")
            PrintLine(FileNum, "Microsoft Windows 2000 Terminal Services - Mappings")
            PrintLine(FileNum, "========================================================================================")
            'Present the driver availablity information of the selected farm
            For j = 0 To NumberOfIMAMappings
                If IMAMappings(j, 2) = "1" AndAlso Not IMAMappings(j, 1) = "" Then
                    PrintLine(FileNum, """" & IMAMappings(j, 0) & """" & " = " & """" & IMAMappings(j, 1) & """")
                End If
            Next

            For k = 0 To NumberOfWorkingDrivers

                If WorkingDrivers(k, 2) = "1" AndAlso Not WorkingDrivers(k, 1) = "" Then
                    PrintLine(FileNum, """" & WorkingDrivers(k, 0) & """" & " = " & """" & WorkingDrivers(k, 1) & """")
                End If
            Next

            PrintLine(FileNum, "")
            PrintLine(FileNum, "")
            PrintLine(FileNum, "Microsoft Windows Server 2003 Terminal Services - Mappings")
            PrintLine(FileNum, "========================================================================================")
            'Present the driver availablity information of the selected farm
            For i = 0 To NumberOfIMAMappings
                If IMAMappings(i, 2) = "3" AndAlso Not IMAMappings(i, 1) = "" Then
                    PrintLine(FileNum, """" & IMAMappings(i, 0) & """" & " = " & """" & IMAMappings(i, 1) & """")
                End If
            Next

            For k = 0 To NumberOfWorkingDrivers

                If WorkingDrivers(k, 2) = "3" AndAlso Not WorkingDrivers(k, 1) = "" Then

                    PrintLine(FileNum, """" & WorkingDrivers(k, 0) & """" & " = " & """" & WorkingDrivers(k, 1) & """")
                End If
            Next

        Catch
            MsgBox("Error Saving File, please verify you have access to the local drive", MsgBoxStyle.Critical)
        Finally
            FileClose(FileNum)
        End Try
    End Sub

    Private Sub mnuUpdateDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUpdateDB.Click
        ' Clear the flag before the dialog so a True left from an earlier update cannot trigger a
        ' reload. The three databases are reloaded only when the updater sets it.
        DBsUpdated = False
        Dim frmUpdater As New frmUpdateDB
        frmUpdater.ShowDialog()
        If DBsUpdated = True Then
            LoadPCDatabase2K()
            LoadPCDatabaseTSE()
            LoadPCDatabase2K3()
            sbarLeft.Text = ""
        End If
    End Sub
End Class
