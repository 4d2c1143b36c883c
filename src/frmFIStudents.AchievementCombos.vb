' Lets the user add achievements to a student record and pick the student's photograph. Each
' achievement combo (9 to 14) writes its selected item into the first free row of its matching
' grid and stamps the date. It then rebuilds that grid into one delimited string in an sDetails
' slot and saves the student when the string has changed. The handlers share two pieces of state:
' bSetting, which makes them skip programmatic text changes, and iachrow, the target row, which
' each handler clears on exit. The achievement buttons all open one popup that edits the shared
' item list, save that list as a default and reload.
Option Strict Off
Option Explicit On 
Imports C1.C1PrintDocument
Imports C1.Win.C1PrintPreview
Imports System.data

Partial Public Class frmFIStudents
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fires on every text change, including typing. The flow is: pick the target row, write the
    ''' selection, rebuild the grid string, then save only if that string changed.
    ''' </summary>
    Private Sub cmbAch9_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbAch9.TextChanged
        ' Text set in code while bSetting is True skips all the work here. iachrow is still reset
        ' at the end.
        If bSetting = False Then
            Dim i As Integer
            ' A nonzero iachrow on entry is used as the target as it stands. Otherwise the first
            ' row from 1 whose column 1 is empty is taken. For example, with rows 1 and 2 filled
            ' and row 3 empty, iachrow becomes 3. If no row is free, or Rows is 1 or less, iachrow
            ' stays 0 and nothing is written.
            If iachrow = 0 Then
                For i = 1 To grdAchievements9.Rows - 1
                    If grdAchievements9.Cell(i, 1).Text = "" Then
                        iachrow = i
                        Exit For
                    End If
                Next i
            End If
            If iachrow > 0 AndAlso cmbAch9.SelectedIndex >= 0 Then
                ' SelectedItem, not Text, is written. With nothing selected no row is written, so
                ' typed text that matches no item changes nothing.
                grdAchievements9.Cell(iachrow, 2).Text = CStr(cmbAch9.SelectedItem)
                ' Today's date goes into column 1 only when column 0 of the same row is empty. A
                ' row whose column 1 stays empty is left out of the string built below.
                If grdAchievements9.Cell(iachrow, 0).Text = "" Then grdAchievements9.Cell(iachrow, 1).Text = Format(Today, "dd/MM/yyyy")

                With grdAchievements9
                    Dim sNew As String = ""
                    ' Only rows with text in column 1 are serialised, each as date, "|",
                    ' achievement, then Chr(241). Two rows give "d1|A" & Chr(241) & "d2|B" &
                    ' Chr(241), and an empty grid gives "".
                    For i = 1 To .Rows - 1
                        If .Cell(i, 1).Text <> "" Then
                            ' The cell is replaced by check_date's result before it is appended,
                            ' so the grid and the stored string show the same text.
                            .Cell(i, 1).Text = check_date(.Cell(i, 1).Text)
                            sNew = sNew & .Cell(i, 1).Text & "|" & .Cell(i, 2).Text & Chr(241)
                        End If
                    Next i
                    ' Each grid has its own sDetails slot and its own field in the save list. A
                    ' copied handler must change both, or it overwrites another grid's data. An
                    ' unchanged string causes no database write.
                    If sDetails(85) <> sNew Then
                        sDetails(85) = sNew
                        With New WDABase
                            .save_student(lStudentrec, "[Family name],[Achievements9]")
                            ' A WDABase is created for each save and disposed straight after.
                            .Dispose()
                        End With
                    End If
                End With
            End If
        End If
        ' Runs whether or not bSetting was set, so a target row never carries into the next
        ' change.
        iachrow = 0
    End Sub

    ''' <summary>
    ''' Same flow as cmbAch9, for grid 10, slot 94 and field Achievements10.
    ''' </summary>
    Private Sub cmbAch10_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbAch10.TextChanged
        If bSetting = False Then
            Dim i As Integer
            If iachrow = 0 Then
                For i = 1 To grdAchievements10.Rows - 1
                    If grdAchievements10.Cell(i, 1).Text = "" Then
                        iachrow = i
                        Exit For
                    End If
                Next i
            End If
            If iachrow > 0 AndAlso cmbAch10.SelectedIndex >= 0 Then
                grdAchievements10.Cell(iachrow, 2).Text = CStr(cmbAch10.SelectedItem)
                If grdAchievements10.Cell(iachrow, 0).Text = "" Then grdAchievements10.Cell(iachrow, 1).Text = Format(Today, "dd/MM/yyyy")

                With grdAchievements10
                    Dim sNew As String = ""
                    For i = 1 To .Rows - 1
                        If .Cell(i, 1).Text <> "" Then
                            .Cell(i, 1).Text = check_date(.Cell(i, 1).Text)
                            sNew = sNew & .Cell(i, 1).Text & "|" & .Cell(i, 2).Text & Chr(241)
                        End If
                    Next i
                    If sDetails(94) <> sNew Then
                        sDetails(94) = sNew
                        With New WDABase
                            .save_student(lStudentrec, "[Family name],[Achievements10]")
                            .Dispose()
                        End With
                    End If
                End With
            End If
        End If
        iachrow = 0
    End Sub

    ''' <summary>
    ''' Same flow as cmbAch9, for grid 11, slot 103 and field Achievements11.
    ''' </summary>
    Private Sub cmbAch11_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbAch11.TextChanged
        If bSetting = False Then
            Dim i As Integer
            If iachrow = 0 Then
                For i = 1 To grdAchievements11.Rows - 1
                    If grdAchievements11.Cell(i, 1).Text = "" Then
                        iachrow = i
                        Exit For
                    End If
                Next i
            End If
            If iachrow > 0 AndAlso cmbAch11.SelectedIndex >= 0 Then
                grdAchievements11.Cell(iachrow, 2).Text = CStr(cmbAch11.SelectedItem)
                If grdAchievements11.Cell(iachrow, 0).Text = "" Then grdAchievements11.Cell(iachrow, 1).Text = Format(Today, "dd/MM/yyyy")

                With grdAchievements11
                    Dim sNew As String = ""
                    For i = 1 To .Rows - 1
                        If .Cell(i, 1).Text <> "" Then
                            .Cell(i, 1).Text = check_date(.Cell(i, 1).Text)
                            sNew = sNew & .Cell(i, 1).Text & "|" & .Cell(i, 2).Text & Chr(241)
                        End If
                    Next i
                    If sDetails(103) <> sNew Then
                        sDetails(103) = sNew
                        With New WDABase
                            .save_student(lStudentrec, "[Family name],[Achievements11]")
                            .Dispose()
                        End With
                    End If
                End With
            End If
        End If
        iachrow = 0
    End Sub

    ''' <summary>
    ''' Same flow as cmbAch9, for grid 12, slot 112 and field Achievements12, and it then clears the
    ''' combo.
    ''' </summary>
    Private Sub cmbAch12_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbAch12.TextChanged
        If bSetting = False Then
            Dim i As Integer
            If iachrow = 0 Then
                For i = 1 To grdAchievements12.Rows - 1
                    If grdAchievements12.Cell(i, 1).Text = "" Then
                        iachrow = i
                        Exit For
                    End If
                Next i
            End If
            If iachrow > 0 AndAlso cmbAch12.SelectedIndex >= 0 Then
                grdAchievements12.Cell(iachrow, 2).Text = CStr(cmbAch12.SelectedItem)
                If grdAchievements12.Cell(iachrow, 0).Text = "" Then grdAchievements12.Cell(iachrow, 1).Text = Format(Today, "dd/MM/yyyy")

                With grdAchievements12
                    Dim sNew As String = ""
                    For i = 1 To .Rows - 1
                        If .Cell(i, 1).Text <> "" Then
                            .Cell(i, 1).Text = check_date(.Cell(i, 1).Text)
                            sNew = sNew & .Cell(i, 1).Text & "|" & .Cell(i, 2).Text & Chr(241)
                        End If
                    Next i
                    If sDetails(112) <> sNew Then
                        sDetails(112) = sNew
                        With New WDABase
                            .save_student(lStudentrec, "[Family name],[Achievements12]")
                            .Dispose()
                        End With
                    End If
                End With
            End If

            ' The combo is cleared with bSetting raised, so the resulting TextChanged returns at
            ' once instead of adding an empty entry. Only combos 12 and 14 clear themselves; the
            ' others keep the chosen text showing.
            bSetting = True
            cmbAch12.Text = ""
            bSetting = False
        End If
        iachrow = 0
    End Sub

    ''' <summary>
    ''' Same flow as cmbAch9, for grid 13, slot 121 and field Achievements13.
    ''' </summary>
    Private Sub cmbAch13_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbAch13.TextChanged
        If bSetting = False Then
            Dim i As Integer
            If iachrow = 0 Then
                For i = 1 To grdAchievements13.Rows - 1
                    If grdAchievements13.Cell(i, 1).Text = "" Then
                        iachrow = i
                        Exit For
                    End If
                Next i
            End If
            If iachrow > 0 AndAlso cmbAch13.SelectedIndex >= 0 Then
                grdAchievements13.Cell(iachrow, 2).Text = CStr(cmbAch13.SelectedItem)
                If grdAchievements13.Cell(iachrow, 0).Text = "" Then grdAchievements13.Cell(iachrow, 1).Text = Format(Today, "dd/MM/yyyy")

                With grdAchievements13
                    Dim sNew As String = ""
                    For i = 1 To .Rows - 1
                        If .Cell(i, 1).Text <> "" Then
                            .Cell(i, 1).Text = check_date(.Cell(i, 1).Text)
                            sNew = sNew & .Cell(i, 1).Text & "|" & .Cell(i, 2).Text & Chr(241)
                        End If
                    Next i
                    If sDetails(121) <> sNew Then
                        sDetails(121) = sNew
                        With New WDABase
                            .save_student(lStudentrec, "[Family name],[Achievements13]")
                            .Dispose()
                        End With
                    End If
                End With
            End If
        End If
        iachrow = 0
    End Sub

    ''' <summary>
    ''' Same flow as cmbAch9, for grid 14, slot 197 and field Achievements14, and it then clears the
    ''' combo like cmbAch12.
    ''' </summary>
    Private Sub cmbAch14_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbAch14.TextChanged
        If bSetting = False Then
            Dim i As Integer
            If iachrow = 0 Then
                For i = 1 To grdAchievements14.Rows - 1
                    If grdAchievements14.Cell(i, 1).Text = "" Then
                        iachrow = i
                        Exit For
                    End If
                Next i
            End If
            If iachrow > 0 AndAlso cmbAch14.SelectedIndex >= 0 Then
                grdAchievements14.Cell(iachrow, 2).Text = CStr(cmbAch14.SelectedItem)
                If grdAchievements14.Cell(iachrow, 0).Text = "" Then grdAchievements14.Cell(iachrow, 1).Text = Format(Today, "dd/MM/yyyy")

                With grdAchievements14
                    Dim sNew As String = ""
                    For i = 1 To .Rows - 1
                        If .Cell(i, 1).Text <> "" Then
                            .Cell(i, 1).Text = check_date(.Cell(i, 1).Text)
                            sNew = sNew & .Cell(i, 1).Text & "|" & .Cell(i, 2).Text & Chr(241)
                        End If
                    Next i
                    If sDetails(197) <> sNew Then
                        sDetails(197) = sNew
                        With New WDABase
                            .save_student(lStudentrec, "[Family name],[Achievements14]")
                            .Dispose()
                        End With
                    End If
                End With
            End If

            bSetting = True
            cmbAch14.Text = ""
            bSetting = False
        End If
        iachrow = 0
    End Sub


    ''' <summary>
    ''' Every achievement button, 7 to 14, opens the same editor for one list shared by all the
    ''' grids.
    ''' </summary>
    Private Sub cmdAch7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAch7.Click
        update_achievements()
    End Sub

    Private Sub cmdAch8_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAch8.Click
        update_achievements()
    End Sub

    Private Sub cmdAch9_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAch9.Click
        update_achievements()
    End Sub

    Private Sub cmdAch10_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAch10.Click
        update_achievements()
    End Sub

    Private Sub cmdAch11_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAch11.Click
        update_achievements()
    End Sub

    Private Sub cmdAch12_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAch12.Click
        update_achievements()
    End Sub

    Private Sub cmdAch13_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAch13.Click
        update_achievements()
    End Sub

    Private Sub cmdAch14_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAch14.Click
        update_achievements()
    End Sub
    ''' <summary>
    ''' sPurpose and sList are set before setup is called. The modal ShowDialog blocks until the
    ''' user closes the popup, and sList is read back afterwards.
    ''' </summary>
    Private Sub update_achievements()
        frmFIPopup.sPurpose = "Achievements"
        ' The key is spelled "Achievments" both here and in save_default. Changing only one of the
        ' two would make the stored list seem empty.
        frmFIPopup.sList = get_default("Achievments")
        ' With no saved list, two starter items are used. Items are "|"-terminated, the same form
        ' the popup hands back.
        If frmFIPopup.sList = "" Then frmFIPopup.sList = "School prefect|House captain|"
        frmFIPopup.setup()
        frmFIPopup.ShowDialog()
        ' The list is saved whatever way the popup was closed, because no dialog result is
        ' checked. It is read before Close and Dispose.
        save_default("Achievments", frmFIPopup.sList)
        frmFIPopup.Close()
        frmFIPopup.Dispose()
        ' load_achievements runs last, after the edited list has been stored.
        load_achievements()
    End Sub


    ''' <summary>
    ''' Lets the user choose a photograph file, shows it and stores its path on the student.
    ''' </summary>
    Private Sub PictureBox3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PictureBox3.Click
        ' With a photo already set, the dialog opens on that file. The jpg filter and the Photodir
        ' starting folder are applied only when there is no photo yet.
        If sPhotograph <> "" Then
            ofd1.FileName = sPhotograph
        Else
            ofd1.Filter = "jpg files|*.jpg"
            Dim sPicturefolder As String = get_default("Photodir")
            If sPicturefolder <> "" Then ofd1.InitialDirectory = sPicturefolder
        End If
        ofd1.ShowDialog()
        ' ShowDialog's result is not checked. The non-empty FileName test and the Dir$ check,
        ' which returns "" for a missing file, decide whether anything happens.
        If ofd1.FileName <> "" Then
            If Dir$(ofd1.FileName) <> "" Then
                ' The new image is assigned before the old one is disposed, so the box never shows
                ' a disposed image. Image.FromFile keeps its file locked until the image is
                ' disposed, so disposing the old image releases the previous file.
                Dim oldImage As System.Drawing.Image = PictureBox3.Image
                PictureBox3.Image = System.Drawing.Image.FromFile(ofd1.FileName)
                If oldImage IsNot Nothing Then oldImage.Dispose()
                sPhotograph = ofd1.FileName
                ' The path is stored in sDetails(185), and only the Photograph field is named in
                ' the save.
                sDetails(185) = sPhotograph
                With New WDABase
                    .save_student(lStudentrec, "[Photograph]")
                    .Dispose()
                End With
            End If
        End If
    End Sub

    Private Sub ToolTip1_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.PopupEventArgs) Handles ToolTip1.Popup

    End Sub
End Class
