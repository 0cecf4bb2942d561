Public Class frmUpdateDB

    Private Sub Load2KDBFile()
        Dim File As Object
        Dim call2KWebService As System.Net.WebClient
        Dim call2STreamKDB As System.IO.Stream
        Dim call2KStreamReader As System.IO.StreamReader
        Dim t2KDBDate As String
        Dim strStreamrec As String
        Dim strCurrentDate2k As String
        Dim strnumof2kdbMappings As String
        Dim PCurl As String
        Me.ProgressBar1.Value = 0
        Try
            lblUpdating.Text = "Updating: Windows 2000 Database File"
            Me.Refresh()
            PCurl = "http://www.updates.example/pc/pc2kdb.inf"
            call2KWebService = New System.Net.WebClient
            call2STreamKDB = call2KWebService.OpenRead(PCurl)
            call2KStreamReader = New System.IO.StreamReader(call2STreamKDB)
            strStreamrec = ""
            strnumof2kdbMappings = call2KStreamReader.ReadLine
            Me.ProgressBar1.Maximum = CDbl(strnumof2kdbMappings) + 20
            strStreamrec = call2KStreamReader.ReadLine
            strCurrentDate2k = Module1.CompatMappings2KDate
            t2KDBDate = strStreamrec
            lbl2KDBDate.Text = strStreamrec
            If Trim(t2KDBDate) = Trim(strCurrentDate2k) Then
                MsgBox("The Windows 2000 printer driver mappings database is up to date.", MsgBoxStyle.Information)
                Me.Button1.Enabled = False
                call2STreamKDB.Close()
                call2KStreamReader.Close()
                Exit Sub
            Else
                Module1.DBsUpdated = True
            End If
            Me.lblNumOf2KMappingsInDB.Text = strnumof2kdbMappings
            File = FreeFile()
            FileOpen(File, Module1.PCDriverDBFilename2K, OpenMode.Output)
            PrintLine(File, strnumof2kdbMappings)
            PrintLine(File, t2KDBDate)
            strStreamrec = call2KStreamReader.ReadLine
            Do While Len(strStreamrec) > 0
                Me.ProgressBar1.Value = Me.ProgressBar1.Value + 1
                PrintLine(File, strStreamrec)
                strStreamrec = call2KStreamReader.ReadLine
            Loop
            call2STreamKDB.Close()
            call2KStreamReader.Close()
        Catch ex As Exception
            ' Any error leaves the file partial, so it is reported and no success is claimed.
            MsgBox("update2k database Error: " & Err.Description)
            Module1.AllDBsUpdated = False
            Exit Sub
        Finally
            FileClose(File)
        End Try
        Me.Button1.Enabled = False
        MsgBox("Windows 2000 Mapping Database file Successfully updated!")
    End Sub
    Private Sub LoadTSEDBFile()
        Dim File As Object
        Dim call2KWebService As System.Net.WebClient
        Dim call2STreamKDB As System.IO.Stream
        Dim call2KStreamReader As System.IO.StreamReader
        Dim t2KDBDate As String
        Dim strStreamrec As String
        Dim strCurrentDate2k As String
        Dim strnumof2kdbMappings As Object
        Dim PCurl As String
        Me.ProgressBar1.Value = 0
        Try
            lblUpdating.Text = "Updating: Windows NT TSE Database File"
            Me.Refresh()
            PCurl = "http://www.updates.example/pc/pctsedb.inf"
            call2KWebService = New System.Net.WebClient
            call2STreamKDB = call2KWebService.OpenRead(PCurl)
            call2KStreamReader = New System.IO.StreamReader(call2STreamKDB)
            strStreamrec = ""
            strStreamrec = call2KStreamReader.ReadLine
            strnumof2kdbMappings = strStreamrec
            Me.ProgressBar1.Maximum = CDbl(strStreamrec) + 20
            strStreamrec = call2KStreamReader.ReadLine
            strCurrentDate2k = Module1.CompatmappingsTSEDate
            t2KDBDate = strStreamrec
            lblTSEDBDate.Text = strStreamrec
            If Trim(t2KDBDate) = Trim(strCurrentDate2k) Then
                MsgBox("The Windows NT 4.0 TSE printer driver mappings database is up to date.", MsgBoxStyle.Information)
                Me.Button1.Enabled = False
                Module1.DBsUpdated = False
                call2STreamKDB.Close()
                call2KStreamReader.Close()
                Exit Sub
            Else
                Module1.DBsUpdated = True
            End If
            Me.lblNumOfTSEMappingsInDB.Text = strnumof2kdbMappings
            File = FreeFile()
            FileOpen(File, Module1.PCDriverDBFilenameTSE, OpenMode.Output)
            PrintLine(File, Me.lblNumOfTSEMappingsInDB.Text)
            PrintLine(File, strStreamrec)
            strStreamrec = call2KStreamReader.ReadLine
            Do While Len(strStreamrec) > 0
                Me.ProgressBar1.Value = Me.ProgressBar1.Value + 1
                PrintLine(File, strStreamrec)
                strStreamrec = call2KStreamReader.ReadLine
            Loop
            call2STreamKDB.Close()
            call2KStreamReader.Close()
        Catch ex As Exception
            MsgBox("Error: " & Err.Number)
            Module1.AllDBsUpdated = False
            Exit Sub
        Finally
            FileClose(File)
        End Try
        Me.Button1.Enabled = False
        MsgBox("Windows NT 4.0 Terminal Server Edition (TSE) Mapping Database file Successfully updated!")
    End Sub
    Private Sub Load2K3DBFile()
        Dim File As Object
        Dim call2KWebService As System.Net.WebClient
        Dim call2STreamKDB As System.IO.Stream
        Dim call2KStreamReader As System.IO.StreamReader
        Dim t2KDBDate As String
        Dim strStreamrec As String
        Dim strCurrentDate2k3 As String
        Dim strNumOf2K3DBMappings As String
        Dim PCurl As String
        Me.ProgressBar1.Value = 0
        Try
            lblUpdating.Text = "Updating: Windows Server 2003 Database File"
            Me.Refresh()
            PCurl = "http://www.updates.example/pc/pc2k3db.inf"
            call2KWebService = New System.Net.WebClient
            call2STreamKDB = call2KWebService.OpenRead(PCurl)
            call2KStreamReader = New System.IO.StreamReader(call2STreamKDB)
            strStreamrec = ""
            strNumOf2K3DBMappings = call2KStreamReader.ReadLine
            Me.ProgressBar1.Maximum = CDbl(strNumOf2K3DBMappings) + 10
            strStreamrec = call2KStreamReader.ReadLine
            strCurrentDate2k3 = Module1.CompatMappings2K3Date
            t2KDBDate = strStreamrec
            lbl2K3DBDate.Text = strStreamrec
            If Trim(t2KDBDate) = Trim(strCurrentDate2k3) Then
                MsgBox("The Windows Server 2003 print driver mappings database is up to date.", MsgBoxStyle.Information)
                Me.Button1.Enabled = False
                call2KStreamReader.Close()
                call2STreamKDB.Close()
                Exit Sub
            Else
                Module1.DBsUpdated = True
            End If
            Me.lblNumOf2K3MappingsInDB.Text = strNumOf2K3DBMappings
            File = FreeFile()
            FileOpen(File, Module1.PCDriverDBFilename2K3, OpenMode.Output)
            PrintLine(File, lblNumOf2K3MappingsInDB.Text)
            PrintLine(File, t2KDBDate)
            strStreamrec = call2KStreamReader.ReadLine
            Do While Len(strStreamrec) > 0
                Me.ProgressBar1.Value = Me.ProgressBar1.Value + 1
                PrintLine(File, strStreamrec)
                strStreamrec = call2KStreamReader.ReadLine
            Loop
            call2KStreamReader.Close()
            call2STreamKDB.Close()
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
    Private Sub CheckForPCUpdates()
        Dim File As Object
        Dim call2KWebService As System.Net.WebClient
        Dim call2STreamVersion As System.IO.Stream
        Dim call2KStreamReader As System.IO.StreamReader

        Dim strCompatMappingsRec As String
        Dim PCurl As String
        Try
            lblUpdating.Text = "Checking for Program Updates"
            Me.Refresh()
            PCurl = "http://www.updates.example/pc/pcversion3.inf"
            call2KWebService = New System.Net.WebClient
            call2STreamVersion = call2KWebService.OpenRead(PCurl)
            call2KStreamReader = New System.IO.StreamReader(call2STreamVersion)
            strCompatMappingsRec = ""
            pcUpgradeVersion1 = call2KStreamReader.ReadLine
            pcUpgradeVersion = "Version " & pcUpgradeVersion1
            If Trim(pcUpgradeVersion) = PCBuildVersion Then
                MsgBox("You are running the current version of Project Compatibility")
            Else
                Dim PCUpgradeMessage As New frmPCUpgrade
                PCUpgradeMessage.ShowDialog()
            End If
            call2STreamVersion.Close()
            call2KStreamReader.Close()

        Catch ex As Exception
            If Err.Number = 5 Or Err.Number = 91 Then
            Else
                MsgBox("Error: " & Err.Description)
            End If
        Finally
            FileClose(File)
        End Try
    End Sub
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
        Me.Show()
        Me.Refresh()
        Me.lblNumOfTSEMappingsInDB.Text = CStr(Module1.NumberOfTSECompatMappings + 1)
        Me.lblNumOf2KMappingsInDB.Text = CStr(Module1.NumberOf2KCompatMappings + 1)
        Me.lblNumOf2K3MappingsInDB.Text = CStr(Module1.NumberOf2K3CompatMappings + 1)
        Me.lbl2KDBDate.Text = Module1.CompatMappings2KDate
        Me.lblTSEDBDate.Text = Module1.CompatmappingsTSEDate
        Me.lbl2K3DBDate.Text = Module1.CompatMappings2K3Date
        Me.Refresh()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.lblPleaseWait.Text = "Please wait while Project Compatibility updates the printer driver mappings database file from http://www.driverhelp.example"
        Module1.AllDBsUpdated = True
        Me.lblNumOfTSEMappingsInDB.Text = CStr(Module1.NumberOfTSECompatMappings + 1)
        Me.lblNumOf2KMappingsInDB.Text = CStr(Module1.NumberOf2KCompatMappings + 1)
        Me.lblNumOf2K3MappingsInDB.Text = CStr(Module1.NumberOf2K3CompatMappings + 1)
        Me.lbl2KDBDate.Text = Module1.CompatMappings2KDate
        Me.lbl2K3DBDate.Text = Module1.CompatMappings2K3Date
        Me.lblTSEDBDate.Text = Module1.CompatmappingsTSEDate
        Me.Refresh()
        CheckForPCUpdates()
        LoadTSEDBFile()
        Load2KDBFile()
        Load2K3DBFile()
    End Sub

End Class
