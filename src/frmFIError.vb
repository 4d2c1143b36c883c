''' <summary>
''' Shown by show_Error with the routine in lblModule and the message in lblError.
''' </summary>
Public Class frmFIError

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
