' Handles a click on the student grid. The clicked row, and whether column 1 was hit, are kept in
' form fields, and then action_this_student loads the record whose number sits in column 0 of that
' row. After loading, the year in txtYear and the selected tab decide what happens next: either
' check_import_button shows one import button, or a year display routine runs. A column 1 click
' then opens the changed-data dialog, which can wipe that data from the record if the user's
' rights allow it.
Imports System.Math
Imports C1.C1Preview

Partial Public Class frmFIStudents
    Inherits System.Windows.Forms.Form

    Private Sub vsfStudents_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles vsfStudents.MouseClick
        Dim iRow As Integer = vsfStudents.MouseRow
        Dim iCol As Integer = vsfStudents.MouseCol
        iStudentrow = iRow
        bCol1 = False
        ' Row 0 and any lower value do nothing, so only rows from 1 on load a student; the header
        ' label below is still rebuilt from whatever sStudentname already holds.
        If iRow > 0 Then
            If iCol = 1 Then
                bCol1 = True
            End If
            action_this_student(iRow)
        End If
        lblYeartop.Text = TabControl1.SelectedTab.Text & " : " & sStudentname
    End Sub
    Private Sub action_this_student(ByVal iRow As Integer)
        clear_student()
        If Not bFIStudent Then
            cmdDelete.Visible = True
        End If
        cmdExport4CV.Visible = True
        cmdBack.Visible = True
        cmdNext.Visible = True
        ' Column 0 holds the record number; Val turns non-numeric text into 0 before CInt.
        lStudentrec = CInt(Val(vsfStudents.Cell(iRow, 0).Text))
        display_student()
        Panel1.Width = PictureBox1.Width

        ' All six import buttons are hidden first, so check_import_button shows at most one of
        ' them again.
        cmdImp14opts.Visible = False
        cmdImp9opts.Visible = False
        cmdImp10opts.Visible = False
        cmdImp11opts.Visible = False
        cmdImp12opts.Visible = False
        cmdImp13opts.Visible = False

        ' Val accepts values 7 through 13, but the Select below matches the exact text, so "7.0"
        ' passes this test yet runs no display routine.
        If Val(txtYear.Text) > 6 And Val(txtYear.Text) < 14 Then
            ' Tab 9 shows the import button; tabs below 7 and tab 16 (Year 9) show the year display.
            If TabControl1.SelectedIndex = 9 Then
                check_import_button()

            ElseIf TabControl1.SelectedIndex < 7 Or TabControl1.SelectedIndex = 16 Then
                Select Case txtYear.Text
                    Case "7"
                        display7()
                    Case "8"
                        display8()
                    Case "9"
                        display9()
                    Case "10"
                        display10()
                    Case "11"
                        display11()
                    Case "12"
                        display12()
                    Case "13"
                        display13()
                End Select
            End If
            TabControl1.Refresh()
        End If
        ' The flag is cleared once used, so bCol1 is only true during the click that set it.
        If bCol1 Then
            check_changed_data()
            bCol1 = False
        End If
    End Sub
    Private Sub check_changed_data()
        If txtChangeddata.Text <> "" Then
            ' bSetting stays True while the dialog's fields are filled and goes False before
            ' ShowDialog, so it marks only the filling phase.
            frmFIChangeddata.bSetting = True
            frmFIChangeddata.lblWho.Text = txtPreferredname.Text & " " & txtFamilyname.Text
            frmFIChangeddata.txtChanges.Text = txtChangeddata.Text
            frmFIChangeddata.sDatain = txtChangeddata.Text
            frmFIChangeddata.txtChanges.SelectionLength = 0
            frmFIChangeddata.bSetting = False
            frmFIChangeddata.ShowDialog()

            ' Only a "Delete" answer acts: entry 183 is blanked and saved along with the family
            ' name field, the column 1 image of the stored row is removed, and the text box is
            ' emptied.
            If frmFIChangeddata.sDothis = "Delete" Then
                If bDeldata Then
                    sDetails(183) = ""
                    Dim W As New WDABase
                    W.save_student(lStudentrec, "[Family name],[Changed data]")
                    W.Dispose()
                    vsfStudents.Cell(iStudentrow, 1).SetImage("")
                    bCol1 = False
                    txtChangeddata.Text = ""
                Else
                    MsgBox("Your rights do not allow you to delete this information")
                End If
            End If
        End If

    End Sub
    Private Sub check_import_button()
        Select Case txtYear.Text
            Case "8"
                cmdImp14opts.Visible = True
            Case "9"
                cmdImp9opts.Visible = True
            Case "10"
                cmdImp10opts.Visible = True
            Case "11"
                cmdImp11opts.Visible = True
            Case "12"
                cmdImp12opts.Visible = True
            Case "13"
                cmdImp13opts.Visible = True
        End Select

        If sCMPath <> "" Then
            Dim bSame As Boolean = False
            ' All six entries must be non-empty and equal to sDetails(161). For example, six equal
            ' values set bSame, while one blank or differing value skips every import_options
            ' call.
            If sDetails(161) <> "" And sDetails(162) <> "" And _
                sDetails(163) <> "" And sDetails(164) <> "" And _
                sDetails(165) <> "" And sDetails(166) <> "" Then
                If sDetails(161) = sDetails(162) Then
                    If sDetails(161) = sDetails(163) Then
                        If sDetails(161) = sDetails(164) Then
                            If sDetails(161) = sDetails(165) Then
                                If sDetails(161) = sDetails(166) Then
                                    bSame = True
                                End If
                            End If
                        End If
                    End If
                End If
            End If
            If bSame Then
                import_options(8)
                import_options(9)
                import_options(10)
                import_options(11)
                import_options(12)
                import_options(13)
            End If
        End If
    End Sub

    Private Sub cmdYear8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdYear8.Click
        display8()
    End Sub
End Class
