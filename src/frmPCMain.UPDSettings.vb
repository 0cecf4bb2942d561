' Shows each server's print-driver setting in lstUPDServerValues and writes new settings through
' SetUPDSettings. Each list row holds the server name as its text, a release tag ("FR2" or "FR3")
' in SubItems(2) and a status string in SubItems(3). Selecting a row or toggling either bulk
' checkbox reads those columns back into the radio buttons and the two driver checkboxes. The save
' handler turns those controls into a semicolon-separated driver list and passes it to
' SetUPDSettings, either for the selected server or for every row with one tag, then rewrites the
' status column. The status strings written on save must match the Case labels in the selection
' handlers exactly, or reloading a row leaves the controls as they were.
Option Strict Off
Option Explicit On 
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic
Imports MetaFrameCOM
Imports System
Partial Public Class frmPCMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Confirms with the user, then applies the enable or disable choice in one of three scopes.
    ''' chkAllFR3Servers is tested first, then chkApplyAllServers, and otherwise the selected row is
    ''' used. The prompt tests the two boxes in the opposite order, but their handlers clear each
    ''' other, so at most one is checked in normal use.
    ''' </summary>
    Private Sub cmdSaveUPDSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveUPDSettings.Click

        Dim strMessage As String

        If chkApplyAllServers.Checked Then

            strMessage = "Click OK to reconfigure all the " & "MetaFrame XP " & "Feature Release 1 and 2 Server's UPD settings?"

        ElseIf chkAllFR3Servers.Checked Then

            strMessage = "Click OK to reconfigure all the " & "MetaFrame XP " & "Feature Release 3 Server's UPD settings?"

        Else

            ' In single-server mode the prompt names whatever lblSelectedServer currently shows,
            ' which is the name loaded from the last selected row.
            strMessage = "Click OK to change " & lblSelectedServer.Text & "'s UPD settings?"

        End If

        Dim intIndex As Short
        Dim intIndex2 As Short
        Dim strServername As String

        ' Cancel falls through to the final Else, so no server is touched and no status text
        ' changes.
        If MsgBox(strMessage, MsgBoxStyle.OKCancel) = MsgBoxResult.OK Then

            'If user wants to configure all the FR3 servers
            If chkAllFR3Servers.Checked Then

                ' The list stays disabled after the bulk save. Only clearing the bulk checkbox
                ' re-enables it, in that checkbox's handler.
                lstUPDServerValues.Enabled = False

                ' Every row is visited, but only rows whose tag column reads exactly "FR3" are
                ' changed. All other rows keep their setting and status text.
                For intIndex = 0 To lstUPDServerValues.Items.Count - 1

                    'If the server is a FR3 server
                    If lstUPDServerValues.Items(intIndex).SubItems(2).Text = "FR3" Then

                        'Save the servername for use in the SetUPDSettings sub
                        strServername = lstUPDServerValues.Items(intIndex).Text

                        'If the user wants to enable the UPD
                        If rdoEnableUPD.Checked Then

                            ' The Try wraps one server at a time. A failure on one server is
                            ' reported by the Catch, and then the loop goes on to the next row.
                            Try

                                Dim strUPD1 As String
                                Dim strUPD2 As String
                                Dim strTempUPDs As String

                                strUPD1 = ""
                                strUPD2 = ""
                                strTempUPDs = ""

                                If rdoEnableUPD.Checked Then

                                    ' The list always ends in PS. For example, chkUPD1 alone gives
                                    ' "PCL4;PS", chkUPD2 alone gives "PCL5c;PS", and both give
                                    ' "PCL4;PCL5c;PS".
                                    If chkUPD1.Checked Then strUPD1 = "PCL4"

                                    If chkUPD2.Checked Then strUPD2 = "PCL5c"

                                    If strUPD1 <> "" And strUPD2 <> "" Then strTempUPDs = strUPD1 & ";" & strUPD2 & ";" & "PS"

                                    If strUPD1 = "" And strUPD2 <> "" Then strTempUPDs = strUPD2 & ";" & "PS"

                                    If strUPD2 = "" And strUPD1 <> "" Then strTempUPDs = strUPD1 & ";" & "PS"

                                    ' Neither box checked leaves only "PS", which is not written
                                    ' and is reported below as an invalid choice.
                                    If strUPD1 = "" And strUPD2 = "" Then strTempUPDs = "PS"

                                    If strTempUPDs <> "PS" Then SetUPDSettings(strServername, strTempUPDs)

                                End If

                                ' Maps the written list back to the status text that
                                ' lstUPDServerValues_SelectedIndexChanged recognises. The three
                                ' strings here must stay in step with its Case labels.
                                If strTempUPDs = "PCL4;PS" Then
                                    lstUPDServerValues.Items(intIndex).SubItems(3).Text = "UPD1"
                                End If

                                If strTempUPDs = "PCL5c;PS" Then
                                    lstUPDServerValues.Items(intIndex).SubItems(3).Text = "UPD2"
                                End If

                                If strTempUPDs = "PCL4;PCL5c;PS" Then
                                    lstUPDServerValues.Items(intIndex).SubItems(3).Text = "UPD1 and UPD2"
                                End If

                                ' The checkboxes are the same for every row. So when they give
                                ' "PS" alone, the first FR3 row reached hits this check.
                                If strTempUPDs = "PS" Then

                                    MsgBox("You must select at least one or the other Universal Print Drivers or disable by clicking the disable the Universal Print Driver radio button.", MsgBoxStyle.OKOnly + MsgBoxStyle.Critical)
                                    ' Exit Sub leaves the whole handler, not just this row, so no
                                    ' later rows are visited. Rows already processed keep their
                                    ' new settings.
                                    Exit Sub

                                End If

                            Catch Err As Exception

                                ' Names the server that failed. Its status column is not updated,
                                ' and the loop resumes once the message is closed.
                                MsgBox("Error - Could not configure " & strServername & ": " & Err.Message, MsgBoxStyle.OKOnly + MsgBoxStyle.Critical)

                            End Try

                            'If user wants to disable the UPD
                        Else

                            ' An empty driver list is what this form passes to SetUPDSettings for
                            ' the disabled state. This call is outside the Try, so an exception
                            ' here is not caught by this handler.
                            SetUPDSettings(strServername, "")
                            lstUPDServerValues.Items(intIndex).SubItems(3).Text = "Windows Universal Print Driver is disabled"

                        End If

                    End If

                Next

                ' Shown once, after every row has been handled. In this mode lblSelectedServer
                ' holds the group text set by chkAllFR3Servers_CheckedChanged, so the message
                ' names the group rather than one server.
                If rdoDisableUPD.Checked Then

                    MsgBox("The Universial Print Driver will be disabled for " & lblSelectedServer.Text & ".", MsgBoxStyle.OKOnly + MsgBoxStyle.Information)

                End If

                'If user is going to configure all the feature Release 2 servers
            ElseIf chkApplyAllServers.Checked Then

                lstUPDServerValues.Enabled = False

                ' Same per-row procedure as the FR3 branch above, except it matches the tag "FR2"
                ' and counts with intIndex2.
                For intIndex2 = 0 To lstUPDServerValues.Items.Count - 1

                    'Only reconfigure the FR2 servers
                    If lstUPDServerValues.Items(intIndex2).SubItems(2).Text = "FR2" Then

                        'Save the server's name for use in the SetUPDSettings proc
                        strServername = lstUPDServerValues.Items(intIndex2).Text

                        'If the user wants to enable the UPD
                        If rdoEnableUPD.Checked Then

                            Try

                                Dim strUPD1 As String
                                Dim strUPD2 As String
                                Dim strTempUPDs As String

                                strUPD1 = ""
                                strUPD2 = ""
                                strTempUPDs = ""

                                If rdoEnableUPD.Checked Then

                                    ' In this mode chkApplyAllServers_CheckedChanged and
                                    ' rdoEnableUPD_CheckedChanged keep chkUPD2 cleared and
                                    ' disabled. A normal enable therefore writes "PCL4;PS", or
                                    ' stops at the "PS" check when chkUPD1 is also clear.
                                    If chkUPD1.Checked Then strUPD1 = "PCL4"

                                    If chkUPD2.Checked Then strUPD2 = "PCL5c"

                                    If strUPD1 <> "" And strUPD2 <> "" Then strTempUPDs = strUPD1 & ";" & strUPD2 & ";" & "PS"

                                    If strUPD1 = "" And strUPD2 <> "" Then strTempUPDs = strUPD2 & ";" & "PS"

                                    If strUPD2 = "" And strUPD1 <> "" Then strTempUPDs = strUPD1 & ";" & "PS"

                                    If strUPD1 = "" And strUPD2 = "" Then strTempUPDs = "PS"

                                    If strTempUPDs <> "PS" Then SetUPDSettings(strServername, strTempUPDs)

                                End If

                                If strTempUPDs = "PCL4;PS" Then
                                    lstUPDServerValues.Items(intIndex2).SubItems(3).Text = "UPD1"
                                End If

                                If strTempUPDs = "PCL5c;PS" Then
                                    lstUPDServerValues.Items(intIndex2).SubItems(3).Text = "UPD2"
                                End If

                                If strTempUPDs = "PCL4;PCL5c;PS" Then
                                    lstUPDServerValues.Items(intIndex2).SubItems(3).Text = "UPD1 and UPD2"
                                End If

                                If strTempUPDs = "PS" Then

                                    MsgBox("You must select at least one or the other Universal Print Drivers or disable by clicking the disable the Universal Print Driver radio button.", MsgBoxStyle.OKOnly + MsgBoxStyle.Critical)
                                    ' As in the FR3 branch, this ends the whole save at the first
                                    ' FR2 row reached.
                                    Exit Sub

                                End If

                            Catch Err As Exception

                                MsgBox("Error - Could not configure " & strServername & ": " & Err.Message, MsgBoxStyle.OKOnly + MsgBoxStyle.Critical)

                            End Try

                            'If user wants to disable the UPD
                        Else

                            SetUPDSettings(strServername, "")
                            lstUPDServerValues.Items(intIndex2).SubItems(3).Text = "Windows Universal Print Driver is disabled"

                        End If

                    End If

                Next

                If rdoDisableUPD.Checked Then

                    ' lblSelectedServer here holds the group text set when chkApplyAllServers was
                    ' checked.
                    MsgBox("The Universial Print Driver will be disabled for " & lblSelectedServer.Text & ".", MsgBoxStyle.OKOnly + MsgBoxStyle.Information)

                End If


                'If user wants to reconfigure a single server
            Else

                ' The label keeps a server name after the list is deselected, so nothing is
                ' changed until a row is selected.
                If lstUPDServerValues.SelectedIndices.Count = 0 Then
                    MsgBox("Error - Please select a server to configure", MsgBoxStyle.OKOnly + MsgBoxStyle.Critical)
                    Exit Sub
                End If

                'If the user wants to enable UPD
                If rdoEnableUPD.Checked Then

                    ' Any exception in this block, including one from SetUPDSettings, is reported
                    ' by the Catch with the same select-a-server message.
                    Try

                        Dim strUPD1 As String
                        Dim strUPD2 As String
                        Dim strTempUPDs As String

                        strUPD1 = ""
                        strUPD2 = ""
                        strTempUPDs = ""

                        If rdoEnableUPD.Checked Then

                            If chkUPD1.Checked Then strUPD1 = "PCL4"

                            If chkUPD2.Checked Then strUPD2 = "PCL5c"

                            If strUPD1 <> "" And strUPD2 <> "" Then strTempUPDs = strUPD1 & ";" & strUPD2 & ";" & "PS"

                            If strUPD1 = "" And strUPD2 <> "" Then strTempUPDs = strUPD2 & ";" & "PS"

                            If strUPD2 = "" And strUPD1 <> "" Then strTempUPDs = strUPD1 & ";" & "PS"

                            If strUPD1 = "" And strUPD2 = "" Then strTempUPDs = "PS"

                            ' The single-server path addresses the server by the name shown in the
                            ' label, not by the list row. "PS" alone is not written.
                            If strTempUPDs <> "PS" Then SetUPDSettings(lblSelectedServer.Text, strTempUPDs)

                        End If

                        Dim intSelectedIndex As Short
                        ' A row is selected, as checked above.
                        intSelectedIndex = lstUPDServerValues.SelectedIndices(0)

                        ' Only the selected row's status text changes, even though the write used
                        ' the label's server name.
                        If strTempUPDs = "PCL4;PS" Then
                            lstUPDServerValues.Items(intSelectedIndex).SubItems(3).Text = "UPD1"
                        End If

                        If strTempUPDs = "PCL5c;PS" Then
                            lstUPDServerValues.Items(intSelectedIndex).SubItems(3).Text = "UPD2"
                        End If

                        If strTempUPDs = "PCL4;PCL5c;PS" Then
                            lstUPDServerValues.Items(intSelectedIndex).SubItems(3).Text = "UPD1 and UPD2"
                        End If

                        ' With neither box checked nothing was written, and the row's status text
                        ' is left unchanged.
                        If strTempUPDs = "PS" Then

                            MsgBox("You must select at least one or the other Universal Print Drivers or disable by clicking the disable the Universal Print Driver radio button.", MsgBoxStyle.OKOnly + MsgBoxStyle.Critical)
                            Exit Sub

                        End If

                    Catch Err As Exception

                        ' This message is used for every exception in the block above, whatever
                        ' its cause.
                        MsgBox("Error - Please select a server to configure", MsgBoxStyle.OKOnly + MsgBoxStyle.Critical)

                    End Try


                Else

                    ' In the disable path the notice appears before the write. The Exit Sub guard
                    ' above ensures SelectedIndices(0) exists when it is read below.
                    MsgBox("The Universial Print Driver will be disabled for " & lblSelectedServer.Text & ".", MsgBoxStyle.OKOnly + MsgBoxStyle.Information)

                    SetUPDSettings(lblSelectedServer.Text, "")

                    Dim intSelectedIndex As Short
                    intSelectedIndex = lstUPDServerValues.SelectedIndices(0)

                    lstUPDServerValues.Items(intSelectedIndex).SubItems(3).Text = "Windows Universal Print Driver is disabled"

                End If

            End If

        Else

            Exit Sub

        End If
    End Sub

    ''' <summary>
    ''' Loads the selected row into the edit controls: its name goes to lblSelectedServer, its
    ''' position to the status bar, and its tag and status columns to the checkboxes and radio
    ''' buttons.
    ''' </summary>
    Private Sub lstUPDServerValues_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstUPDServerValues.SelectedIndexChanged

        Dim intSelectedIndex As Short

        ' With no selection, the read of SelectedIndices(0) fails and the error is skipped.
        ' intSelectedIndex then keeps its default of 0, so the lines below use the first row. On
        ' an empty list each row access fails and is skipped as well.
        On Error Resume Next

        intSelectedIndex = lstUPDServerValues.SelectedIndices(0)

        ' The index is zero-based, hence the +1. For example, the third of ten rows shows "3 of 10
        ' Win2K Servers Selected".
        sbarRight.Text = CStr(intSelectedIndex + 1) & " of " & CStr(lstUPDServerValues.Items.Count) & " Win2K Servers Selected"

        lblSelectedServer.Text = lstUPDServerValues.Items(intSelectedIndex).Text

        rdoEnableUPD.Enabled = True
        rdoDisableUPD.Enabled = True
        chkUPD1.Enabled = True

        'Only let user configure FR3 servers
        If lstUPDServerValues.Items(intSelectedIndex).SubItems(2).Text = "FR3" Then
            Label13.Enabled = True
            chkUPD2.Enabled = True
            chkUPD1.Enabled = True
        Else
            Label13.Enabled = False
            chkUPD2.Enabled = False
            chkUPD1.Enabled = True
        End If

        cmdSaveUPDSettings.Enabled = True

        ' Restores the controls from the status text written by the save handler. Any other text
        ' matches no Case and leaves the radio buttons and checkboxes as the previous row set
        ' them.
        Select Case lstUPDServerValues.Items(intSelectedIndex).SubItems(3).Text

            Case "UPD1"

                rdoEnableUPD.Enabled = True
                rdoEnableUPD.Checked = True
                chkUPD1.Checked = True
                chkUPD2.Checked = False

            Case "UPD2"

                rdoEnableUPD.Enabled = True
                rdoEnableUPD.Checked = True
                chkUPD1.Checked = False
                chkUPD2.Checked = True

            Case "UPD1 and UPD2"

                rdoEnableUPD.Enabled = True
                rdoEnableUPD.Checked = True
                chkUPD1.Checked = True
                chkUPD2.Checked = True

            Case "Windows Universal Print Driver is disabled"

                rdoDisableUPD.Enabled = True
                rdoDisableUPD.Checked = True
                chkUPD1.Checked = False
                chkUPD2.Checked = False

        End Select

        ' Runs after the Select so that a disabled row ends with both checkboxes greyed out, even
        ' though the lines above enabled them.
        If rdoDisableUPD.Checked Then
            chkUPD1.Enabled = False
            chkUPD2.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Runs on every change of rdoEnableUPD, including when it is cleared. It re-applies the
    ''' selected row's checkbox state, then lets the bulk checkboxes override chkUPD2.
    ''' </summary>
    Private Sub rdoEnableUPD_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoEnableUPD.CheckedChanged

        Dim intSelectedIndex As Short

        On Error Resume Next

        ' As in the selection handler, a missing selection leaves the index at 0, so the first row
        ' is read.
        intSelectedIndex = lstUPDServerValues.SelectedIndices(0)

        'Only let user configure FR3 servers
        chkUPD1.Enabled = True

        If lstUPDServerValues.Items(intSelectedIndex).SubItems(2).Text = "FR3" Then
            Label13.Enabled = True
            chkUPD2.Enabled = True
        Else
            Label13.Enabled = False
            chkUPD2.Enabled = False
        End If

        intSelectedIndex = 0
        intSelectedIndex = lstUPDServerValues.SelectedIndices(0)

        'Enable or disable based on which server is selected
        Select Case lstUPDServerValues.Items(intSelectedIndex).SubItems(3).Text

            Case "UPD1"

                chkUPD1.Checked = True
                chkUPD2.Checked = False

            Case "UPD2"

                chkUPD1.Checked = False
                chkUPD2.Checked = True

            Case "UPD1 and UPD2"

                chkUPD1.Checked = True
                chkUPD2.Checked = True

            Case "Windows Universal Print Driver is disabled"

                rdoDisableUPD.Enabled = True
                chkUPD1.Checked = False
                chkUPD2.Checked = False

        End Select

        ' Bulk modes take priority over the selected row. All-FR2 mode forces chkUPD2 off, and
        ' all-FR3 mode makes it available, matching what the bulk save paths expect.
        If chkApplyAllServers.Checked Then

            Label13.Enabled = False
            chkUPD2.Checked = False
            chkUPD2.Enabled = False

        End If

        If chkAllFR3Servers.Checked Then

            Label13.Enabled = True
            chkUPD2.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' Clears and greys out both driver checkboxes whenever rdoDisableUPD changes state, whether it
    ''' is being checked or cleared.
    ''' </summary>
    Private Sub rdoDisableUPD_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoDisableUPD.CheckedChanged

        chkUPD1.Checked = False
        chkUPD2.Checked = False
        chkUPD1.Enabled = False
        chkUPD2.Enabled = False

    End Sub

    ''' <summary>
    ''' Switches between all-FR2 mode and single-server mode. Checking it first clears
    ''' chkAllFR3Servers, whose own handler then runs its unchecked branch, and only afterwards are
    ''' the bulk settings below applied.
    ''' </summary>
    Private Sub chkApplyAllServers_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkApplyAllServers.CheckedChanged

        Dim intSelectedServers As Short

        If chkApplyAllServers.Checked Then

            chkAllFR3Servers.Checked = False

            ' The label now names the group, and the save handler's single-server branch is
            ' skipped while this box is checked.
            lblSelectedServer.Text = "All Feature Release 1 and 2 Servers."
            Label13.Enabled = False
            chkUPD2.Enabled = False
            chkUPD2.Checked = False

            ' From here to the end of the handler, any runtime error is skipped and execution
            ' continues with the next line.
            On Error Resume Next

            intSelectedServers = lstUPDServerValues.SelectedIndices(0)
            chkUPD1.Checked = False
            chkUPD1.Enabled = True
            ' If rdoEnableUPD was not already checked, this raises rdoEnableUPD_CheckedChanged.
            ' Its chkApplyAllServers check then keeps chkUPD2 cleared and disabled.
            rdoEnableUPD.Checked = True
            rdoEnableUPD.Enabled = True
            rdoDisableUPD.Enabled = True

            ' Hiding the selection and disabling the list stop the row from being changed while
            ' bulk mode is on. The Else branch restores both.
            lstUPDServerValues.HideSelection = True
            lstUPDServerValues.Enabled = False
            cmdSaveUPDSettings.Enabled = True

        Else

            ' Leaving bulk mode reloads the selected row just as
            ' lstUPDServerValues_SelectedIndexChanged does, falling back to row 0 when nothing is
            ' selected.
            lstUPDServerValues.HideSelection = False
            lstUPDServerValues.Enabled = True

            On Error Resume Next

            intSelectedServers = lstUPDServerValues.SelectedIndices(0)

            sbarRight.Text = CStr(intSelectedServers + 1) & " of " & CStr(lstUPDServerValues.Items.Count) & " Win2K Servers Selected"

            lblSelectedServer.Text = lstUPDServerValues.Items(intSelectedServers).Text

            rdoEnableUPD.Enabled = True
            rdoDisableUPD.Enabled = True
            chkUPD1.Enabled = True

            If lstUPDServerValues.Items(intSelectedServers).SubItems(2).Text = "FR3" Then
                Label13.Enabled = True
                chkUPD2.Enabled = True
                chkUPD1.Enabled = True
            Else
                Label13.Enabled = False
                chkUPD2.Enabled = False
                chkUPD1.Enabled = True
            End If

            cmdSaveUPDSettings.Enabled = True

            Select Case lstUPDServerValues.Items(intSelectedServers).SubItems(3).Text

                Case "UPD1"

                    rdoEnableUPD.Enabled = True
                    rdoEnableUPD.Checked = True
                    chkUPD1.Checked = True
                    chkUPD2.Checked = False

                Case "UPD2"

                    rdoEnableUPD.Enabled = True
                    rdoEnableUPD.Checked = True
                    chkUPD1.Checked = False
                    chkUPD2.Checked = True

                Case "UPD1 and UPD2"

                    rdoEnableUPD.Enabled = True
                    rdoEnableUPD.Checked = True
                    chkUPD1.Checked = True
                    chkUPD2.Checked = True

                Case "Windows Universal Print Driver is disabled"

                    rdoDisableUPD.Enabled = True
                    rdoDisableUPD.Checked = True
                    chkUPD1.Checked = False
                    chkUPD2.Checked = False

            End Select

            If rdoDisableUPD.Checked Then
                chkUPD1.Enabled = False
                chkUPD2.Enabled = False
            End If

        End If

    End Sub

    ''' <summary>
    ''' Mirrors chkApplyAllServers_CheckedChanged for FR3 rows. In this mode both driver checkboxes
    ''' start cleared but enabled, since the FR3 save path reads both.
    ''' </summary>
    Private Sub chkAllFR3Servers_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAllFR3Servers.CheckedChanged
        Dim intSelectedServers As Short
        If chkAllFR3Servers.Checked Then
            ' Clearing the other bulk box first lets its handler run before the FR3 settings below
            ' are applied.
            chkApplyAllServers.Checked = False
            Label13.Enabled = True
            lblSelectedServer.Text = "All Feature Release 3 Servers."
            chkUPD2.Checked = False
            chkUPD1.Checked = False
            On Error Resume Next
            intSelectedServers = lstUPDServerValues.SelectedIndices(0)
            chkUPD1.Enabled = True
            chkUPD2.Enabled = True
            ' May raise rdoEnableUPD_CheckedChanged, whose chkAllFR3Servers check keeps chkUPD2
            ' enabled.
            rdoEnableUPD.Checked = True
            rdoEnableUPD.Enabled = True
            rdoDisableUPD.Enabled = True
            lstUPDServerValues.HideSelection = True
            lstUPDServerValues.Enabled = False
            cmdSaveUPDSettings.Enabled = True
        Else
            ' Same reload of the selected row as in chkApplyAllServers_CheckedChanged, with errors
            ' skipped from the line below onward.
            lstUPDServerValues.HideSelection = False
            lstUPDServerValues.Enabled = True
            On Error Resume Next
            intSelectedServers = lstUPDServerValues.SelectedIndices(0)
            sbarRight.Text = CStr(intSelectedServers + 1) & " of " & CStr(lstUPDServerValues.Items.Count) & " Win2K Servers Selected"
            lblSelectedServer.Text = lstUPDServerValues.Items(intSelectedServers).Text
            rdoEnableUPD.Enabled = True
            rdoDisableUPD.Enabled = True
            chkUPD1.Enabled = True

            If lstUPDServerValues.Items(intSelectedServers).SubItems(2).Text = "FR3" Then
                Label13.Enabled = True
                chkUPD2.Enabled = True
                chkUPD1.Enabled = True
            Else
                Label13.Enabled = False
                chkUPD2.Enabled = False
                chkUPD1.Enabled = True
            End If

            cmdSaveUPDSettings.Enabled = True

            Select Case lstUPDServerValues.Items(intSelectedServers).SubItems(3).Text
                Case "UPD1"
                    rdoEnableUPD.Enabled = True
                    rdoEnableUPD.Checked = True
                    chkUPD1.Checked = True
                    chkUPD2.Checked = False

                Case "UPD2"
                    rdoEnableUPD.Enabled = True
                    rdoEnableUPD.Checked = True
                    chkUPD1.Checked = False
                    chkUPD2.Checked = True

                Case "UPD1 and UPD2"
                    rdoEnableUPD.Enabled = True
                    rdoEnableUPD.Checked = True
                    chkUPD1.Checked = True
                    chkUPD2.Checked = True

                Case "Windows Universal Print Driver is disabled"
                    rdoDisableUPD.Enabled = True
                    rdoDisableUPD.Checked = True
                    chkUPD1.Checked = False
                    chkUPD2.Checked = False

            End Select

            If rdoDisableUPD.Checked Then
                chkUPD1.Enabled = False
                chkUPD2.Enabled = False
            End If

        End If

    End Sub

    ''' <summary>
    ''' Opens a new browser window through the SHDocVw.InternetExplorer automation object and
    ''' navigates it to a fixed knowledge-base page. The window is left open and nothing waits on
    ''' it.
    ''' </summary>
    Private Sub LinkLabel6_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked

        Dim ie As New SHDocVw.InternetExplorer
        ie.Visible = True
        ie.Navigate("http://knowledgebase.citrix.com/kb/entry!default.jspa?categoryID=118&entryID=2837&fromSearchPage=true")

    End Sub
End Class
