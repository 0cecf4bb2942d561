' Edits one printer driver mapping of a MetaFrame farm through the MetaFrameCOM library. On load
' the form shows the shared ClientEdit, ServerEdit and PlatformEdit values; on OK the client and
' server pair is checked against the IMAMappings table. A matching pair is deleted and then added
' again, and a new pair is only added. Each farm call builds a fresh MetaFrameFarm and initializes
' it as a Windows farm first, and every completed save sets IMAMappingChangeFlag to True before
' the form closes.
Option Strict Off
Option Explicit On
Imports MetaFrameCOM
Public Class frmEditDrvMapping
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Fills IMAMappings rows with client name, server name and platform number text, and leaves
    ''' NumberOfIMAMappings as the last filled index. For example, three mappings fill rows 0 to 2
    ''' and set the count to 2.
    ''' </summary>
    Private Sub LoadMappingsFromIMA()

        Dim objMapping As IMetaFramePrinterDriverMapping
        Dim objMF As MetaFrameFarm
        Dim objWinFarm As IMetaFrameWinFarm3
        Dim i As Short

        Try
            ' The count is reset first and is only updated after the loop ends, so an error, which
            ' the Catch swallows, leaves the count at -1, meaning no rows.
            NumberOfIMAMappings = -1
            objMF = CreateObject("MetaFrameCOM.MetaFrameFarm")
            objMF.Initialize(MetaFrameCOM.MetaFrameObjectType.MetaFrameWinFarmObject)
            objWinFarm = objMF.WinFarmObject
            i = -1
            For Each objMapping In objWinFarm.PrinterDriverMappings
                i = i + 1
                IMAMappings(i, 0) = objMapping.ClientDriverName
                IMAMappings(i, 1) = objMapping.ServerDriverName
                ' Stores the platform as its numeric text, the same string form that the add and
                ' delete methods take as ServerPlatform.
                IMAMappings(i, 2) = CStr(CInt(objMapping.ServerDriverPlatform))
            Next
            NumberOfIMAMappings = i

        Catch
            'On error do nothing
        End Try

    End Sub

    Private Sub AddMappingToIMA(ByVal ClientDriverName As String, ByVal ServerDriverName As String, ByVal ServerPlatform As String)

        ' A failing call raises its error to cmdDrvOK, which reports it and keeps the form open.
        Dim objMapping As IMetaFramePrinterDriverMapping
        Dim objMF As MetaFrameCOM.MetaFrameFarm
        Dim objWinFarm As IMetaFrameWinFarm3

        objMF = CreateObject("MetaFrameCOM.MetaFrameFarm")
        objMF.Initialize(MetaFrameCOM.MetaFrameObjectType.MetaFrameWinFarmObject)
        objWinFarm = objMF.WinFarmObject

        objMapping = CreateObject("MetaFrameCOM.MetaFramePrinterDriverMapping")
        objMapping.ServerDriverName = ServerDriverName
        objMapping.ClientDriverName = ClientDriverName
        ' CInt turns the platform text back into a number. Text that is not numeric raises an
        ' error here.
        objMapping.ServerDriverPlatform = CInt(ServerPlatform)

        objMapping.Save()

    End Sub

    Private Sub DeleteIMAMapping(ByVal ClientDriverName As String, ByVal ServerDriverName As String, ByVal ServerPlatform As String)

        ' Errors are ignored in this method, so a failed delete does not stop the add that follows
        ' it in cmdDrvOK.
        On Error Resume Next

        Dim objMapping As IMetaFramePrinterDriverMapping
        Dim objMF As MetaFrameCOM.MetaFrameFarm
        Dim objWinFarm As IMetaFrameWinFarm3

        objMF = CreateObject("MetaFrameCOM.MetaFrameFarm")
        objMF.Initialize(MetaFrameCOM.MetaFrameObjectType.MetaFrameWinFarmObject)
        ' Records the farm name in the shared MFFarmName.
        MFFarmName = objMF.FarmName
        objWinFarm = objMF.WinFarmObject

        For Each objMapping In objWinFarm.PrinterDriverMappings
        Next

        objMF = CreateObject("MetaFrameCOM.MetaFrameFarm")
        objMF.Initialize(MetaFrameCOM.MetaFrameObjectType.MetaFrameWinFarmObject)
        objWinFarm = objMF.WinFarmObject

        objMapping.ClientDriverName = ClientDriverName
        objMapping.ServerDriverName = ServerDriverName
        objMapping.ServerDriverPlatform = CInt(ServerPlatform)

        objMapping.Delete()

    End Sub

    ''' <summary>
    ''' The platform is shown in a label, not a text box, so it cannot be changed on this form.
    ''' </summary>
    Private Sub frmEditDrvMapping_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtClientDrv.Text = ClientEdit
        txtServerDrv.Text = ServerEdit
        lblPlatform.Text = PlatformEdit
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdDrvOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDrvOK.Click

        Dim nextMappingLine, nextCandidate As String
        Dim i As Short
        ' After this point any error jumps to SaveFailed, which skips Me.Close and leaves the form
        ' open.
        On Error GoTo SaveFailed

        If txtClientDrv.Text = "" Then
            MsgBox("You are required to enter a Client driver name.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        If txtServerDrv.Text = "" Then
            MsgBox("You are required to enter a Server driver name.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' Builds the key from trimmed text, so client "A " and server "B" give "A = B", which is
        ' the same format as the rows built below.
        nextCandidate = Trim(txtClientDrv.Text) & " = " & Trim(txtServerDrv.Text)

        ' When NumberOfIMAMappings is -1 the loop does not run, and the pair is treated as new.
        For i = 0 To NumberOfIMAMappings
            nextMappingLine = IMAMappings(i, 0) & " = " & IMAMappings(i, 1)
            ' Only the names are compared. The platform of the stored row plays no part in the
            ' match.
            If nextMappingLine = nextCandidate Then
                If lblPlatform.Text = "Windows 2000" Then
                    ' The matching mapping is deleted for this platform before it is added, so it
                    ' is never stored twice.
                    DeleteIMAMapping(Trim(txtClientDrv.Text), Trim(txtServerDrv.Text), 1)
                    AddMappingToIMA(Trim(txtClientDrv.Text), Trim(txtServerDrv.Text), 1)
                    ClientEdit = txtClientDrv.Text
                    ServerEdit = txtServerDrv.Text
                    IMAMappingChangeFlag = True
                    Me.Close()
                Else
                    ' IIf gives 3 for "Windows Server 2003" and 2 for any other label. The number
                    ' is converted to the String parameter.
                    DeleteIMAMapping(Trim(txtClientDrv.Text), Trim(txtServerDrv.Text), IIf(lblPlatform.Text = "Windows Server 2003", 3, 2))
                    AddMappingToIMA(Trim(txtClientDrv.Text), Trim(txtServerDrv.Text), IIf(lblPlatform.Text = "Windows Server 2003", 3, 2))
                    ClientEdit = txtClientDrv.Text
                    ServerEdit = txtServerDrv.Text
                    IMAMappingChangeFlag = True
                    Me.Close()
                End If
                ' Stops at the first matching row, so no later row with the same pair is handled.
                Exit Sub
            End If
        Next

        ' For a new pair the label text picks the platform number: 1, 3, or 2 for any other label.
        If lblPlatform.Text = "Windows 2000" Then
            AddMappingToIMA(Trim(txtClientDrv.Text), Trim(txtServerDrv.Text), 1)
            IMAMappingChangeFlag = True
        ElseIf lblPlatform.Text = "Windows Server 2003" Then
            AddMappingToIMA(Trim(txtClientDrv.Text), Trim(txtServerDrv.Text), 3)
            IMAMappingChangeFlag = True
        Else
            AddMappingToIMA(Trim(txtClientDrv.Text), Trim(txtServerDrv.Text), 2)
            IMAMappingChangeFlag = True
        End If

        Me.Close()
        ' Keeps the success path from running into the SaveFailed handler.
        Exit Sub

SaveFailed:
        MsgBox("Error contacting MFCOM Server", MsgBoxStyle.Critical)

    End Sub

End Class
