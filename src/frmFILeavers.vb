Public Class frmFILeavers
    ''' <summary>
    ''' Number of students not found in the import, set before ShowDialog.
    ''' </summary>
    Public lLeavers As Long
    ''' <summary>
    ''' The archive to move them to, "fiarchive" + year + ".mdb"; "" when they are left alone.
    ''' </summary>
    Public sFile As String

    Private Sub frmFILeavers_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        sFile = ""
        lblLeavers.Text = lLeavers & " students in the database were not found in the import and are presumed to have left."
        ' Last year's archive, as in the Utilities screen.
        txtYear.Text = (Year(Now) - 1).ToString
    End Sub

    Private Sub cmdMove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMove.Click
        If Not txtYear.Text Like "####" Then
            MsgBox("Please enter a four-digit year")
            Exit Sub
        End If
        sFile = "fiarchive" & txtYear.Text & ".mdb"
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        sFile = ""
        Me.Close()
    End Sub
End Class
