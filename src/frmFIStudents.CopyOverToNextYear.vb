Imports System
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports fi.FI_Utils
Imports fi.SpreadSheet_Utils
Imports fi.Word_Utils
Imports fi.PDF_Utils
Imports fi.JW
Imports fi.PrintDialogSetup
Imports C1.C1PrintDocument
Imports System.Math
Imports Microsoft.VisualBasic


Partial Public Class frmFIStudents
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies one area from year iyear into year iyear + 1, replaces what that year held, stores
    ''' the result in sDetails and saves it to the student's record. Only iyear 7 to 12 with iArea 1
    ''' to 6 or 9 changes anything. Any other pair passes through the Select blocks and does
    ''' nothing, but only after the prompt below has run.
    ''' </summary>
    Private Sub copyover(ByVal iyear, ByVal iArea)
        ' A name that is empty or only spaces counts as no student selected. In that case nothing
        ' is prompted, copied or saved.
        If Trim(txtFamilyname.Text) <> "" Then
            ' msg is used only by the list branches. Each of them sets it to "" before joining the
            ' target's items, and the Qualities and Ideas branches never touch it.
            Dim msg As String
            ' det is the index for both loops in a list branch. For an empty list the range is 0
            ' To -1, so the loop body runs zero times and no item is read.
            Dim det As Integer
            ' The prompt appears only while j is False, and j becomes True whatever the answer.
            ' clear_student sets j and h back, so the question is asked once per student.
            If j = False Then
                ' ans is declared inside the If block, so it exists only while the prompt is
                ' handled and no answer is kept between clicks.
                Dim ans As Integer
                ' The prompt runs before iyear and iArea are checked. A call with a year or area
                ' that has no branch still shows it and still sets j.
                ans = MsgBox("This process will REPLACE exisiting entries in the following year." & Chr(13) & "Do you wish to proceed?", MsgBoxStyle.YesNo)
                ' Only a Yes answer changes h. A No answer leaves h as it was and does not set it
                ' to False.
                If ans = vbYes Then
                    ' Once h is True, later copy clicks for this student go ahead without asking,
                    ' because j is True by then and the prompt is skipped. One Yes therefore
                    ' covers every copy button until clear_student resets both flags.
                    h = True
                End If
                ' j is set even after a No. If h is not True, later clicks skip the prompt and
                ' then fail the h check without any message, so the user cannot confirm until j is
                ' cleared.
                j = True
            End If
            ' When h is not True, nothing is copied or saved and no message is shown.
            If h = True Then
                ' The target year is always iyear + 1, so year 12 copies into 13, which is the
                ' highest target here.
                Select Case iyear
                    ' Year 7 copies into year 8, using sDetails slots 70 to 78.
                    Case 7
                        ' The area numbers are 1 interests, 2 skills, 3 favourite subjects, 4 best
                        ' subjects, 5 qualities, 6 values and 9 ideas. Any other number matches no
                        ' case.
                        Select Case iArea
                            ' Area 1 of year 7 copies the year 7 interests list into the year 8
                            ' interests list. The result goes to slot 70, the first slot of the
                            ' year 8 block (70 + 9 * 0 + 0).
                            Case 1
                                ' Clearing first makes this a full replacement, not a merge, and
                                ' keeps the source's order and any duplicates. An empty source
                                ' list empties the target, sets the slot to "" and saves that, so
                                ' the target year's entries are wiped.
                                lstInterests8.Items.Clear()
                                ' Items are read by index from 0 to Count - 1, so they reach the
                                ' target in the same order as in the source list.
                                For det = 0 To lstInterests7.Items.Count - 1
                                    ' Each Add appends to the end of the target, which was just
                                    ' emptied, so after the loop the target holds exactly as many
                                    ' items as the source.
                                    lstInterests8.Items.Add(lstInterests7.Items(det))
                                Next det
                                ' msg is declared with no value, so it starts as Nothing. Without
                                ' this reset an empty target list would store Nothing in the slot
                                ' instead of "". Only one branch runs per call, so no text from
                                ' another area is carried in.
                                msg = ""
                                ' The string is built from the target list after the copy, so the
                                ' saved value matches what the target list now shows. Every item
                                ' is followed by "|", so the items "a", "b", "c" become "a|b|c|",
                                ' and an empty list gives "". The string does not mark where an
                                ' item that itself contains "|" begins or ends.
                                For det = 0 To lstInterests8.Items.Count - 1
                                    ' The & operator turns each item into its string form before
                                    ' the "|" is added, so the slot holds text, not the list's
                                    ' item objects.
                                    msg = msg & lstInterests8.Items(det) & "|"
                                Next det
                                ' Each target year has a block of nine sDetails slots starting at
                                ' 70 for year 8, so the slot is 70 + 9 * (target year - 8) +
                                ' (iArea - 1). For example, copying best subjects (area 4) from
                                ' year 9 into year 10 gives 70 + 18 + 3 = 91, which matches the
                                ' Case 9 branch below. Areas 7 and 8 would fall on offsets 6 and
                                ' 7, and this method never writes those slots.
                                sDetails(70) = msg
                                ' obj is declared inside the Case block, so each branch has its
                                ' own WDABase instance under the same name. It is created only
                                ' after the sDetails slot already holds the value to be written.
                                Dim obj As New WDABase()
                                ' save_student receives only the record and a list of field names,
                                ' not the new value. That is why the sDetails slot is filled
                                ' first. The field list always names [Family name] together with
                                ' the one field being copied into.
                                obj.save_student(lStudentrec, "[Family name],[Interests8]")
                                ' By the time save_student runs, the target control and sDetails
                                ' already hold the copied values. If the call throws, they stay
                                ' changed and Dispose is not reached.
                                obj.Dispose()
                            ' Area 2 copies skills. The slot is 70 + 9 * 0 + (2 - 1) = 71, and the
                            ' field is [Skills8].
                            Case 2
                                lstSkills8.Items.Clear()
                                For det = 0 To lstSkills7.Items.Count - 1
                                    lstSkills8.Items.Add(lstSkills7.Items(det))
                                Next det
                                msg = ""
                                For det = 0 To lstSkills8.Items.Count - 1
                                    msg = msg & lstSkills8.Items(det) & "|"
                                Next det
                                sDetails(71) = msg
                                Dim obj As New WDABase()
                                ' The field name ends in the target year, 8 here, the same suffix
                                ' as the target control. This holds for every branch, so the slot
                                ' block, the control and the field all name the same year.
                                obj.save_student(lStudentrec, "[Family name],[Skills8]")
                                obj.Dispose()
                            ' Area 3 copies favourite subjects into slot 70 + 2 = 72 and the field
                            ' [Favsubjects8].
                            Case 3
                                lstFavsubs8.Items.Clear()
                                For det = 0 To lstFavsubs7.Items.Count - 1
                                    lstFavsubs8.Items.Add(lstFavsubs7.Items(det))
                                Next det
                                msg = ""
                                For det = 0 To lstFavsubs8.Items.Count - 1
                                    msg = msg & lstFavsubs8.Items(det) & "|"
                                Next det
                                sDetails(72) = msg
                                Dim obj As New WDABase()
                                obj.save_student(lStudentrec, "[Family name],[Favsubjects8]")
                                obj.Dispose()
                            ' Area 4 copies best subjects into slot 70 + 3 = 73 and the field
                            ' [Bestsubjects8].
                            Case 4
                                lstBestsubs8.Items.Clear()
                                For det = 0 To lstBestsubs7.Items.Count - 1
                                    lstBestsubs8.Items.Add(lstBestsubs7.Items(det))
                                Next det
                                msg = ""
                                For det = 0 To lstBestsubs8.Items.Count - 1
                                    msg = msg & lstBestsubs8.Items(det) & "|"
                                Next det
                                sDetails(73) = msg
                                Dim obj As New WDABase()
                                obj.save_student(lStudentrec, "[Family name],[Bestsubjects8]")
                                obj.Dispose()
                            ' Area 5 is the first of the two text areas. Year 8 qualities go to
                            ' slot 70 + 4 = 74.
                            Case 5
                                ' Qualities and ideas are single text boxes. The whole text is
                                ' copied and stored as it is, with no "|" added.
                                txtQualities8.Text = txtQualities7.Text
                                ' The slot is read back from the target box after the assignment,
                                ' so it holds what the box now shows.
                                sDetails(74) = txtQualities8.Text
                                Dim obj As New WDABase()
                                obj.save_student(lStudentrec, "[Family name],[Qualities8]")
                                obj.Dispose()
                            ' Area 6 is the last list area. Year 8 values go to slot 70 + 5 = 75,
                            ' the slot just before the two that are skipped in this block.
                            Case 6
                                lstValues8.Items.Clear()
                                For det = 0 To lstValues7.Items.Count - 1
                                    lstValues8.Items.Add(lstValues7.Items(det))
                                Next det
                                msg = ""
                                For det = 0 To lstValues8.Items.Count - 1
                                    msg = msg & lstValues8.Items(det) & "|"
                                Next det
                                sDetails(75) = msg
                                Dim obj As New WDABase()
                                obj.save_student(lStudentrec, "[Family name],[Values8]")
                                obj.Dispose()
                            ' Area 9 is chosen by the buttons whose names end in 9, such as
                            ' cmdCopyx79, which calls copyover(7, 9).
                            Case 9
                                ' This stores the text in slot 78, offset 8 within the year 8
                                ' block, and skips slots 76 and 77.
                                txtIdeas8.Text = txtIdeas7.Text
                                sDetails(78) = txtIdeas8.Text
                                Dim obj As New WDABase()
                                obj.save_student(lStudentrec, "[Family name],[Ideas8]")
                                obj.Dispose()

                        End Select

                    ' Year 8 copies into year 9, using sDetails slots 79 to 87.
                    Case 8
                        ' The inner Select has the same shape in each year. Only the control
                        ' suffixes, the slot block and the field suffix change, so a change to one
                        ' year's branch has to be repeated in all six.
                        Select Case iArea
                            ' Year 9 interests go to slot 70 + 9 * (9 - 8) + 0 = 79, the base of
                            ' the year 9 block.
                            Case 1
                                lstInterests9.Items.Clear()
                                ' lstInterests8 is the source here but was the target in the year
                                ' 7 branch. So running 7 to 8 and then 8 to 9 carries the year 7
                                ' interests through to year 9.
                                For det = 0 To lstInterests8.Items.Count - 1
                                    lstInterests9.Items.Add(lstInterests8.Items(det))
                                Next det
                                msg = ""
                                For det = 0 To lstInterests9.Items.Count - 1
                                    msg = msg & lstInterests9.Items(det) & "|"
                                Next det
                                sDetails(79) = msg
                                Dim obj As New WDABase()
                                obj.save_student(lStudentrec, "[Family name],[Interests9]")
                                obj.Dispose()
                            ' Skills for year 9 go to slot 79 + 1 = 80.
                            Case 2
                                lstSkills9.Items.Clear()
                                For det = 0 To lstSkills8.Items.Count - 1
                                    lstSkills9.Items.Add(lstSkills8.Items(det))
                                Next det
                                msg = ""
                                For det = 0 To lstSkills9.Items.Count - 1
                                    msg = msg & lstSkills9.Items(det) & "|"
                                Next det
                                sDetails(80) = msg
                                Dim obj As New WDABase()
                                obj.save_student(lStudentrec, "[Family name],[Skills9]")
                                obj.Dispose()
                            ' Favourite subjects for year 9 go to slot 79 + 2 = 81.
                            Case 3
                                lstFavsubs9.Items.Clear()
                                For det = 0 To lstFavsubs8.Items.Count - 1
                                    lstFavsubs9.Items.Add(lstFavsubs8.Items(det))
                                Next det
                                msg = ""
                                For det = 0 To lstFavsubs9.Items.Count - 1
                                    msg = msg & lstFavsubs9.Items(det) & "|"
                                Next det
                                sDetails(81) = msg
                                Dim obj As New WDABase()
                                obj.save_student(lStudentrec, "[Family name],[Favsubjects9]")
                                obj.Dispose()
                            ' Best subjects for year 9 go to slot 79 + 3 = 82.
                            Case 4
                                lstBestsubs9.Items.Clear()
                                For det = 0 To lstBestsubs8.Items.Count - 1
                                    lstBestsubs9.Items.Add(lstBestsubs8.Items(det))
                                Next det
                                msg = ""
                                For det = 0 To lstBestsubs9.Items.Count - 1
                                    msg = msg & lstBestsubs9.Items(det) & "|"
                                Next det
                                sDetails(82) = msg
                                Dim obj As New WDABase()
                                obj.save_student(lStudentrec, "[Family name],[Bestsubjects9]")
                                obj.Dispose()
                            ' Year 9 qualities are copied as whole text into slot 79 + 4 = 83.
                            Case 5
                                txtQualities9.Text = txtQualities8.Text
                                sDetails(83) = txtQualities9.Text
                                Dim obj As New WDABase()
                                obj.save_student(lStudentrec, "[Family name],[Qualities9]")
                                obj.Dispose()
                            ' Year 9 values go to slot 79 + 5 = 84. Slots 85 and 86 are left
                            ' unchanged.
                            Case 6
                                lstValues9.Items.Clear()
                                For det = 0 To lstValues8.Items.Count - 1
                                    lstValues9.Items.Add(lstValues8.Items(det))
                                Next det
                                msg = ""
                                For det = 0 To lstValues9.Items.Count - 1
                                    msg = msg & lstValues9.Items(det) & "|"
                                Next det
                                sDetails(84) = msg
                                Dim obj As New WDABase()
                                obj.save_student(lStudentrec, "[Family name],[Values9]")
                                obj.Dispose()
                            Case 9
                                ' Ideas for year 9 are stored in slot 87, the last slot of the 79
                                ' to 87 block.
                                txtIdeas9.Text = txtIdeas8.Text
                                sDetails(87) = txtIdeas9.Text
                                Dim obj As New WDABase()
                                obj.save_student(lStudentrec, "[Family name],[Ideas9]")
                                obj.Dispose()
                        End Select

                    ' Year 9 copies into year 10, using sDetails slots 88 to 96.
                    Case 9
                        ' With iyear 9 the target is year 10, so the block base is 70 + 9 * 2 = 88
                        ' and the fields end in 10.
                        Select Case iArea
                            ' Year 10 interests go to slot 88 and the field [Interests10].
                            Case 1
                                lstInterests10.Items.Clear()
                                For det = 0 To lstInterests9.Items.Count - 1
                                    lstInterests10.Items.Add(lstInterests9.Items(det))
                                Next det
                                msg = ""
                                For det = 0 To lstInterests10.Items.Count - 1
                                    msg = msg & lstInterests10.Items(det) & "|"
                                Next det
                                sDetails(88) = msg
                                Dim obj As New WDABase()
                                obj.save_student(lStudentrec, "[Family name],[Interests10]")
                                obj.Dispose()
                            ' Year 10 skills go to slot 88 + 1 = 89.
                            Case 2
                                lstSkills10.Items.Clear()
                                For det = 0 To lstSkills9.Items.Count - 1
                                    lstSkills10.Items.Add(lstSkills9.Items(det))
                                Next det
                                msg = ""
                                For det = 0 To lstSkills10.Items.Count - 1
                                    msg = msg & lstSkills10.Items(det) & "|"
                                Next det
                                sDetails(89) = msg
                                Dim obj As New WDABase()
                                obj.save_student(lStudentrec, "[Family name],[Skills10]")
                                obj.Dispose()
                            ' Year 10 favourite subjects go to slot 88 + 2 = 90.
                            Case 3
                                lstFavsubs10.Items.Clear()
                                For det = 0 To lstFavsubs9.Items.Count - 1
                                    lstFavsubs10.Items.Add(lstFavsubs9.Items(det))
                                Next det
                                msg = ""
                                For det = 0 To lstFavsubs10.Items.Count - 1
                                    msg = msg & lstFavsubs10.Items(det) & "|"
                                Next det
                                sDetails(90) = msg
                                Dim obj As New WDABase()
                                obj.save_student(lStudentrec, "[Family name],[Favsubjects10]")
                                obj.Dispose()
                            ' This is the branch worked through in the slot formula: area 4 from
                            ' year 9 lands in slot 88 + 3 = 91.
                            Case 4
                                lstBestsubs10.Items.Clear()
                                For det = 0 To lstBestsubs9.Items.Count - 1
                                    lstBestsubs10.Items.Add(lstBestsubs9.Items(det))
                                Next det
                                msg = ""
                                For det = 0 To lstBestsubs10.Items.Count - 1
                                    msg = msg & lstBestsubs10.Items(det) & "|"
                                Next det
                                sDetails(91) = msg
                                Dim obj As New WDABase()
                                obj.save_student(lStudentrec, "[Family name],[Bestsubjects10]")
                                obj.Dispose()
                            ' Year 10 qualities go to slot 88 + 4 = 92 as plain text, with no "|"
                            ' added.
                            Case 5
                                txtQualities10.Text = txtQualities9.Text
                                sDetails(92) = txtQualities10.Text
                                Dim obj As New WDABase()
                                obj.save_student(lStudentrec, "[Family name],[Qualities10]")
                                obj.Dispose()
                            ' Year 10 values go to slot 88 + 5 = 93. Slots 94 and 95 are left
                            ' unchanged.
                            Case 6
                                lstValues10.Items.Clear()
                                For det = 0 To lstValues9.Items.Count - 1
                                    lstValues10.Items.Add(lstValues9.Items(det))
                                Next det
                                msg = ""
                                For det = 0 To lstValues10.Items.Count - 1
                                    msg = msg & lstValues10.Items(det) & "|"
                                Next det
                                sDetails(93) = msg
                                Dim obj As New WDABase()
                                obj.save_student(lStudentrec, "[Family name],[Values10]")
                                obj.Dispose()
                            Case 9
                                ' Ideas for year 10 are stored in slot 96, the last slot of the 88
                                ' to 96 block.
                                txtIdeas10.Text = txtIdeas9.Text
                                sDetails(96) = txtIdeas10.Text
                                Dim obj As New WDABase()
                                obj.save_student(lStudentrec, "[Family name],[Ideas10]")
                                obj.Dispose()

                        End Select
                    ' Year 10 copies into year 11, using sDetails slots 97 to 105.
                    Case 10
                        ' With iyear 10 the target is year 11, so the block base is 70 + 9 * 3 =
                        ' 97.
                        Select Case iArea
                            ' Year 11 interests go to slot 97 and the field [Interests11].
                            Case 1
                                lstInterests11.Items.Clear()
                                For det = 0 To lstInterests10.Items.Count - 1
                                    lstInterests11.Items.Add(lstInterests10.Items(det))
                                Next det
                                msg = ""
                                For det = 0 To lstInterests11.Items.Count - 1
                                    msg = msg & lstInterests11.Items(det) & "|"
                                Next det
                                sDetails(97) = msg
                                Dim obj As New WDABase()
                                obj.save_student(lStudentrec, "[Family name],[Interests11]")
                                obj.Dispose()
                            ' Year 11 skills go to slot 97 + 1 = 98.
                            Case 2
                                lstSkills11.Items.Clear()
                                For det = 0 To lstSkills10.Items.Count - 1
                                    lstSkills11.Items.Add(lstSkills10.Items(det))
                                Next det
                                msg = ""
                                For det = 0 To lstSkills11.Items.Count - 1
                                    msg = msg & lstSkills11.Items(det) & "|"
                                Next det
                                sDetails(98) = msg
                                Dim obj As New WDABase()
                                obj.save_student(lStudentrec, "[Family name],[Skills11]")
                                obj.Dispose()
                            ' Year 11 favourite subjects go to slot 97 + 2 = 99.
                            Case 3
                                lstFavsubs11.Items.Clear()
                                For det = 0 To lstFavsubs10.Items.Count - 1
                                    lstFavsubs11.Items.Add(lstFavsubs10.Items(det))
                                Next det
                                msg = ""
                                For det = 0 To lstFavsubs11.Items.Count - 1
                                    msg = msg & lstFavsubs11.Items(det) & "|"
                                Next det
                                sDetails(99) = msg
                                Dim obj As New WDABase()
                                obj.save_student(lStudentrec, "[Family name],[Favsubjects11]")
                                obj.Dispose()
                            ' Year 11 best subjects go to slot 97 + 3 = 100. From this block on
                            ' the slot numbers pass 99, and the year 12 branch reaches 123, so
                            ' sDetails needs an upper bound of at least 123.
                            Case 4
                                lstBestsubs11.Items.Clear()
                                For det = 0 To lstBestsubs10.Items.Count - 1
                                    lstBestsubs11.Items.Add(lstBestsubs10.Items(det))
                                Next det
                                msg = ""
                                For det = 0 To lstBestsubs11.Items.Count - 1
                                    msg = msg & lstBestsubs11.Items(det) & "|"
                                Next det
                                sDetails(100) = msg
                                Dim obj As New WDABase()
                                obj.save_student(lStudentrec, "[Family name],[Bestsubjects11]")
                                obj.Dispose()
                            ' Year 11 qualities go to slot 97 + 4 = 101.
                            Case 5
                                txtQualities11.Text = txtQualities10.Text
                                sDetails(101) = txtQualities11.Text
                                Dim obj As New WDABase()
                                obj.save_student(lStudentrec, "[Family name],[Qualities11]")
                                obj.Dispose()
                            ' Year 11 values go to slot 97 + 5 = 102. Slots 103 and 104 are left
                            ' unchanged.
                            Case 6
                                lstValues11.Items.Clear()
                                For det = 0 To lstValues10.Items.Count - 1
                                    lstValues11.Items.Add(lstValues10.Items(det))
                                Next det
                                msg = ""
                                For det = 0 To lstValues11.Items.Count - 1
                                    msg = msg & lstValues11.Items(det) & "|"
                                Next det
                                sDetails(102) = msg
                                Dim obj As New WDABase()
                                obj.save_student(lStudentrec, "[Family name],[Values11]")
                                obj.Dispose()
                            Case 9
                                ' Ideas for year 11 are stored in slot 105, the last slot of the
                                ' 97 to 105 block.
                                txtIdeas11.Text = txtIdeas10.Text
                                sDetails(105) = txtIdeas11.Text
                                Dim obj As New WDABase()
                                obj.save_student(lStudentrec, "[Family name],[Ideas11]")
                                obj.Dispose()

                        End Select
                    ' Year 11 copies into year 12, using sDetails slots 106 to 114.
                    Case 11
                        ' With iyear 11 the target is year 12, so the block base is 70 + 9 * 4 =
                        ' 106.
                        Select Case iArea
                            ' Year 12 interests go to slot 106 and the field [Interests12].
                            Case 1
                                lstInterests12.Items.Clear()
                                For det = 0 To lstInterests11.Items.Count - 1
                                    lstInterests12.Items.Add(lstInterests11.Items(det))
                                Next det
                                msg = ""
                                For det = 0 To lstInterests12.Items.Count - 1
                                    msg = msg & lstInterests12.Items(det) & "|"
                                Next det
                                sDetails(106) = msg
                                Dim obj As New WDABase()
                                obj.save_student(lStudentrec, "[Family name],[Interests12]")
                                obj.Dispose()
                            ' Year 12 skills go to slot 106 + 1 = 107.
                            Case 2
                                lstSkills12.Items.Clear()
                                For det = 0 To lstSkills11.Items.Count - 1
                                    lstSkills12.Items.Add(lstSkills11.Items(det))
                                Next det
                                msg = ""
                                For det = 0 To lstSkills12.Items.Count - 1
                                    msg = msg & lstSkills12.Items(det) & "|"
                                Next det
                                sDetails(107) = msg
                                Dim obj As New WDABase()
                                obj.save_student(lStudentrec, "[Family name],[Skills12]")
                                obj.Dispose()
                            ' Year 12 favourite subjects go to slot 106 + 2 = 108.
                            Case 3
                                lstFavsubs12.Items.Clear()
                                For det = 0 To lstFavsubs11.Items.Count - 1
                                    lstFavsubs12.Items.Add(lstFavsubs11.Items(det))
                                Next det
                                msg = ""
                                For det = 0 To lstFavsubs12.Items.Count - 1
                                    msg = msg & lstFavsubs12.Items(det) & "|"
                                Next det
                                sDetails(108) = msg
                                Dim obj As New WDABase()
                                obj.save_student(lStudentrec, "[Family name],[Favsubjects12]")
                                obj.Dispose()
                            ' Year 12 best subjects go to slot 106 + 3 = 109.
                            Case 4
                                lstBestsubs12.Items.Clear()
                                For det = 0 To lstBestsubs11.Items.Count - 1
                                    lstBestsubs12.Items.Add(lstBestsubs11.Items(det))
                                Next det
                                msg = ""
                                For det = 0 To lstBestsubs12.Items.Count - 1
                                    msg = msg & lstBestsubs12.Items(det) & "|"
                                Next det
                                sDetails(109) = msg
                                Dim obj As New WDABase()
                                obj.save_student(lStudentrec, "[Family name],[Bestsubjects12]")
                                obj.Dispose()
                            ' Year 12 qualities go to slot 106 + 4 = 110.
                            Case 5
                                txtQualities12.Text = txtQualities11.Text
                                sDetails(110) = txtQualities12.Text
                                Dim obj As New WDABase()
                                obj.save_student(lStudentrec, "[Family name],[Qualities12]")
                                obj.Dispose()
                            ' Year 12 values go to slot 106 + 5 = 111. Slots 112 and 113 are left
                            ' unchanged.
                            Case 6
                                lstValues12.Items.Clear()
                                For det = 0 To lstValues11.Items.Count - 1
                                    lstValues12.Items.Add(lstValues11.Items(det))
                                Next det
                                msg = ""
                                For det = 0 To lstValues12.Items.Count - 1
                                    msg = msg & lstValues12.Items(det) & "|"
                                Next det
                                sDetails(111) = msg
                                Dim obj As New WDABase()
                                obj.save_student(lStudentrec, "[Family name],[Values12]")
                                obj.Dispose()
                            Case 9
                                ' Ideas for year 12 are stored in slot 114, the last slot of the
                                ' 106 to 114 block.
                                txtIdeas12.Text = txtIdeas11.Text
                                sDetails(114) = txtIdeas12.Text
                                Dim obj As New WDABase()
                                obj.save_student(lStudentrec, "[Family name],[Ideas12]")
                                obj.Dispose()

                        End Select
                    ' Year 12 copies into year 13, using sDetails slots 115 to 123.
                    Case 12
                        ' With iyear 12 the target is year 13, so the block base is 70 + 9 * 5 =
                        ' 115. This block holds the highest slots this method writes.
                        Select Case iArea
                            ' Year 13 interests go to slot 115 and the field [Interests13].
                            Case 1
                                lstInterests13.Items.Clear()
                                For det = 0 To lstInterests12.Items.Count - 1
                                    lstInterests13.Items.Add(lstInterests12.Items(det))
                                Next det
                                msg = ""
                                For det = 0 To lstInterests13.Items.Count - 1
                                    msg = msg & lstInterests13.Items(det) & "|"
                                Next det
                                sDetails(115) = msg
                                Dim obj As New WDABase()
                                obj.save_student(lStudentrec, "[Family name],[Interests13]")
                                obj.Dispose()
                            ' Year 13 skills go to slot 115 + 1 = 116.
                            Case 2
                                lstSkills13.Items.Clear()
                                For det = 0 To lstSkills12.Items.Count - 1
                                    lstSkills13.Items.Add(lstSkills12.Items(det))
                                Next det
                                msg = ""
                                For det = 0 To lstSkills13.Items.Count - 1
                                    msg = msg & lstSkills13.Items(det) & "|"
                                Next det
                                sDetails(116) = msg
                                Dim obj As New WDABase()
                                obj.save_student(lStudentrec, "[Family name],[Skills13]")
                                obj.Dispose()
                            ' Year 13 favourite subjects go to slot 115 + 2 = 117.
                            Case 3
                                lstFavsubs13.Items.Clear()
                                For det = 0 To lstFavsubs12.Items.Count - 1
                                    lstFavsubs13.Items.Add(lstFavsubs12.Items(det))
                                Next det
                                msg = ""
                                For det = 0 To lstFavsubs13.Items.Count - 1
                                    msg = msg & lstFavsubs13.Items(det) & "|"
                                Next det
                                sDetails(117) = msg
                                Dim obj As New WDABase()
                                obj.save_student(lStudentrec, "[Family name],[Favsubjects13]")
                                obj.Dispose()
                            ' Year 13 best subjects go to slot 115 + 3 = 118.
                            Case 4
                                lstBestsubs13.Items.Clear()
                                For det = 0 To lstBestsubs12.Items.Count - 1
                                    lstBestsubs13.Items.Add(lstBestsubs12.Items(det))
                                Next det
                                msg = ""
                                For det = 0 To lstBestsubs13.Items.Count - 1
                                    msg = msg & lstBestsubs13.Items(det) & "|"
                                Next det
                                sDetails(118) = msg
                                Dim obj As New WDABase()
                                obj.save_student(lStudentrec, "[Family name],[Bestsubjects13]")
                                obj.Dispose()
                            ' Year 13 qualities go to slot 115 + 4 = 119.
                            Case 5
                                txtQualities13.Text = txtQualities12.Text
                                sDetails(119) = txtQualities13.Text
                                Dim obj As New WDABase()
                                obj.save_student(lStudentrec, "[Family name],[Qualities13]")
                                obj.Dispose()
                            ' Year 13 values go to slot 115 + 5 = 120. Slots 121 and 122 are left
                            ' unchanged.
                            Case 6
                                ' VB names ignore case, so this lowercase spelling still refers to
                                ' the target values list for year 13.
                                lstvalues13.Items.Clear()
                                ' The source is lstValues12, the list that the year 11 values
                                ' branch fills as its target.
                                For det = 0 To lstValues12.Items.Count - 1
                                    lstvalues13.Items.Add(lstValues12.Items(det))
                                Next det
                                msg = ""
                                For det = 0 To lstvalues13.Items.Count - 1
                                    msg = msg & lstvalues13.Items(det) & "|"
                                Next det
                                ' The slot is built from the target list after the copy, using the
                                ' same spelling as the Clear and Add calls above.
                                sDetails(120) = msg
                                Dim obj As New WDABase()
                                obj.save_student(lStudentrec, "[Family name],[Values13]")
                                obj.Dispose()
                            Case 9
                                ' Ideas for year 13 are stored in slot 123, the last slot of the
                                ' 115 to 123 block.
                                txtIdeas13.Text = txtIdeas12.Text
                                sDetails(123) = txtIdeas13.Text
                                Dim obj As New WDABase()
                                obj.save_student(lStudentrec, "[Family name],[Ideas13]")
                                ' Dispose runs only after save_student returns. Each later copy
                                ' click creates its own WDABase instance, so nothing is held
                                ' between calls.
                                obj.Dispose()

                        End Select

                End Select
            End If 'ans=yes

        Else

            ' This is reached only when the family name is blank. The prompt flags are left
            ' untouched, so the next call with a student selected can still ask.
            MsgBox("You have not yet selected a student")

        End If

    End Sub

End Class
