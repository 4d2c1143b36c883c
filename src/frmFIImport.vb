Public Class frmFIImport
    ''' <summary>
    ''' The choice read after ShowDialog: 0 cancel, 1 new students only, 2 full update with leavers.
    ''' </summary>
    Public iWhich As Integer

    Private Sub cmdNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNew.Click
        iWhich = 1
        Me.Close()
    End Sub

    Private Sub cmdFull_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFull.Click
        iWhich = 2
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        iWhich = 0
        Me.Close()
    End Sub
End Class
