''' <summary>
''' Shows a read-only list of data changes and who made them, and reports the user's choice back
''' through public fields. The caller fills sDatain and the text box while bSetting is True, and any
''' later edit is undone from sDatain. One button sets sDothis to "Delete" before closing, another
''' closes without changing it, and a third prints the name and the change text.
''' </summary>
Public Class frmFIChangeddata
    Public sDothis As String
    Public sDatain As String
    Public bSetting As Boolean

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        sDothis = "Delete"
        ' A dialog closed after ShowDialog keeps its fields available to the caller.
        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim oC1PrintDocument1 As New C1.C1PrintDocument.C1PrintDocument
        ' A site name starting with the demonstration prefix blocks printing and shows a message
        ' instead.
        If sLeft(sSitename, 22) = "Selbetor Demonstration" Then
            MsgBox("You may not print from the demonstration version" & Chr(13) & "Contact Selbetor Software for further information")
        Else
            With oC1PrintDocument1
                ' With millimetre units, the header and footer are each 20 mm high.
                .DefaultUnit = C1.C1PrintDocument.UnitTypeEnum.Mm
                .PageHeader.Height = 20
                .PageFooter.Height = 20
                .PageHeader.RenderText.Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
                .PageHeader.RenderText.Text = sSitename
                .PageFooter.RenderText.Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
                .PageFooter.RenderText.Style.TextAlignVert = C1.C1PrintDocument.AlignVertEnum.Center
                .PageFooter.RenderText.Text = "Date of printing : " & Format$(Today, "dd/MM/yyyy")
                .StartDoc()
                Dim sData As String
                sData = "The following changes have been made by " & lblWho.Text
                .RenderBlockText(sData)
                .RenderBlockText(" ")
                .RenderBlockText(" ")
                sData = txtChanges.Text
                .RenderBlockText(sData)
                .RenderBlockText(" ")
                .RenderBlockText(" ")
                .EndDoc()
                .Print(True)
            End With
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub txtChanges_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtChanges.TextChanged
        ' When bSetting is True the text is being set by code, so the change is accepted;
        ' otherwise the stored sDatain is put back. bSetting is raised during that restore because
        ' the assignment fires this handler again.
        If bSetting = False Then
            MsgBox("You may not alter this text")
            bSetting = True
            txtChanges.Text = sDatain
            bSetting = False
        End If
        ' Runs on every change, so no text stays selected.
        txtChanges.SelectionLength = 0
    End Sub
End Class
