' Lets the user build, store, reload and delete named column layouts for a printed list, kept in
' the UDLists table. grdFields is a fixed catalogue of selectable fields, each with a hidden
' numeric code. Clicking a field toggles a matching column in grdList, whose rows 1 to 4 hold the
' heading, a "<", "^" or ">" symbol, an optional "Total" and the field code; each column's width
' is kept as well. Adding or removing a column, leaving grdList and leaving the title box each
' call save_UDList, which flattens grdList and the orientation option into one Details string and
' updates or inserts the row keyed by lUDListrec. grdUDLists_Click parses that string back into
' grdList, so the writer and the reader must stay in step, and a title in txtListtitle is required
' before columns can be chosen or saved.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Math
Imports C1.C1PrintDocument
Imports FlexCell
#If UseC1PrintPreview Then
Imports C1.Win.C1PrintPreview
#End If

Partial Public Class frmFIPrints
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the field picker with 124 selectable fields in rows 1 to 124, each with a code in
    ''' column 0 and a name in column 1; grdFields_Click copies both into grdList. The codes do not
    ''' follow row order ("Group" at row 8 has code 150), so a field is identified by its code, not
    ''' its row.
    ''' </summary>
    Private Sub load_data_fields()

        With grdFields
            ' Clears the old contents first, so calling this again rebuilds the list rather than
            ' mixing old cells with new ones.
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Rows = 125
            .Cols = 2
            ' Row 0 and column 0 are zero-sized, so the user sees only the names while the codes
            ' stay readable by the click handler.
            .Row(0).Height = 0
            .Column(0).Width = 0
            .Column(1).Width = 300
            .Cell(1, 1).Text = "Family name" : .Cell(1, 0).Text = "1"
            .Cell(2, 1).Text = "First names" : .Cell(2, 0).Text = "2"
            .Cell(3, 1).Text = "Preferred name" : .Cell(3, 0).Text = "3"
            .Cell(4, 1).Text = "SMS Number" : .Cell(4, 0).Text = "4"
            .Cell(5, 1).Text = "NSID" : .Cell(5, 0).Text = "5"
            .Cell(6, 1).Text = "Year Level" : .Cell(6, 0).Text = "6"
            .Cell(7, 1).Text = "Class" : .Cell(7, 0).Text = "7"
            .Cell(8, 1).Text = "Group" : .Cell(8, 0).Text = "150"
            .Cell(9, 1).Text = "Gender" : .Cell(9, 0).Text = "8"
            .Cell(10, 1).Text = "Date of Birth" : .Cell(10, 0).Text = "9"
            .Cell(11, 1).Text = "Ethnicity" : .Cell(11, 0).Text = "10"
            .Cell(12, 1).Text = "Logon" : .Cell(12, 0).Text = "11"
            .Cell(13, 1).Text = "Password" : .Cell(13, 0).Text = "12"
            .Cell(14, 1).Text = "Address1" : .Cell(14, 0).Text = "13"
            .Cell(15, 1).Text = "Address2" : .Cell(15, 0).Text = "14"
            .Cell(16, 1).Text = "Address3" : .Cell(16, 0).Text = "15"
            .Cell(17, 1).Text = "Address4" : .Cell(17, 0).Text = "16"
            .Cell(18, 1).Text = "Postcode" : .Cell(18, 0).Text = "17"
            .Cell(19, 1).Text = "Home phone" : .Cell(19, 0).Text = "18"
            .Cell(20, 1).Text = "Cell phone" : .Cell(20, 0).Text = "19"
            .Cell(21, 1).Text = "Email" : .Cell(21, 0).Text = "20"
            .Cell(22, 1).Text = "Mailto" : .Cell(22, 0).Text = "21"
            .Cell(23, 1).Text = "CG1Name" : .Cell(23, 0).Text = "106"
            .Cell(24, 1).Text = "CG1Address1" : .Cell(24, 0).Text = "107"
            .Cell(25, 1).Text = "CG1Address2" : .Cell(25, 0).Text = "108"
            .Cell(26, 1).Text = "CG1Address3" : .Cell(26, 0).Text = "109"
            .Cell(27, 1).Text = "CG1Address4" : .Cell(27, 0).Text = "110"
            .Cell(28, 1).Text = "CG1HomePhone" : .Cell(28, 0).Text = "22"
            .Cell(29, 1).Text = "CG1WorkPhone" : .Cell(29, 0).Text = "23"
            .Cell(30, 1).Text = "CG1CellPhone" : .Cell(30, 0).Text = "24"
            .Cell(31, 1).Text = "CG1Email" : .Cell(31, 0).Text = "25"
            .Cell(32, 1).Text = "CG2Name" : .Cell(32, 0).Text = "111"
            .Cell(33, 1).Text = "CG2Address1" : .Cell(33, 0).Text = "112"
            .Cell(34, 1).Text = "CG2Address2" : .Cell(34, 0).Text = "113"
            .Cell(35, 1).Text = "CG2Address3" : .Cell(35, 0).Text = "114"
            .Cell(36, 1).Text = "CG2Address4" : .Cell(36, 0).Text = "115"
            .Cell(37, 1).Text = "CG2HomePhone" : .Cell(37, 0).Text = "26"
            .Cell(38, 1).Text = "CG2WorkPhone" : .Cell(38, 0).Text = "27"
            .Cell(39, 1).Text = "CG2CellPhone" : .Cell(39, 0).Text = "28"
            .Cell(40, 1).Text = "CG2Email" : .Cell(40, 0).Text = "29"
            .Cell(41, 1).Text = "Interests7" : .Cell(41, 0).Text = "31"
            .Cell(42, 1).Text = "Skills7" : .Cell(42, 0).Text = "32"
            .Cell(43, 1).Text = "Favsubjects7" : .Cell(43, 0).Text = "33"
            .Cell(44, 1).Text = "Bestsubjects7" : .Cell(44, 0).Text = "34"
            .Cell(45, 1).Text = "Qualities7" : .Cell(45, 0).Text = "35"
            .Cell(46, 1).Text = "Values7" : .Cell(46, 0).Text = "36"
            .Cell(47, 1).Text = "Ideas7" : .Cell(47, 0).Text = "39"
            .Cell(48, 1).Text = "Destination7" : .Cell(48, 0).Text = "122"
            .Cell(49, 1).Text = "Interests8" : .Cell(49, 0).Text = "40"
            .Cell(50, 1).Text = "Skills8" : .Cell(50, 0).Text = "41"
            .Cell(51, 1).Text = "Favsubjects8" : .Cell(51, 0).Text = "42"
            .Cell(52, 1).Text = "Bestsubjects8" : .Cell(52, 0).Text = "43"
            .Cell(53, 1).Text = "Qualities8" : .Cell(53, 0).Text = "44"
            .Cell(54, 1).Text = "Values8" : .Cell(54, 0).Text = "45"
            .Cell(55, 1).Text = "Ideas8" : .Cell(55, 0).Text = "48"
            .Cell(56, 1).Text = "Destination8" : .Cell(56, 0).Text = "123"
            .Cell(57, 1).Text = "Interests9" : .Cell(57, 0).Text = "49"
            .Cell(58, 1).Text = "Skills9" : .Cell(58, 0).Text = "50"
            .Cell(59, 1).Text = "Favsubjects9" : .Cell(59, 0).Text = "51"
            .Cell(60, 1).Text = "Bestsubjects9" : .Cell(60, 0).Text = "52"
            .Cell(61, 1).Text = "Qualities9" : .Cell(61, 0).Text = "53"
            .Cell(62, 1).Text = "Values9" : .Cell(62, 0).Text = "54"
            .Cell(63, 1).Text = "Ideas9" : .Cell(63, 0).Text = "57"
            .Cell(64, 1).Text = "Destination9" : .Cell(64, 0).Text = "124"
            .Cell(65, 1).Text = "Interests10" : .Cell(65, 0).Text = "58"
            .Cell(66, 1).Text = "Skills10" : .Cell(66, 0).Text = "59"
            .Cell(67, 1).Text = "Favsubjects10" : .Cell(67, 0).Text = "60"
            .Cell(68, 1).Text = "Bestsubjects10" : .Cell(68, 0).Text = "61"
            .Cell(69, 1).Text = "Qualities10" : .Cell(69, 0).Text = "62"
            .Cell(70, 1).Text = "Values10" : .Cell(70, 0).Text = "63"
            .Cell(71, 1).Text = "Ideas10" : .Cell(71, 0).Text = "66"
            .Cell(72, 1).Text = "Destination10" : .Cell(72, 0).Text = "125"
            .Cell(73, 1).Text = "Interests11" : .Cell(73, 0).Text = "67"
            .Cell(74, 1).Text = "Skills11" : .Cell(74, 0).Text = "68"
            .Cell(75, 1).Text = "Favsubjects11" : .Cell(75, 0).Text = "69"
            .Cell(76, 1).Text = "Bestsubjects11" : .Cell(76, 0).Text = "70"
            .Cell(77, 1).Text = "Qualities11" : .Cell(77, 0).Text = "71"
            .Cell(78, 1).Text = "Values11" : .Cell(78, 0).Text = "72"
            .Cell(79, 1).Text = "Ideas11" : .Cell(79, 0).Text = "75"
            .Cell(80, 1).Text = "Destination11" : .Cell(80, 0).Text = "126"
            .Cell(81, 1).Text = "Interests12" : .Cell(81, 0).Text = "76"
            .Cell(82, 1).Text = "Skills12" : .Cell(82, 0).Text = "77"
            .Cell(83, 1).Text = "Favsubjects12" : .Cell(83, 0).Text = "78"
            .Cell(84, 1).Text = "Bestsubjects12" : .Cell(84, 0).Text = "79"
            .Cell(85, 1).Text = "Qualities12" : .Cell(85, 0).Text = "80"
            .Cell(86, 1).Text = "Values12" : .Cell(86, 0).Text = "81"
            .Cell(87, 1).Text = "Ideas12" : .Cell(87, 0).Text = "84"
            .Cell(88, 1).Text = "Destination12" : .Cell(88, 0).Text = "127"
            .Cell(89, 1).Text = "Interests13" : .Cell(89, 0).Text = "85"
            .Cell(90, 1).Text = "Skills13" : .Cell(90, 0).Text = "86"
            .Cell(91, 1).Text = "Favsubjects13" : .Cell(91, 0).Text = "87"
            .Cell(92, 1).Text = "Bestsubjects13" : .Cell(92, 0).Text = "88"
            .Cell(93, 1).Text = "Qualities13" : .Cell(93, 0).Text = "89"
            .Cell(94, 1).Text = "Values13" : .Cell(94, 0).Text = "90"
            .Cell(95, 1).Text = "Ideas13" : .Cell(95, 0).Text = "93"
            .Cell(96, 1).Text = "Destination13" : .Cell(96, 0).Text = "128"
            .Cell(97, 1).Text = "Interests14" : .Cell(97, 0).Text = "131"
            .Cell(98, 1).Text = "Skills14" : .Cell(98, 0).Text = "132"
            .Cell(99, 1).Text = "Favsubjects14" : .Cell(99, 0).Text = "133"
            .Cell(100, 1).Text = "Bestsubjects14" : .Cell(100, 0).Text = "134"
            .Cell(101, 1).Text = "Qualities14" : .Cell(101, 0).Text = "135"
            .Cell(102, 1).Text = "Values14" : .Cell(102, 0).Text = "136"
            .Cell(103, 1).Text = "Ideas14" : .Cell(103, 0).Text = "139"
            .Cell(104, 1).Text = "Destination14" : .Cell(104, 0).Text = "140"
            .Cell(105, 1).Text = "General Notes" : .Cell(105, 0).Text = "30"
            .Cell(106, 1).Text = "Date left" : .Cell(106, 0).Text = "117"
            .Cell(107, 1).Text = "Destination" : .Cell(107, 0).Text = "118"
            .Cell(108, 1).Text = "Numeracy creds" : .Cell(108, 0).Text = "185"
            .Cell(109, 1).Text = "Lev 1 Numeracy Passed?" : .Cell(109, 0).Text = "186"
            .Cell(110, 1).Text = "UE 1 Numeracy Passed?" : .Cell(110, 0).Text = "187"
            .Cell(111, 1).Text = "Lev 1 Literacy creds" : .Cell(111, 0).Text = "188"
            .Cell(112, 1).Text = "Lev 1 Literacy passed?" : .Cell(112, 0).Text = "189"
            .Cell(113, 1).Text = "Lev 2 Literacy creds" : .Cell(113, 0).Text = "190"
            .Cell(114, 1).Text = "L2 Reading (Eng) creds" : .Cell(114, 0).Text = "191"
            .Cell(115, 1).Text = "L2 Writing (Eng) creds" : .Cell(115, 0).Text = "192"
            .Cell(116, 1).Text = "L2 Both (Eng) creds" : .Cell(116, 0).Text = "193"
            .Cell(117, 1).Text = "L2 Reading (Reo) creds" : .Cell(117, 0).Text = "194"
            .Cell(118, 1).Text = "L2 Writing (Reo) creds" : .Cell(118, 0).Text = "195"
            .Cell(119, 1).Text = "L2 Both (Reo) creds" : .Cell(119, 0).Text = "196"
            .Cell(120, 1).Text = "L2 Reading passed?" : .Cell(120, 0).Text = "197"
            .Cell(121, 1).Text = "L2 Writing passed?" : .Cell(121, 0).Text = "198"

            .Cell(122, 1).Text = "Edit rights" : .Cell(122, 0).Text = "151"
            .Cell(123, 1).Text = "Number of appointments" : .Cell(123, 0).Text = "301"
            ' Code 199 is handled specially in grdFields_Click: it is never found as already
            ' present, so a blank column can be added any number of times.
            .Cell(124, 1).Text = "Blank column" : .Cell(124, 0).Text = "199"
        End With


    End Sub
    ''' <summary>
    ''' Toggles the clicked field in grdList. If a grdList column already carries the field's code
    ''' in row 4, the user is offered its removal; otherwise a new column is appended. Either way
    ''' the layout is saved afterwards.
    ''' </summary>
    Private Sub grdFields_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles grdFields.Click
        Dim i, k, sel, cRes, c As Integer
        Dim response As Integer
        Dim typeres, examres As Integer
        typeres = 0
        examres = 0
        sel = -1
        sel = grdFields.MouseRow
        c = grdFields.MouseCol

        If txtListtitle.Text = "" Then
            MsgBox("Please give your new list a title first")
        Else
            ' MouseRow is the row under the pointer. Row 0 is the hidden header, so only rows from
            ' 1 up pass this test.
            If sel > 0 Then
                cRes = 0
                For i = 1 To grdList.Cols - 1
                    ' Matching is done on the code in row 4, not the heading, so an edited heading
                    ' still matches. Code 199 is excluded here, so clicking the blank column
                    ' always adds another one.
                    If grdList.Cell(4, i).Text = grdFields.Cell(sel, 0).Text And Not (grdFields.Cell(sel, 0).Text = "199") Then
                        cRes = i
                        Exit For
                    End If
                Next
                If cRes > 0 Then
                    response = MsgBox("Remove this column?", MsgBoxStyle.YesNo)
                    If response = MsgBoxResult.Yes Then
                        ' Rows 1 to 4 and the width are copied one column to the left. For
                        ' example, with columns 1 to 3 and cRes = 2, column 3 moves into 2, and
                        ' then Cols drops from 4 to 3, discarding the old last column. Row 0 is
                        ' not copied, so it keeps numbering positions.
                        If cRes < grdList.Cols - 1 Then
                            'move everything after cRes along one
                            For i = cRes + 1 To grdList.Cols - 1
                                For k = 1 To 4
                                    grdList.Cell(k, i - 1).Text = grdList.Cell(k, i).Text
                                Next
                                grdList.Column(i - 1).Width = grdList.Column(i).Width
                            Next
                        End If
                        grdList.Cols = grdList.Cols - 1

                    End If
                Else
                    'add the new column
                    With grdList
                        ' The new column always goes at the end. Row 0 gets its position number,
                        ' row 2 starts as "<", row 3 starts blank and row 4 takes the field's code
                        ' from the hidden column.
                        .Cols = .Cols + 1
                        .Cell(0, .Cols - 1).Text = "" & .Cols - 1
                        .Cell(1, .Cols - 1).Text = grdFields.Cell(sel, 1).Text
                        .Cell(2, .Cols - 1).Text = "<"
                        .Cell(3, .Cols - 1).Text = ""
                        .Cell(4, .Cols - 1).Text = grdFields.Cell(sel, 0).Text

                    End With

                End If
                ' Runs after every add and after a removal prompt whether the answer was Yes or
                ' No, so the stored Details follow the grid.
                save_UDList()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saving on leaving grdList stores headings typed in and choices made in the row 2 and row 3
    ''' combos, since editing those cells does not save by itself.
    ''' </summary>
    Private Sub grdList_Leave(sender As Object, e As System.EventArgs) Handles grdList.Leave
        save_UDList()
    End Sub

    ''' <summary>
    ''' The left button prepares the clicked column's editor according to the row clicked; the right
    ''' button offers to delete the clicked column.
    ''' </summary>
    Private Sub grdList_MouseDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdList.MouseDown
        Dim sel, c, i, k, response As Integer
        sel = -1
        If txtListtitle.Text = "" Then
            MsgBox("Please give your list a title before choosing columns")
            Exit Sub
        End If
        sel = grdList.MouseRow
        c = grdList.MouseCol
        If e.Button = Windows.Forms.MouseButtons.Left Then

            '"<", "^", ">", "Total"
            If c > 0 Then
                ' Row 2 is limited to "<", "^" and ">", and row 3 to blank or "Total". The cell
                ' type is set on the whole column, so it is reset on every click to suit the row
                ' that was clicked.
                If sel = 2 Then
                    grdList.DisplayFocusRect = False
                    grdList.Column(c).CellType = CellTypeEnum.ComboBox
                    grdList.ComboBox(c).Items.Clear()
                    grdList.ComboBox(c).Items.Add("<")
                    grdList.ComboBox(c).Items.Add("^")
                    grdList.ComboBox(c).Items.Add(">")
                ElseIf sel = 3 Then
                    grdList.DisplayFocusRect = False
                    grdList.Column(c).CellType = CellTypeEnum.ComboBox
                    grdList.ComboBox(c).Items.Clear()
                    grdList.ComboBox(c).Items.Add("")
                    grdList.ComboBox(c).Items.Add("Total")
                Else
                    ' Any other row, including the heading row 1 and the code row 4, goes back to
                    ' a plain text box.
                    grdList.DisplayFocusRect = False
                    grdList.Column(c).CellType = CellTypeEnum.TextBox
                End If
            End If

        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            ' The confirmation comes before the column check, so answering Yes on column 0 removes
            ' nothing but still saves.
            response = MsgBox("Remove this column?", MsgBoxStyle.YesNo)
            If response = MsgBoxResult.Yes Then
                If c > 0 Then
                    If c < grdList.Cols - 1 Then
                        'move everything after c along one
                        For i = c To grdList.Cols - 2
                            For k = 1 To 4
                                grdList.Cell(k, i).Text = grdList.Cell(k, i + 1).Text
                            Next
                            grdList.Column(i).Width = grdList.Column(i + 1).Width
                        Next
                    End If
                    grdList.Cols = grdList.Cols - 1

                End If
                save_UDList()
            End If

        End If
    End Sub
    ''' <summary>
    ''' Loads the clicked saved list into the editor in this order: title, record ID, orientation,
    ''' then one grdList column for each "|"-terminated record in the Details text.
    ''' </summary>
    Private Sub grdUDLists_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles grdUDLists.Click
        Dim sel, i, c, last, which As Integer
        Dim sdetail As String
        Dim lRow As Long
        Dim stemp As String
        ' bLoading stays True from before the reset of grdList until the parse is finished.
        bLoading = True
        ' Called before any column is recreated, so the loop below builds on the grid as
        ' setup_grdlist leaves it.
        setup_grdlist()
        sel = -1
        sel = grdUDLists.MouseRow
        c = grdUDLists.MouseCol
        If sel > -1 Then
            txtListtitle.Text = grdUDLists.Cell(sel, 1).Text

            ' Column 0 holds the ID that save_UDList and cmdDeletelist_Click use in their WHERE
            ' clauses, and column 2 holds the Details text.
            lUDListrec = Val(grdUDLists.Cell(sel, 0).Text)

            stemp = grdUDLists.Cell(sel, 2).Text
            ' The Details text starts with a single prefix character (save_UDList writes "0") and
            ' then four orientation letters. The prefix is read off first and the rest is kept in
            ' stemp.
            last = Val(sLeft(stemp, 1))
            stemp = sRight(stemp, Len(stemp) - 1)
            ' Anything other than "Port" or "Land" falls back to portrait, but four characters are
            ' still removed afterwards.
            If sLeft(stemp, 4) = "Port" Then
                optPortrait.Checked = True

            ElseIf sLeft(stemp, 4) = "Land" Then
                optLandscape.Checked = True
            Else
                optPortrait.Checked = True
            End If

            stemp = sRight(stemp, Len(stemp) - 4)

            sdetail = stemp

            which = InStr(sdetail, "|")
            lRow = 0


            ' Each record has the form heading~symbol~total~code~width|, as written by
            ' save_UDList. For "Family name~<~~1~1200|", column 1 gets the heading "Family name",
            ' "<" in row 2, an empty row 3, code "1" and width 1200. Text after the last "|" is
            ' ignored, and a layout with no records leaves grdList as setup_grdlist made it.
            Do While which > 0
                lRow = lRow + 1
                stemp = sLeft(sdetail, which - 1)
                ' Cols grows by one per record, so it ends as the number of records plus the fixed
                ' column 0.
                grdList.Cols = lRow + 1
                grdList.Cell(0, lRow).Text = "" & lRow
                c = InStr(stemp, "~")
                grdList.Cell(1, lRow).Text = sLeft(stemp, c - 1)
                stemp = sRight(stemp, Len(stemp) - c)
                c = InStr(stemp, "~")
                grdList.Cell(2, lRow).Text = sLeft(stemp, c - 1)
                stemp = sRight(stemp, Len(stemp) - c)
                c = InStr(stemp, "~")
                grdList.Cell(3, lRow).Text = sLeft(stemp, c - 1)
                stemp = sRight(stemp, Len(stemp) - c)

                c = InStr(stemp, "~")
                grdList.Cell(4, lRow).Text = sLeft(stemp, c - 1)

                ' The width is whatever follows the fourth "~"; Val turns a blank or non-numeric
                ' remainder into 0.
                grdList.Column(lRow).Width = Val(sRight(stemp, Len(stemp) - c))


                ' Drops the record just read, together with its "|", before searching for the next
                ' separator.
                sdetail = sRight(sdetail, Len(sdetail) - which)
                which = InStr(sdetail, "|")
            Loop
        End If
        bLoading = False
    End Sub

    ''' <summary>
    ''' Saving when the title box loses focus stores a rename. With an empty title, save_UDList only
    ''' shows its message.
    ''' </summary>
    Private Sub txtListtitle_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtListtitle.LostFocus
        save_UDList()
    End Sub
    ''' <summary>
    ''' Serialises the current layout and writes it to UDLists. When lUDListrec is above 0, the row
    ''' with that ID is updated. Otherwise a new row is inserted and its ID is then found by title.
    ''' </summary>
    Private Sub save_UDList()
        Dim sdetail As String
        Dim i As Integer


        If txtListtitle.Text = "" Then
            MsgBox("Please give your list a name")
            Exit Sub
        End If

        ' Builds the format that grdUDLists_Click reads. For a portrait list with columns Family
        ' name and Class (totalled), the result is "0PortFamily
        ' name~<~~1~1200|Class~<~Total~7~800|". Headings must not contain "~" or "|", because the
        ' reader splits on those characters.
        sdetail = "0"
        'orientation
        If optPortrait.Checked Then
            sdetail = sdetail & "Port"
        Else
            sdetail = sdetail & "Land"
        End If

        For i = 1 To grdList.Cols - 1

            sdetail = sdetail & grdList.Cell(1, i).Text & "~"
            sdetail = sdetail & grdList.Cell(2, i).Text & "~"
            sdetail = sdetail & grdList.Cell(3, i).Text & "~"
            sdetail = sdetail & grdList.Cell(4, i).Text & "~"
            sdetail = sdetail & grdList.Column(i).Width & "|"


        Next
        Dim TempWDA As WDABase
        If lUDListrec > 0 Then
            TempWDA = New WDABase
            With TempWDA
                ' The title and Details pass through twinapostrophes before being placed inside
                ' the quoted SQL literals; the ID is appended as a bare number.
                .SQL = "Update [UDLists] Set [Title] = '" & twinapostrophes(txtListtitle.Text) & "', [Details] = '" & twinapostrophes(sdetail) & "' where [ID] = " & lUDListrec
                .InitialiseCommand()
                .ExecuteStoredProcedure()
                .Dispose()
            End With

        Else
            'Insert new list
            TempWDA = New WDABase
            With TempWDA
                .SQL = "Insert into [UDLists] ([Title],[Details]) Values ('" & twinapostrophes(txtListtitle.Text) & "','" & twinapostrophes(sdetail) & "')"
                .InitialiseCommand()
                .ExecuteStoredProcedure()
                .Dispose()
            End With
        End If
        ' Called before the ID lookup below, which reads grdUDLists, so that lookup depends on
        ' this call listing the newly inserted row.
        load_udlists()

        ' A new list takes its ID from the grdUDLists row whose title equals the current one. The
        ' loop does not stop at the first match, so with duplicate titles the last matching row
        ' wins; with no match, lUDListrec keeps its old value.
        If lUDListrec <= 0 Then
            For i = 0 To grdUDLists.Rows - 1
                If grdUDLists.Cell(i, 1).Text = txtListtitle.Text Then
                    lUDListrec = Val(grdUDLists.Cell(i, 0).Text)
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' After confirmation, deletes the current list, then refreshes the saved-list grid and resets
    ''' the editor.
    ''' </summary>
    Private Sub cmdDeletelist_Click(sender As Object, e As System.EventArgs) Handles cmdDeletelist.Click
        Dim response As Integer
        If lUDListrec > -1 AndAlso txtListtitle.Text <> "" Then
            response = MsgBox("Delete the " & txtListtitle.Text & " list?", MsgBoxStyle.YesNo)
            If response = MsgBoxResult.Yes Then
                Dim TempWDA As WDABase
                TempWDA = New WDABase
                With TempWDA
                    .SQL = "Delete * from [UDLists] where [ID] = " & lUDListrec
                    .InitialiseCommand()
                    .ExecuteStoredProcedure()
                    .Dispose()
                End With
                load_udlists()
                ' Reset only after the DELETE has used the ID. A value of 0 makes the next
                ' save_UDList insert a new row instead of updating one.
                lUDListrec = 0
                txtListtitle.Text = ""
                Call setup_grdlist()


            End If
        End If
    End Sub

    ''' <summary>
    ''' Calls generate_UDList with 0 whenever lUDListrec is not below 0, which includes the 0 left
    ''' after a delete.
    ''' </summary>
    Private Sub cmdGenerate_Click(sender As Object, e As System.EventArgs) Handles cmdGenerate.Click
        If lUDListrec > -1 Then
            generate_UDList(0)
        End If


    End Sub

End Class
