''' <summary>
''' Checks for a newer program version, then downloads three printer driver mapping files over HTTP
''' and rewrites their local copies. Button1_Click drives the run: it sets Module1.AllDBsUpdated to
''' True, refreshes the labels from Module1's counts and dates, then calls CheckForPCUpdates,
''' LoadTSEDBFile, Load2KDBFile and Load2K3DBFile in that order. Each loader reads a count line and
''' a date line from its remote file and stops if the date equals the one Module1 holds. Otherwise
''' it copies the header and the following lines to its local file, stepping ProgressBar1 once per
''' line. A loader that fails sets AllDBsUpdated back to False, and the Load handler reads that flag
''' to decide whether Button1 starts enabled.
''' </summary>
Public Class frmUpdateDB

    ''' <summary>
    ''' The remote file holds the mapping count on its first line, the database date on its second
    ''' and mapping lines after that. Data lines are copied until the first empty line or the end of
    ''' the stream, because ReadLine returns Nothing at the end and Len(Nothing) is 0.
    ''' </summary>
    Private Sub Load2KDBFile()
        Dim File As Object
        Dim callWebService As System.Net.WebClient
        Dim callStreamDB As System.IO.Stream
        Dim callStreamReader As System.IO.StreamReader
        Dim tDBDate As String
        Dim strStreamrec As String
        Dim strCurrentDate As String
        Dim strNumOfDBMappings As String
        Dim PCurl As String
        Me.ProgressBar1.Value = 0
        Try
            lblUpdating.Text = "Updating: Windows 2000 Database File"
            Me.Refresh()
            PCurl = "http://www.updates.example/pc/pc2kdb.inf"
            callWebService = New System.Net.WebClient
            callStreamDB = callWebService.OpenRead(PCurl)
            callStreamReader = New System.IO.StreamReader(callStreamDB)
            strStreamrec = ""
            strNumOfDBMappings = callStreamReader.ReadLine
            ' Maximum is the count plus 20, so a count of 500 gives 520. A non-numeric count makes
            ' CDbl throw, which lands in the Catch before anything is written.
            Me.ProgressBar1.Maximum = CDbl(strNumOfDBMappings) + 20
            strStreamrec = callStreamReader.ReadLine
            strCurrentDate = Module1.CompatMappings2KDate
            tDBDate = strStreamrec
            lbl2KDBDate.Text = strStreamrec
            ' Both dates are trimmed so surrounding spaces alone don't trigger a rewrite. On a
            ' match the local file is not opened, and Exit Sub still runs the Finally.
            If Trim(tDBDate) = Trim(strCurrentDate) Then
                MsgBox("The Windows 2000 printer driver mappings database is up to date.", MsgBoxStyle.Information)
                Me.Button1.Enabled = False
                callStreamDB.Close()
                callStreamReader.Close()
                Exit Sub
            Else
                ' DBsUpdated marks that at least one database changed; this loader sets it but
                ' does not clear it.
                Module1.DBsUpdated = True
            End If
            Me.lblNumOf2KMappingsInDB.Text = strNumOfDBMappings
            File = FreeFile()
            ' Output mode replaces the existing file, so the header is rewritten ahead of the data
            ' lines in the same order as the remote file.
            FileOpen(File, Module1.PCDriverDBFilename2K, OpenMode.Output)
            PrintLine(File, strNumOfDBMappings)
            PrintLine(File, tDBDate)
            strStreamrec = callStreamReader.ReadLine
            Do While Len(strStreamrec) > 0
                ' One step per copied line; a file with more data lines than Maximum allows makes
                ' this assignment throw, and the Catch reports it.
                Me.ProgressBar1.Value = Me.ProgressBar1.Value + 1
                PrintLine(File, strStreamrec)
                strStreamrec = callStreamReader.ReadLine
            Loop
            callStreamDB.Close()
            callStreamReader.Close()
        Catch ex As Exception
            ' Any error leaves the file partial, so it is reported and no success is claimed.
            MsgBox("update2k database Error: " & Err.Description)
            ' With the flag False, the Load handler leaves Button1 enabled the next time the form
            ' opens. Exit Sub also skips the success message below.
            Module1.AllDBsUpdated = False
            Exit Sub
        Finally
            ' Finally runs after every Exit Sub inside the Try as well as after normal completion.
            FileClose(File)
        End Try
        Me.Button1.Enabled = False
        MsgBox("Windows 2000 Mapping Database file Successfully updated!")
    End Sub
    ''' <summary>
    ''' Reads the same count, date and data layout as Load2KDBFile, with its own URL, stored date,
    ''' labels and local filename.
    ''' </summary>
    Private Sub LoadTSEDBFile()
        Dim File As Object
        Dim callWebService As System.Net.WebClient
        Dim callStreamDB As System.IO.Stream
        Dim callStreamReader As System.IO.StreamReader
        Dim tDBDate As String
        Dim strStreamrec As String
        Dim strCurrentDate As String
        Dim strNumOfDBMappings As Object
        Dim PCurl As String
        Me.ProgressBar1.Value = 0
        Try
            lblUpdating.Text = "Updating: Windows NT TSE Database File"
            Me.Refresh()
            PCurl = "http://www.updates.example/pc/pctsedb.inf"
            callWebService = New System.Net.WebClient
            callStreamDB = callWebService.OpenRead(PCurl)
            callStreamReader = New System.IO.StreamReader(callStreamDB)
            strStreamrec = ""
            strStreamrec = callStreamReader.ReadLine
            strNumOfDBMappings = strStreamrec
            Me.ProgressBar1.Maximum = CDbl(strStreamrec) + 20
            strStreamrec = callStreamReader.ReadLine
            strCurrentDate = Module1.CompatMappingsTSEDate
            tDBDate = strStreamrec
            lblTSEDBDate.Text = strStreamrec
            If Trim(tDBDate) = Trim(strCurrentDate) Then
                MsgBox("The Windows NT 4.0 TSE printer driver mappings database is up to date.", MsgBoxStyle.Information)
                Me.Button1.Enabled = False
                ' Unlike the other two loaders, this one clears DBsUpdated when its file is
                ' current. Because it runs first in Button1_Click, the loaders after it can set
                ' the flag True again.
                Module1.DBsUpdated = False
                callStreamDB.Close()
                callStreamReader.Close()
                Exit Sub
            Else
                Module1.DBsUpdated = True
            End If
            Me.lblNumOfTSEMappingsInDB.Text = strNumOfDBMappings
            File = FreeFile()
            FileOpen(File, Module1.PCDriverDBFilenameTSE, OpenMode.Output)
            ' The label was just set to the downloaded count line, so the file receives that same
            ' value as its first line.
            PrintLine(File, Me.lblNumOfTSEMappingsInDB.Text)
            PrintLine(File, strStreamrec)
            strStreamrec = callStreamReader.ReadLine
            Do While Len(strStreamrec) > 0
                Me.ProgressBar1.Value = Me.ProgressBar1.Value + 1
                PrintLine(File, strStreamrec)
                strStreamrec = callStreamReader.ReadLine
            Loop
            callStreamDB.Close()
            callStreamReader.Close()
        Catch ex As Exception
            ' Reports the error number rather than its description.
            MsgBox("Error: " & Err.Number)
            Module1.AllDBsUpdated = False
            Exit Sub
        Finally
            FileClose(File)
        End Try
        Me.Button1.Enabled = False
        MsgBox("Windows NT 4.0 Terminal Server Edition (TSE) Mapping Database file Successfully updated!")
    End Sub
    ''' <summary>
    ''' Same layout and flow as Load2KDBFile, but the progress slack is 10 instead of 20.
    ''' </summary>
    Private Sub Load2K3DBFile()
        Dim File As Object
        Dim callWebService As System.Net.WebClient
        Dim callStreamDB As System.IO.Stream
        Dim callStreamReader As System.IO.StreamReader
        Dim tDBDate As String
        Dim strStreamrec As String
        Dim strCurrentDate As String
        Dim strNumOfDBMappings As String
        Dim PCurl As String
        Me.ProgressBar1.Value = 0
        Try
            lblUpdating.Text = "Updating: Windows Server 2003 Database File"
            Me.Refresh()
            PCurl = "http://www.updates.example/pc/pc2k3db.inf"
            callWebService = New System.Net.WebClient
            callStreamDB = callWebService.OpenRead(PCurl)
            callStreamReader = New System.IO.StreamReader(callStreamDB)
            strStreamrec = ""
            strNumOfDBMappings = callStreamReader.ReadLine
            ' Count plus 10, so a count of 300 gives a Maximum of 310.
            Me.ProgressBar1.Maximum = CDbl(strNumOfDBMappings) + 10
            strStreamrec = callStreamReader.ReadLine
            strCurrentDate = Module1.CompatMappings2K3Date
            tDBDate = strStreamrec
            lbl2K3DBDate.Text = strStreamrec
            If Trim(tDBDate) = Trim(strCurrentDate) Then
                MsgBox("The Windows Server 2003 print driver mappings database is up to date.", MsgBoxStyle.Information)
                Me.Button1.Enabled = False
                callStreamReader.Close()
                callStreamDB.Close()
                Exit Sub
            Else
                Module1.DBsUpdated = True
            End If
            Me.lblNumOf2K3MappingsInDB.Text = strNumOfDBMappings
            File = FreeFile()
            FileOpen(File, Module1.PCDriverDBFilename2K3, OpenMode.Output)
            PrintLine(File, lblNumOf2K3MappingsInDB.Text)
            PrintLine(File, tDBDate)
            strStreamrec = callStreamReader.ReadLine
            Do While Len(strStreamrec) > 0
                Me.ProgressBar1.Value = Me.ProgressBar1.Value + 1
                PrintLine(File, strStreamrec)
                strStreamrec = callStreamReader.ReadLine
            Loop
            callStreamReader.Close()
            callStreamDB.Close()
        Catch ex As Exception
            MsgBox("Error: " & Err.Description)
            Module1.AllDBsUpdated = False
            Exit Sub
        Finally
            FileClose(File)
        End Try
        Me.Button1.Enabled = False
        MsgBox("Windows Server 2003 Mapping Database file Successfully updated!")
    End Sub
    ''' <summary>
    ''' Reads only the first line of the version file and prefixes it with "Version " before
    ''' comparing. pcUpgradeVersionNumber and pcUpgradeVersion are not locals, so their values
    ''' outlive this call.
    ''' </summary>
    Private Sub CheckForPCUpdates()
        Dim File As Object
        Dim callWebService As System.Net.WebClient
        Dim callStreamVersion As System.IO.Stream
        Dim callStreamReader As System.IO.StreamReader

        Dim PCurl As String
        Try
            lblUpdating.Text = "Checking for Program Updates"
            Me.Refresh()
            PCurl = "http://www.updates.example/pc/pcversion3.inf"
            callWebService = New System.Net.WebClient
            callStreamVersion = callWebService.OpenRead(PCurl)
            callStreamReader = New System.IO.StreamReader(callStreamVersion)
            pcUpgradeVersionNumber = callStreamReader.ReadLine
            pcUpgradeVersion = "Version " & pcUpgradeVersionNumber
            ' Only the downloaded side is trimmed; PCBuildVersion is compared as stored.
            If Trim(pcUpgradeVersion) = PCBuildVersion Then
                MsgBox("You are running the current version of Project Compatibility")
            Else
                Dim PCUpgradeMessage As New frmPCUpgrade
                ' ShowDialog is modal, so the database loaders in Button1_Click wait until this
                ' form closes.
                PCUpgradeMessage.ShowDialog()
            End If
            callStreamVersion.Close()
            callStreamReader.Close()

        Catch ex As Exception
            ' Errors numbered 5 or 91 are swallowed without a message, and any other error shows
            ' its description. None of them stops the loaders that Button1_Click calls next.
            If Err.Number = 5 Or Err.Number = 91 Then
            Else
                MsgBox("Error: " & Err.Description)
            End If
        Finally
            FileClose(File)
        End Try
    End Sub
    ''' <summary>
    ''' The AllDBsUpdated flag left by the last update run decides the prompt text and whether
    ''' Button1 can start another run.
    ''' </summary>
    Private Sub frmUpdateDB_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Module1.AllDBsUpdated = True Then
            Me.Button1.Enabled = False
            Me.lblPleaseWait.Text = "Project Compatibility is up to date with the latest compatibility mappings." & _
                       "   " & _
                       "For more information about the databases please visit: http://www.driverhelp.example"
            Me.lblUpdating.Text = ""
        Else
            Me.lblPleaseWait.Text = "Click the ‘Update’ button to download and update Project Compatibility’s print driver mappings database file from http://www.driverhelp.example"
            Me.lblUpdating.Text = ""
        End If
        ' Showing and refreshing the form before the labels are filled lets the prompt appear
        ' first.
        Me.Show()
        Me.Refresh()
        ' Counts are displayed as the stored value plus one, so a stored 499 shows as 500;
        ' Button1_Click uses the same offset.
        Me.lblNumOfTSEMappingsInDB.Text = CStr(Module1.NumberOfTSECompatMappings + 1)
        Me.lblNumOf2KMappingsInDB.Text = CStr(Module1.NumberOf2KCompatMappings + 1)
        Me.lblNumOf2K3MappingsInDB.Text = CStr(Module1.NumberOf2K3CompatMappings + 1)
        Me.lbl2KDBDate.Text = Module1.CompatMappings2KDate
        Me.lblTSEDBDate.Text = Module1.CompatMappingsTSEDate
        Me.lbl2K3DBDate.Text = Module1.CompatMappings2K3Date
        Me.Refresh()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Any loader that finds its file current also disables Button1, and each loader resets
    ''' ProgressBar1 to 0 before it starts.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.lblPleaseWait.Text = "Please wait while Project Compatibility updates the printer driver mappings database file from http://www.driverhelp.example"
        ' AllDBsUpdated is set to True before any download, so it stays True unless a loader's
        ' Catch clears it.
        Module1.AllDBsUpdated = True
        Me.lblNumOfTSEMappingsInDB.Text = CStr(Module1.NumberOfTSECompatMappings + 1)
        Me.lblNumOf2KMappingsInDB.Text = CStr(Module1.NumberOf2KCompatMappings + 1)
        Me.lblNumOf2K3MappingsInDB.Text = CStr(Module1.NumberOf2K3CompatMappings + 1)
        Me.lbl2KDBDate.Text = Module1.CompatMappings2KDate
        Me.lbl2K3DBDate.Text = Module1.CompatMappings2K3Date
        Me.lblTSEDBDate.Text = Module1.CompatMappingsTSEDate
        Me.Refresh()
        ' The version check runs before the database loaders, and its errors do not prevent them
        ' from running.
        CheckForPCUpdates()
        LoadTSEDBFile()
        Load2KDBFile()
        Load2K3DBFile()
    End Sub

End Class
