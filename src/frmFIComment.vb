Public Class frmFIComment
    ''' <summary>
    ''' The comment to edit; after ShowDialog the edited text, or "Cancel" when the user cancelled.
    ''' </summary>
    Public sComment As String

    Public Sub setup()
        txtComment.Text = sComment
        txtComment.SelectionStart = Len(txtComment.Text)
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        sComment = txtComment.Text
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        sComment = "Cancel"
        Me.Close()
    End Sub
End Class
