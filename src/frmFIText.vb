Public Class frmFIText
    ''' <summary>
    ''' Box text after Close, "" after Cancel. The form only hides, so callers read it after
    ''' ShowDialog.
    ''' </summary>
    Public stexttogo As String


    Private Sub frmFIText_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub


    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        stexttogo = ""
        Me.Hide()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        stexttogo = txtText.Text
        Me.Hide()
    End Sub
End Class
