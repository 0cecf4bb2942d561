''' <summary>
''' Shows the shared RemovedPrintDrivers array, whose last valid index is
''' NumberOfRemovedPrintDrivers (-1 meaning empty), and lets the user drop the selected driver from
''' it. Removing compacts the array in place, lowers the index, rebuilds the list box and sets
''' ChangeFlag so the change is noticed elsewhere.
''' </summary>
Public Class frmRemovedDrivers

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click

        Me.Close()

    End Sub

    Private Sub frmRemovedDrivers_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim x As Int16

        If NumberOfRemovedPrintDrivers = -1 Then
            cmdAddToList.Enabled = False
            Exit Sub
        End If

        If NumberOfRemovedPrintDrivers <> -1 Then
            For x = 0 To NumberOfRemovedPrintDrivers
                lstRemovedPrinters.Items.Add(RemovedPrintDrivers(x))
            Next
        End If

    End Sub

    Private Sub cmdAddToList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAddToList.Click

        Dim x, y As Int16
        Dim z As Int16 = 0

        If lstRemovedPrinters.SelectedItem Is Nothing Then
            Exit Sub
        End If

        ' Each entry unequal to the selection is copied down to index z, so with A, B, C and B
        ' selected the array starts A, C, and the old last slot keeps its stale C.
        For x = 0 To NumberOfRemovedPrintDrivers
            If RemovedPrintDrivers(x) <> lstRemovedPrinters.SelectedItem Then
                RemovedPrintDrivers(z) = RemovedPrintDrivers(x)
                z = z + 1
            End If
        Next

        NumberOfRemovedPrintDrivers = NumberOfRemovedPrintDrivers - 1

        lstRemovedPrinters.BeginUpdate()

        lstRemovedPrinters.Items.Clear()
        For y = 0 To NumberOfRemovedPrintDrivers
            lstRemovedPrinters.Items.Add(RemovedPrintDrivers(y))
        Next

        lstRemovedPrinters.EndUpdate()

        ' An emptied list restores the -1 empty marker and disables the button.
        If lstRemovedPrinters.Items.Count = 0 Then
            NumberOfRemovedPrintDrivers = -1
            cmdAddToList.Enabled = False
        End If

        ChangeFlag = True

    End Sub

End Class
