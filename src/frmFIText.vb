Public Class frmFIText
    ''' <summary>
    ''' Box text after Close, "" after Cancel. A dialog closed after ShowDialog is
    ''' kept, so callers read it afterwards.
    ''' </summary>
    Public stexttogo As String


    Private Sub frmFIText_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub


    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        stexttogo = ""
        Me.Close()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        stexttogo = txtText.Text
        Me.Close()
    End Sub
End Class
