''' <summary>
''' Edits one printer driver mapping held in the farm through MetaFrameCOM. The load handler fills
''' the form from the shared ClientEdit, ServerEdit and PlatformEdit values and offers a server
''' driver list chosen by platform. On OK, the old mapping is deleted and the edited one saved, the
''' shared edit values are replaced, and ChangeFlag is set. For the "Windows 2000" and "Windows
''' Server 2003" labels, matching rows in WorkingDrivers and AllDrivers are also rewritten.
''' LoadMappingsFromIMA separately copies every farm mapping into IMAMappings.
''' </summary>
Public Class frmEditMapping

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub LoadMappingsFromIMA()
        Dim oPrinterDrvMap As MetaFrameCOM.IMetaFramePrinterDriverMapping
        Dim i As Short

        Try
            ' The count is reset to -1 first, so any failure caught below leaves it at -1, meaning
            ' no rows. It holds the last index, not a size: two mappings end with i = 1.
            NumberOfIMAMappings = -1
            Dim oFarm As MetaFrameCOM.MetaFrameFarm = CreateObject("MetaFrameCOM.MetaFrameFarm")
            oFarm.Initialize(MetaFrameCOM.MetaFrameObjectType.MetaFrameWinFarmObject)
            Dim farmObj As MetaFrameCOM.IMetaFrameWinFarm3 = oFarm.WinFarmObject
            i = -1
            For Each oPrinterDrvMap In farmObj.PrinterDriverMappings

                i = i + 1

                ' Rows start at 0, with column 0 for the client driver, 1 for the server driver
                ' and 2 for the platform as text. IMAMappings must already be large enough, or the
                ' loop stops in the silent Catch.
                IMAMappings(i, 0) = oPrinterDrvMap.ClientDriverName
                IMAMappings(i, 1) = oPrinterDrvMap.ServerDriverName
                IMAMappings(i, 2) = CStr(oPrinterDrvMap.ServerDriverPlatform)
            Next
            NumberOfIMAMappings = i

        Catch
        End Try

    End Sub

    Private Sub AddMappingToIMA(ByVal ClientDriverName As String, ByVal ServerDriverName As String, ByVal ServerPlatform As String)
        Dim oPrinterDrvMap As MetaFrameCOM.IMetaFramePrinterDriverMapping

        ' A failure here raises its error to cmdOK, which reports it and keeps the form open.
        Dim oFarm As New MetaFrameCOM.MetaFrameFarm
        oFarm.Initialize(MetaFrameCOM.MetaFrameObjectType.MetaFrameWinFarmObject)
        Dim farmObj As MetaFrameCOM.IMetaFrameWinFarm3 = oFarm.WinFarmObject
        ' The new mapping is filled in and stored by its own Save; farmObj is not used to add it.
        oPrinterDrvMap = CreateObject("MetaFrameCOM.MetaFramePrinterDriverMapping")
        oPrinterDrvMap.ServerDriverName = ServerDriverName
        oPrinterDrvMap.ClientDriverName = ClientDriverName
        oPrinterDrvMap.ServerDriverPlatform = ServerPlatform
        oPrinterDrvMap.Save()
    End Sub

    Private Sub DeleteIMAMapping(ByVal ClientDriverName As String, ByVal ServerDriverName As String, ByVal ServerPlatform As String)
        ' local mapping needs to be different than passed variables so that it can
        ' be deleted properly
        Dim oPrinterDrvMap As MetaFrameCOM.IMetaFramePrinterDriverMapping

        ' Every failure in this method is skipped silently, so cmdOK never learns that a delete
        ' failed.
        On Error Resume Next
        Dim oFarm As New MetaFrameCOM.MetaFrameFarm
        oFarm.Initialize(MetaFrameCOM.MetaFrameObjectType.MetaFrameWinFarmObject)
        MFFarmName = oFarm.FarmName
        Dim farmObj As MetaFrameCOM.IMetaFrameWinFarm3 = oFarm.WinFarmObject

        Dim enumMapping As System.Collections.IEnumerator
        enumMapping = farmObj.PrinterDriverMappings.GetEnumerator
        ' After this loop oPrinterDrvMap holds the last mapping enumerated. With no mappings, or no
        ' farm to enumerate, it stays Nothing, and the calls below fail silently.
        While enumMapping IsNot Nothing AndAlso enumMapping.MoveNext
            oPrinterDrvMap = enumMapping.Current
        End While

        oFarm = New MetaFrameCOM.MetaFrameFarm
        oFarm.Initialize(MetaFrameCOM.MetaFrameObjectType.MetaFrameWinFarmObject)
        farmObj = oFarm.WinFarmObject

        oPrinterDrvMap.ClientDriverName = ClientDriverName
        oPrinterDrvMap.ServerDriverName = ServerDriverName
        oPrinterDrvMap.ServerDriverPlatform = ServerPlatform
        oPrinterDrvMap.Delete()
    End Sub

    Private Sub frmEditMapping_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Short

        txtClientDrv.Text = ClientEdit
        cboServerDrv.Text = ServerEdit
        lblPlatform.Text = PlatformEdit
        ' Only the exact label "Windows 2000" uses W2KDrivers; every other label uses TSEDrivers.
        ' Both loops start at 1, so element 0 of either list is never offered.
        If PlatformEdit = "Windows 2000" Then
            For i = 1 To NumberOf2KDrivers
                cboServerDrv.Items.Add(W2KDrivers(i))
            Next
        Else
            For i = 1 To NumberOfTSEDrivers
                cboServerDrv.Items.Add(TSEDrivers(i))
            Next
        End If

        If PlatformEdit = "Windows Server 2003" Then
            ' 2003 drivers
        End If


        ' The Text is set again after the items are added, so the combo box still shows the
        ' mapping being edited.
        cboServerDrv.Text = ServerEdit
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim i As Short
        On Error GoTo SaveFailed

        ' The label picks the platform number sent to both calls: 1 for "Windows 2000", 3 for
        ' "Windows Server 2003", and 2 otherwise.
        If lblPlatform.Text = "Windows 2000" Then
            ' IMA file
            DeleteIMAMapping(Trim(ClientEdit), Trim(ServerEdit), 1)
            AddMappingToIMA(Trim(txtClientDrv.Text), Trim(cboServerDrv.Text), 1)

            ' update arrays
            For i = 0 To NumberOfWorkingDrivers
                ' Rows 0 through the count are compared against the untrimmed old values, and
                ' every row matching both columns is rewritten with the untrimmed new text.
                If WorkingDrivers(i, 0) = ClientEdit And _
                    WorkingDrivers(i, 1) = ServerEdit Then
                    WorkingDrivers(i, 0) = txtClientDrv.Text
                    WorkingDrivers(i, 1) = cboServerDrv.Text
                End If
            Next
            For i = 0 To NumberOfAllDrivers
                If AllDrivers(i, 0) = ClientEdit And _
                    AllDrivers(i, 1) = ServerEdit Then
                    AllDrivers(i, 0) = txtClientDrv.Text
                    AllDrivers(i, 1) = cboServerDrv.Text
                End If
            Next
            ' The shared values change only after both loops, because the loops must still compare
            ' against the old ones.
            ClientEdit = txtClientDrv.Text
            ServerEdit = cboServerDrv.Text
            ChangeFlag = True
        ElseIf lblPlatform.Text = "Windows Server 2003" Then
            ' IMA file
            DeleteIMAMapping(Trim(ClientEdit), Trim(ServerEdit), 3)
            AddMappingToIMA(Trim(txtClientDrv.Text), Trim(cboServerDrv.Text), 3)

            ' update arrays
            For i = 0 To NumberOfWorkingDrivers
                If WorkingDrivers(i, 0) = ClientEdit And _
                    WorkingDrivers(i, 1) = ServerEdit Then
                    WorkingDrivers(i, 0) = txtClientDrv.Text
                    WorkingDrivers(i, 1) = cboServerDrv.Text
                End If
            Next
            For i = 0 To NumberOfAllDrivers
                If AllDrivers(i, 0) = ClientEdit And _
                    AllDrivers(i, 1) = ServerEdit Then
                    AllDrivers(i, 0) = txtClientDrv.Text
                    AllDrivers(i, 1) = cboServerDrv.Text
                End If
            Next
            ClientEdit = txtClientDrv.Text
            ServerEdit = cboServerDrv.Text
            ChangeFlag = True
        Else
            ' This branch updates no arrays and shows the platform label in a message box before
            ' closing.
            DeleteIMAMapping(Trim(ClientEdit), Trim(ServerEdit), 2)
            AddMappingToIMA(Trim(txtClientDrv.Text), Trim(cboServerDrv.Text), 2)

            ClientEdit = txtClientDrv.Text
            ServerEdit = cboServerDrv.Text
            MsgBox(PlatformEdit)
            ChangeFlag = True
        End If

        ' The form closes only when no error jumped away, and Exit Sub keeps the code from falling
        ' into SaveFailed.
        Me.Close()
        Exit Sub

SaveFailed:
        ' The delete runs first, so an add failure reported here can come after the old mapping
        ' has already been removed.
        MsgBox("Error contacting MFCOM Server", MsgBoxStyle.Critical)
    End Sub

End Class
