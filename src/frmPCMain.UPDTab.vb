' Reads the Citrix MetaFrame farm's printer driver policy and each farm server's universal print
' driver setup, and shows them on the UPD tab. LoadUPDTab does the work only while the shared
' FirstTimeRunUPD flag is True, then clears it, so later calls skip the reload until Button1_Click
' sets it again. Settings come from the MetaFrameCOM objects and from each server's remote
' registry, and one row per Windows 2000 or Windows Server 2003 server goes into
' lstUPDServerValues. The wait cursor and progress bar that LoadUPDTab turns on are left for the
' caller to reset.
Imports System.Net.Dns
Imports System.Net.Sockets
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.Data.Odbc
Imports System.DirectoryServices
Imports System.Security.Principal
Imports System.Security.AccessControl
Imports System.Threading.Interlocked

Partial Public Class frmPCMain
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' The farm object is created and initialized on every call, before the first-run flag is
    ''' checked.
    ''' </summary>
    Private Sub LoadUPDTab()


        ' Retrieve all Windows servers from this connection to the MetaFrame server farm

        farm = CreateObject("MetaFrameCOM.MetaFrameFarm")
        farm.Initialize(MetaFrameCOM.MetaFrameObjectType.MetaFrameWinFarmObject)

        ' Clearing the flag first means the reload runs once per flag set, even if the steps below
        ' throw.
        If FirstTimeRunUPD = True Then

            FirstTimeRunUPD = False

            Dim splashform As New frmSplash

            splashform.Show()
            Me.Refresh()

            splashform.Show()
            splashform.Refresh()

            sbarRight.Text = ""
            sbarLeft.Text = ""

            CursorWait()
            Me.Refresh()

            ' Counts servers done and drives ProgressBar1; with 3 servers it takes the values 1, 2
            ' and 3.
            Dim progressbarvalue As Short = 0

            lblProgressBar.Text = ""
            StatusBar1.ShowPanels = False
            ProgressBar1.Visible = True
            lblProgressBar1.Visible = True
            lblProgressBar.Visible = True
            lblProgressBar.Text = "Enumerating Server UPD settings."
            lblProgressBar.Refresh()
            lblProgressBar1.Refresh()

            rdoEnableUPD.Checked = True

            ' A failure here shows a message but does not stop the per-server listing that
            ' follows.
            Try

                farm3 = CreateObject("MetaFrameCOM.MetaFrameFarm")
                farm3.Initialize(MetaFrameCOM.MetaFrameObjectType.MetaFrameWinFarmObject)
                winFarm3 = farm3.WinFarmObject

                ' Maps the farm-wide ACCP driver setting to one of four radio buttons; any other
                ' value leaves rdoEnableUPD's group as it is.
                Select Case winFarm3.ACCPDriver
                    Case MetaFrameCOM.MetaFrameACCPDriverClass.mfACCP_NativeOnly
                        rdoNativeOnly.Checked = True
                    Case MetaFrameCOM.MetaFrameACCPDriverClass.mfACCP_UniversalIfNativeNotPresent
                        rdoUPDifNativeNotThere.Checked = True
                    Case MetaFrameCOM.MetaFrameACCPDriverClass.mfACCP_UniversalOnly
                        rdoUPDOnly.Checked = True
                    Case MetaFrameCOM.MetaFrameACCPDriverClass.mfACCP_NativeAndUniversal
                        rdoBoth.Checked = True
                End Select


            Catch
                MsgBox("Error contacting MFCOM Server")
            End Try

            lstUPDServerValues.Items.Clear()

            lstUPDServerValues.FullRowSelect = True

            ' The maximum equals the server count, so the bar is full after the last server.
            ProgressBar1.Maximum = farm.Servers.Count

            Dim mfserver As MetaFrameCOM.IMetaFrameServer

            Try

                For Each mfserver In farm.Servers

                    ' The body ends with Exit While, so it runs once for each server.
                    While True

                        progressbarvalue = progressbarvalue + 1

                        ProgressBar1.Value = progressbarvalue


                        Dim mfserver2 As MetaFrameCOM.IMetaFrameServer
                        mfserver2 = CreateObject("MetaFrameCOM.MetaFrameServer")
                        mfserver2.Initialize(MetaFrameCOM.MetaFrameObjectType.MetaFrameWinSrvObject, mfserver.ServerName)


                        Dim mfserver3 As MetaFrameCOM.IMetaFrameServer
                        Dim ws As MetaFrameCOM.MetaFrameServer
                        ws = mfserver2.WinServerObject
                        ' Holds the row's columns: server name, OS, feature release and UPD driver
                        ' description, in slots 0 to 3.
                        Dim strArray(4) As String
                        strArray(0) = mfserver.ServerName

                        ' Version numbers are joined as text, so major 5 and minor 0 give "5.0";
                        ' every other version starts as NT 4.0 TSE.
                        If ws.WinNTVerMajor & "." & ws.WinNTVerMinor = "5.0" Then
                            strArray(1) = "Windows 2000"
                        Else
                            strArray(1) = "Windows NT 4.0, TSE"
                        End If

                        ' A "5.2" server first got the NT 4.0 label above and is relabelled here.
                        If ws.WinNTVerMajor & "." & ws.WinNTVerMinor = "5.2" Then
                            strArray(1) = "Windows Server 2003"
                        End If

                        mfserver3 = CreateObject("MetaFrameCOM.MetaFrameServer")
                        mfserver3.Initialize(MetaFrameCOM.MetaFrameObjectType.MetaFrameWinSrvObject, mfserver.ServerName)

                        ' Feature release level comes from the second server interface; levels
                        ' other than 1 to 3 leave the column empty.
                        ws = mfserver2.WinServerObject2

                        If ws.featurereleaselevel = "1" Then
                            strArray(2) = "FR1"
                        End If
                        If ws.featurereleaselevel = "2" Then
                            strArray(2) = "FR2"
                        End If
                        If ws.featurereleaselevel = "3" Then
                            strArray(2) = "FR3"
                        End If

                        ' If the remote registry or the UniversalPrintDrivers key cannot be
                        ' opened, the exception reaches the outer Catch and no further servers are
                        ' listed.
                        Dim RegistryKey1 As RegistryKey
                        Dim RegistryKey2 As RegistryKey
                        RegistryKey1 = RegistryKey.OpenRemoteBaseKey(RegistryHive.LocalMachine, mfserver.ServerName)
                        RegistryKey2 = RegistryKey1.OpenSubKey("SOFTWARE\Citrix\UniversalPrintDrivers")

                        Dim val As Object = RegistryKey2.GetValue("Driver List")

                        RegistryKey2.Close()
                        RegistryKey1.Close()

                        ' The Driver List string is matched exactly, so the order of entries
                        ' matters.
                        If val = "PCL4;PS" Then
                            strArray(3) = "UPD1"
                        End If

                        If val = "PCL5c;PS" Then
                            strArray(3) = "UPD2"
                        End If

                        If val = "PCL4;PS;PCL5c" Then
                            strArray(3) = "UPD1 and UPD2"
                        End If


                        ' Same drivers as above in another order, giving the same label.
                        If val = "PCL4;PCL5c;PS" Then
                            strArray(3) = "UPD1 and UPD2"
                        End If


                        If val = "PS" Then
                            strArray(3) = "Windows Universal Print Driver is disabled"
                        End If

                        ' An empty value and a PostScript-only list are both reported as disabled.
                        If val = "" Then
                            strArray(3) = "Windows Universal Print Driver is disabled"
                        End If

                        If strArray(1) = "Windows NT 4.0, TSE" Then
                            strArray(2) = "UPD1 (TSE default UPD setting)"
                        End If

                        ' Create the listview item for this server
                        Dim lvi As New ListViewItem(strArray)

                        ' Add the listview item to the Windows servers listview
                        If strArray(1) = "Windows 2000" Then lstUPDServerValues.Items.Add(lvi)
                        ' Only these two OS labels produce a visible row.
                        If strArray(1) = "Windows Server 2003" Then lstUPDServerValues.Items.Add(lvi)

                        Exit While
                    End While
                Next mfserver
            Catch
                ' Names the server that was being processed when the error happened.
                MsgBox("Error reading remote registry.  Please verify you have access to " & mfserver.ServerName & ".  (error in tabload)  Please contact support@helpdesk.example with this error message.")
            End Try


        End If
    End Sub

    ''' <summary>
    ''' Forces a full reload, then undoes the wait cursor and progress display that LoadUPDTab left
    ''' on.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        FirstTimeRunUPD = True
        LoadUPDTab()
        CursorDefault()
        HideProgressBarInfo()
    End Sub
    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
    End Sub
    ''' <summary>
    ''' Shows the splash screen and hides the group boxes, then refills the server drop-down; the
    ''' cursor stays in wait mode here.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click

        Dim splashform As New frmSplash

        splashform.Show()
        Me.Refresh()
        splashform.Show()
        splashform.Refresh()

        StatusBar1.Visible = False

        sbarRight.Text = ""
        sbarLeft.Text = ""

        lblNumOfPrintDrivers.Visible = True


        GroupBox12.Visible = False
        GroupBox13.Visible = False
        ListView1.Visible = True

        CursorWait()
        Me.Refresh()

        lstServers.Items.Clear()
        lstServers.BringToFront()

        ' Loop through the server array to populate the dropdown.
        cboServers.Items.Clear()
        ' The "All Servers" entry always comes first and is selected at the end.
        cboServers.Items.Add("All Servers")
        Dim x As Short
        ' NumberOfMFServers is used as the last index, so a value of 2 adds three names.
        For x = 0 To NumberOfMFServers
            cboServers.Items.Add(pubMFServerName(x))
        Next

        cboServers.Text = "All Servers"

    End Sub
End Class
