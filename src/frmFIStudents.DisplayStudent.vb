' Loads one student row, chosen by lStudentrec, and copies it into the form's text boxes, lists,
' photo box and the sDetails array, then calls the other display_ routines to fill their sections
' and enables the section buttons. Columns are read by position from a Select *, so the table's
' column order decides which field lands where, and each value is prefixed with "" so null columns
' become empty strings. The photo comes from a stored path or, when none is stored, from a file
' name built from the PhotoDir and PhotoFormat defaults, and a file found that way is saved back
' to the record. The sensitive-notes column is split into per-author entries so the current user
' sees only their own note. When no row matches, the form keeps whatever it showed before.
Imports System.Data.SqlClient
Imports C1.C1PrintDocument

Partial Public Class frmFIStudents
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the row for lStudentrec over its own WDABase connection and fills the form from it.
    ''' There is no Catch, so any failure while reading or loading goes to the caller, but only
    ''' after the Finally block has disposed the connection and cleared bLoading.
    ''' </summary>
    Private Sub display_student()

        ' Reused as a 1-based InStr position, first of each "~" and then of the "|" inside the
        ' entry just cut off.
        Dim i As Integer
        Dim rsStudent As DataTable
        ' Created with its declaration and disposed in the Finally block; the photo save below
        ' uses a separate WDABase in oDB.
        Dim daStudent As New WDABase
        ' sTemp1 holds the stored photo path, then the photo folder, then the still unparsed rest
        ' of the sensitive-notes text; sTemp holds the photo format and then one cut-off entry.
        Dim sTemp, sTemp1 As String
        Dim oDB As WDABase
        ' Holds the picture box's previous image so it can be disposed only after the new one is
        ' in place.
        Dim oOldImage As Image

        ' Stays set while controls are filled by code, and is cleared when filling ends,
        ' whether or not a row matched.
        Me.bLoading = True

        Try
        ' Opened inside the Try so the Finally still disposes daStudent when opening fails.
        daStudent.OpenConnection()

        ' Select * means every column below is addressed by position, so the row must have at
        ' least 152 columns (index 151 is the highest read), and reordering the table's columns
        ' would shift every field.
        daStudent.SQL = "Select * from [Students] WHERE [ID] = " & Me.lStudentrec
        daStudent.InitialiseCommand()
        daStudent.InitialiseDataAdapter()
        rsStudent = New DataTable
        ' The DataTable is new for this call; only Rows(0) is read, so any further matching rows
        ' are ignored.
        daStudent.FillDataTable(rsStudent)

        ' With no match nothing below runs: controls, sDetails and button states keep what the
        ' previous student left, and only the Finally block runs.
        If rsStudent.Rows.Count > 0 Then

            '' STUDENT INFORMATION SECTION '''
            Me.txtFamilyname.Text = "" & rsStudent.Rows(0).Item(1)

            ' Each value is concatenated onto "" so a DBNull column becomes an empty string
            ' instead of raising an error when assigned to Text.
            Me.txtFirstnames.Text = "" & rsStudent.Rows(0).Item(2)
            Me.txtPreferredname.Text = "" & rsStudent.Rows(0).Item(3)

            ' Built from the preferred name, not the first names, and reused in the heading
            ' lblYeartop gets at the end.
            Me.sStudentname = Me.txtPreferredname.Text & " " & Me.txtFamilyname.Text

            Me.txtNSID.Text = "" & rsStudent.Rows(0).Item(5)
            Me.txtYear.Text = "" & rsStudent.Rows(0).Item(6)
            Me.txtClass.Text = "" & rsStudent.Rows(0).Item(7)
            ' txtGroup comes from column 150, well away from the other identity columns 1 to 9.
            Me.txtGroup.Text = "" & rsStudent.Rows(0).Item(150)

            ' Both the short and long spellings map to one display value; anything else, including
            ' an empty or null column, shows Unknown, so "F" gives Female and "X" gives Unknown.
            Select Case "" & rsStudent.Rows(0).Item(8)
                Case "M", "Male"
                    Me.cmbGender.Text = "Male"
                Case "F", "Female"
                    Me.cmbGender.Text = "Female"
                Case Else
                    Me.cmbGender.Text = "Unknown"
            End Select
            Me.txtDOB.Text = "" & rsStudent.Rows(0).Item(9)
            ' An empty or null column shows Unknown rather than a blank box.
            If ("" & rsStudent.Rows(0).Item(10)) = "" Then
                Me.cmbEthnicity.Text = "Unknown"
            Else
                Me.cmbEthnicity.Text = "" & rsStudent.Rows(0).Item(10)
            End If

            Me.txtAddress1.Text = "" & rsStudent.Rows(0).Item(13)
            Me.txtAddress2.Text = "" & rsStudent.Rows(0).Item(14)
            Me.txtAddress3.Text = "" & rsStudent.Rows(0).Item(15)
            Me.txtAddress4.Text = "" & rsStudent.Rows(0).Item(16)
            Me.txtPostcode.Text = "" & rsStudent.Rows(0).Item(17)

            Me.txtHomephone.Text = "" & rsStudent.Rows(0).Item(18)
            Me.txtCellphone.Text = "" & rsStudent.Rows(0).Item(19)
            Me.txtEmail.Text = "" & rsStudent.Rows(0).Item(20)
            Me.txtLogon.Text = "" & rsStudent.Rows(0).Item(11)
            ' The stored text stays in lblPassword as read, and only the text box gets the
            ' decode_password result; decode_password is not called for an empty value.
            Me.lblPassword.Text = "" & rsStudent.Rows(0).Item(12)
            If Me.lblPassword.Text <> "" Then
                Me.txtPassword.Text = decode_password(Me.lblPassword.Text)
            Else
                Me.txtPassword.Text = ""
            End If

            ' The same column 4 value is used again below to build the SMS-number photo names.
            Me.lblSMSNumber.Text = "" & rsStudent.Rows(0).Item(4)
            Me.rtbGeneralNotes.Text = "" & rsStudent.Rows(0).Item(30)
            ' rtbSensitive receives column 30 only for now; the sensitive-notes parsing below
            ' replaces it with the current user's own note.
            Me.rtbSensitive.Text = "" & rsStudent.Rows(0).Item(30)

            Me.txtMailto.Text = "" & rsStudent.Rows(0).Item(21)

            Me.txtCG1Name.Text = "" & rsStudent.Rows(0).Item(106)
            Me.txtCG1Add1.Text = "" & rsStudent.Rows(0).Item(107)
            Me.txtCG1Add2.Text = "" & rsStudent.Rows(0).Item(108)
            Me.txtCG1Add3.Text = "" & rsStudent.Rows(0).Item(109)
            Me.txtCG1Add4.Text = "" & rsStudent.Rows(0).Item(110)
            ' Caregiver phone and email columns 22 to 29 sit apart from the name and address
            ' columns 106 to 115 and the relationship columns 146 and 147.
            Me.txtCG1Hphone.Text = "" & rsStudent.Rows(0).Item(22)
            Me.txtCG1Wphone.Text = "" & rsStudent.Rows(0).Item(23)
            Me.txtCG1Cphone.Text = "" & rsStudent.Rows(0).Item(24)
            Me.txtCG1Email.Text = "" & rsStudent.Rows(0).Item(25)
            Me.txtCG1Relationship.Text = "" & rsStudent.Rows(0).Item(146)

            Me.txtCG2Name.Text = "" & rsStudent.Rows(0).Item(111)
            Me.txtCG2Add1.Text = "" & rsStudent.Rows(0).Item(112)
            Me.txtCG2Add2.Text = "" & rsStudent.Rows(0).Item(113)
            Me.txtCG2Add3.Text = "" & rsStudent.Rows(0).Item(114)
            Me.txtCG2Add4.Text = "" & rsStudent.Rows(0).Item(115)
            Me.txtCG2Hphone.Text = "" & rsStudent.Rows(0).Item(26)
            Me.txtCG2Wphone.Text = "" & rsStudent.Rows(0).Item(27)
            Me.txtCG2Cphone.Text = "" & rsStudent.Rows(0).Item(28)
            Me.txtCG2Email.Text = "" & rsStudent.Rows(0).Item(29)
            Me.txtCG2Relationship.Text = "" & rsStudent.Rows(0).Item(147)

            ' Each year block reads five list columns at the same relative offsets; years 7 to 13
            ' start nine columns apart (31, 40, 49 … 85), so year 9 interests come from 31 + 2 × 9
            ' = 49, while year 14 starts at column 131.
            Me.fill_list(Me.lstInterests7, "" & rsStudent.Rows(0).Item(31))
            Me.fill_list(Me.lstSkills7, "" & rsStudent.Rows(0).Item(32))
            Me.fill_list(Me.lstFavsubs7, "" & rsStudent.Rows(0).Item(33))
            Me.fill_list(Me.lstBestsubs7, "" & rsStudent.Rows(0).Item(34))
            Me.fill_list(Me.lstValues7, "" & rsStudent.Rows(0).Item(36))

            Me.fill_list(Me.lstInterests8, "" & rsStudent.Rows(0).Item(40))
            Me.fill_list(Me.lstSkills8, "" & rsStudent.Rows(0).Item(41))
            Me.fill_list(Me.lstFavsubs8, "" & rsStudent.Rows(0).Item(42))
            Me.fill_list(Me.lstBestsubs8, "" & rsStudent.Rows(0).Item(43))
            Me.fill_list(Me.lstValues8, "" & rsStudent.Rows(0).Item(45))

            Me.fill_list(Me.lstInterests9, "" & rsStudent.Rows(0).Item(49))
            Me.fill_list(Me.lstSkills9, "" & rsStudent.Rows(0).Item(50))
            Me.fill_list(Me.lstFavsubs9, "" & rsStudent.Rows(0).Item(51))
            Me.fill_list(Me.lstBestsubs9, "" & rsStudent.Rows(0).Item(52))
            Me.fill_list(Me.lstValues9, "" & rsStudent.Rows(0).Item(54))

            Me.fill_list(Me.lstInterests10, "" & rsStudent.Rows(0).Item(58))
            Me.fill_list(Me.lstSkills10, "" & rsStudent.Rows(0).Item(59))
            Me.fill_list(Me.lstFavsubs10, "" & rsStudent.Rows(0).Item(60))
            Me.fill_list(Me.lstBestsubs10, "" & rsStudent.Rows(0).Item(61))
            Me.fill_list(Me.lstValues10, "" & rsStudent.Rows(0).Item(63))

            Me.fill_list(Me.lstInterests11, "" & rsStudent.Rows(0).Item(67))
            Me.fill_list(Me.lstSkills11, "" & rsStudent.Rows(0).Item(68))
            Me.fill_list(Me.lstFavsubs11, "" & rsStudent.Rows(0).Item(69))
            Me.fill_list(Me.lstBestsubs11, "" & rsStudent.Rows(0).Item(70))
            Me.fill_list(Me.lstValues11, "" & rsStudent.Rows(0).Item(72))

            Me.fill_list(Me.lstInterests12, "" & rsStudent.Rows(0).Item(76))
            Me.fill_list(Me.lstSkills12, "" & rsStudent.Rows(0).Item(77))
            Me.fill_list(Me.lstFavsubs12, "" & rsStudent.Rows(0).Item(78))
            Me.fill_list(Me.lstBestsubs12, "" & rsStudent.Rows(0).Item(79))
            Me.fill_list(Me.lstValues12, "" & rsStudent.Rows(0).Item(81))

            Me.fill_list(Me.lstInterests13, "" & rsStudent.Rows(0).Item(85))
            Me.fill_list(Me.lstSkills13, "" & rsStudent.Rows(0).Item(86))
            Me.fill_list(Me.lstFavsubs13, "" & rsStudent.Rows(0).Item(87))
            Me.fill_list(Me.lstBestsubs13, "" & rsStudent.Rows(0).Item(88))
            Me.fill_list(Me.lstvalues13, "" & rsStudent.Rows(0).Item(90))

            Me.fill_list(Me.lstInterests14, "" & rsStudent.Rows(0).Item(131))
            Me.fill_list(Me.lstSkills14, "" & rsStudent.Rows(0).Item(132))
            Me.fill_list(Me.lstFavsubs14, "" & rsStudent.Rows(0).Item(133))
            Me.fill_list(Me.lstBestsubs14, "" & rsStudent.Rows(0).Item(134))
            Me.fill_list(Me.lstValues14, "" & rsStudent.Rows(0).Item(136))

            ' Each year's values column (36, 45 … 136) was passed to fill_list above and is also
            ' assigned to the same list's Text here, after the list has been filled.
            Me.txtQualities7.Text = "" & rsStudent.Rows(0).Item(35)
            Me.lstValues7.Text = "" & rsStudent.Rows(0).Item(36)
            Me.txtIdeas7.Text = "" & rsStudent.Rows(0).Item(39)

            Me.txtQualities8.Text = "" & rsStudent.Rows(0).Item(44)
            Me.lstValues8.Text = "" & rsStudent.Rows(0).Item(45)
            Me.txtIdeas8.Text = "" & rsStudent.Rows(0).Item(48)

            Me.txtQualities9.Text = "" & rsStudent.Rows(0).Item(53)
            Me.lstValues9.Text = "" & rsStudent.Rows(0).Item(54)
            Me.txtIdeas9.Text = "" & rsStudent.Rows(0).Item(57)

            Me.txtQualities10.Text = "" & rsStudent.Rows(0).Item(62)
            Me.lstValues10.Text = "" & rsStudent.Rows(0).Item(63)
            Me.txtIdeas10.Text = "" & rsStudent.Rows(0).Item(66)

            Me.txtQualities11.Text = "" & rsStudent.Rows(0).Item(71)
            Me.lstValues11.Text = "" & rsStudent.Rows(0).Item(72)
            Me.txtIdeas11.Text = "" & rsStudent.Rows(0).Item(75)


            Me.txtQualities12.Text = "" & rsStudent.Rows(0).Item(80)
            Me.lstValues12.Text = "" & rsStudent.Rows(0).Item(81)
            Me.txtIdeas12.Text = "" & rsStudent.Rows(0).Item(84)

            Me.txtQualities13.Text = "" & rsStudent.Rows(0).Item(89)
            Me.lstvalues13.Text = "" & rsStudent.Rows(0).Item(90)
            Me.txtIdeas13.Text = "" & rsStudent.Rows(0).Item(93)

            Me.txtQualities14.Text = "" & rsStudent.Rows(0).Item(135)
            Me.lstValues14.Text = "" & rsStudent.Rows(0).Item(136)
            Me.txtIdeas14.Text = "" & rsStudent.Rows(0).Item(139)

            ' Destination columns 122 to 128 cover years 7 to 13 in order, but year 14 comes from
            ' column 140, and column 130 between them feeds txtMedical.
            Me.txtDest7.Text = "" & rsStudent.Rows(0).Item(122)
            Me.txtDest8.Text = "" & rsStudent.Rows(0).Item(123)
            Me.txtDest9.Text = "" & rsStudent.Rows(0).Item(124)
            Me.txtDest10.Text = "" & rsStudent.Rows(0).Item(125)
            Me.txtDest11.Text = "" & rsStudent.Rows(0).Item(126)
            Me.txtdest12.Text = "" & rsStudent.Rows(0).Item(127)
            Me.txtDest13.Text = "" & rsStudent.Rows(0).Item(128)
            Me.txtMedical.Text = "" & rsStudent.Rows(0).Item(130)
            Me.txtDest14.Text = "" & rsStudent.Rows(0).Item(140)

            Me.txtDoctor.Text = "" & rsStudent.Rows(0).Item(148)
            Me.txtDocphone.Text = "" & rsStudent.Rows(0).Item(149)

            'and get student photo if there is one
            sTemp1 = "" & rsStudent.Rows(0).Item(144)
            ' A stored path in column 144 takes precedence; if it is set but Dir finds no such
            ' file, nothing is loaded and the built-name lookup below is not tried.
            If sTemp1 <> "" Then
                If Dir(sTemp1) <> "" Then
                    Me.lblPhotograph.Text = sTemp1
                    ' The old image is captured before the swap and disposed only afterwards, so
                    ' the picture box never holds a disposed image; Image.FromFile keeps the file
                    ' open for as long as the new image lives.
                    oOldImage = PictureBox3.Image
                    PictureBox3.Image = Image.FromFile(sTemp1)
                    If oOldImage IsNot Nothing Then oOldImage.Dispose()
                End If
            Else
                ' With no stored path, the name is built from two defaults read through
                ' get_default; an empty PhotoDir or PhotoFormat leaves the current picture
                ' untouched.
                sTemp1 = get_default("PhotoDir")
                If sTemp1 <> "" Then
                    sTemp = get_default("PhotoFormat")
                    If sTemp <> "" Then
                        ' Cleared first so a format matching no Case leaves it empty and the load
                        ' below is skipped.
                        Me.sPhotograph = ""
                        ' Each Case lists the accepted spellings of one format setting, the longer
                        ' ones carrying a sample name; SMS forms use column 4, NSI forms use
                        ' column 5, and PC forms add a "PC" prefix, so column 4 = "1234" with "PC
                        ' School SMS.jpg" gives "PC1234.jpg".
                        Select Case sTemp
                            Case "School SMS ID.jpg  e.g.  13579.jpg", "School SMS ID.jpg  eg  13579.jpg", "School SMS ID.jpg"
                                Me.sPhotograph = "" & rsStudent.Rows(0).Item(4) & ".jpg"
                            Case "School SMS ID.bmp  e.g.  13579.bmp", "School SMS ID.bmp  eg  13579.bmp", "School SMS ID.bmp"
                                Me.sPhotograph = "" & rsStudent.Rows(0).Item(4) & ".bmp"

                            Case "NSI.jpg e.g.  2345678.jpg", "NSI.jpg eg  2345678.jpg", "NSI.jpg"
                                Me.sPhotograph = "" & rsStudent.Rows(0).Item(5) & ".jpg"
                            Case "NSI.bmp e.g.  2345678.bmp", "NSI.bmp eg  2345678.bmp", "NSI.bmp"
                                Me.sPhotograph = "" & rsStudent.Rows(0).Item(5) & ".bmp"

                            Case "PC School SMS.jpg  eg  'PC34567.jpg'", "PC School SMS.jpg  e.g.  'PC34567.jpg'", "PC School SMS.jpg"
                                Me.sPhotograph = "PC" & rsStudent.Rows(0).Item(4) & ".jpg"
                            Case "PC School SMS.bmp  eg  'PC34567.bmp'", "PC School SMS.bmp  e.g.  'PC34567.bmp'", "PC School SMS.bmp"
                                Me.sPhotograph = "PC" & rsStudent.Rows(0).Item(4) & ".bmp"


                            Case "PCNSI.jpg  eg  'PC135798642.jpg'", "PCNSI.jpg"
                                Me.sPhotograph = "PC" & rsStudent.Rows(0).Item(5) & ".jpg"
                            Case "PCNSI.bmp  eg  'PC135798642.bmp'", "PCNSI.bmp"
                                Me.sPhotograph = "PC" & rsStudent.Rows(0).Item(5) & ".bmp"

                            ' Name-based forms take the names from the text boxes filled above;
                            ' lower-case variants pass both parts through LCase and joined
                            ' variants drop the space, so "Ann" and "Lee" with
                            ' "firstnamesurname.jpg" give "annlee.jpg".
                            Case "Firstname Surname.jpg"
                                Me.sPhotograph = "" & Me.txtFirstnames.Text & " " & Me.txtFamilyname.Text & ".jpg"
                            Case "firstname surname.jpg"
                                Me.sPhotograph = "" & LCase(Me.txtFirstnames.Text) & " " & LCase(Me.txtFamilyname.Text) & ".jpg"
                            Case "FirstnameSurname.jpg"
                                Me.sPhotograph = "" & Me.txtFirstnames.Text & Me.txtFamilyname.Text & ".jpg"
                            Case "firstnamesurname.jpg"
                                Me.sPhotograph = "" & LCase(Me.txtFirstnames.Text) & LCase(Me.txtFamilyname.Text) & ".jpg"

                            Case "Preferredname Surname.jpg"
                                Me.sPhotograph = "" & Me.txtPreferredname.Text & " " & Me.txtFamilyname.Text & ".jpg"
                            Case "preferredname surname.jpg"
                                Me.sPhotograph = "" & LCase(Me.txtPreferredname.Text) & " " & LCase(Me.txtFamilyname.Text) & ".jpg"
                            Case "PreferrednameSurname.jpg"
                                Me.sPhotograph = "" & Me.txtPreferredname.Text & Me.txtFamilyname.Text & ".jpg"
                            Case "preferrednamesurname.jpg"
                                Me.sPhotograph = "" & LCase(Me.txtPreferredname.Text) & LCase(Me.txtFamilyname.Text) & ".jpg"


                            Case "Firstname Surname.bmp"
                                Me.sPhotograph = "" & Me.txtFirstnames.Text & " " & Me.txtFamilyname.Text & ".bmp"
                            Case "firstname surname.bmp"
                                Me.sPhotograph = "" & LCase(Me.txtFirstnames.Text) & " " & LCase(Me.txtFamilyname.Text) & ".bmp"
                            Case "FirstnameSurname.bmp"
                                Me.sPhotograph = "" & Me.txtFirstnames.Text & Me.txtFamilyname.Text & ".bmp"
                            Case "firstnamesurname.bmp"
                                Me.sPhotograph = "" & LCase(Me.txtFirstnames.Text) & LCase(Me.txtFamilyname.Text) & ".bmp"

                            Case "Preferredname Surname.bmp"
                                Me.sPhotograph = "" & Me.txtPreferredname.Text & " " & Me.txtFamilyname.Text & ".bmp"
                            Case "preferredname surname.bmp"
                                Me.sPhotograph = "" & LCase(Me.txtPreferredname.Text) & " " & LCase(Me.txtFamilyname.Text) & ".bmp"
                            Case "PreferrednameSurname.bmp"
                                Me.sPhotograph = "" & Me.txtPreferredname.Text & Me.txtFamilyname.Text & ".bmp"
                            Case "preferrednamesurname.bmp"
                                Me.sPhotograph = "" & LCase(Me.txtPreferredname.Text) & LCase(Me.txtFamilyname.Text) & ".bmp"

                        End Select

                        ' Removes every apostrophe, one per pass, by joining the text before and
                        ' after the first one found, so "Sean O'Neil.jpg" becomes "Sean
                        ' ONeil.jpg"; the loop stops once InStr finds none.
                        While InStr(Me.sPhotograph, "'") > 0
                            Me.sPhotograph = sLeft(Me.sPhotograph, InStr(Me.sPhotograph, "'") - 1) & sRight(Me.sPhotograph, Len(Me.sPhotograph) - InStr(Me.sPhotograph, "'"))
                        End While

                        ' A format that matched no Case arrives here empty and loads nothing.
                        If Me.sPhotograph <> "" Then
                            ' A backslash is always inserted, so PhotoDir "D:\Pics" and
                            ' "PC1234.jpg" give "D:\Pics\PC1234.jpg".
                            Me.sPhotograph = sTemp1 & "\" & Me.sPhotograph
                            If Dir(Me.sPhotograph) <> "" Then
                                oOldImage = Me.PictureBox3.Image
                                Me.PictureBox3.Image = Image.FromFile(sPhotograph)
                                If oOldImage IsNot Nothing Then oOldImage.Dispose()
                                ' The found path is placed in sDetails(185) before save_student is
                                ' called with the record id and the column name; the save happens
                                ' only when the built file exists, on a separate WDABase disposed
                                ' straight after.
                                sDetails(185) = sPhotograph
                                oDB = New WDABase()
                                oDB.save_student(lStudentrec, "[Photograph]")
                                oDB.Dispose()
                            End If
                        End If
                    End If
                End If
            End If

            ' The author table is rebuilt for each student so entries from the previously shown
            ' student cannot carry over; first index 1 holds author names and 2 their notes, and
            ' the second index counts from 1 up to 50, leaving index 0 unused.
            Me.sSensitive = Nothing
            Me.sSensitive = New String(2, 50) {}
            Me.iSensitive = 0

            '' get other sensitive details
            Me.iThisense = 0
            ' Column 99 holds entries of the form author|note, each ended by "~", and text after
            ' the last "~" is ignored; for "ann|a~bob|b~" with sUsername "bob" the loop makes two
            ' entries and sets iThisense to 2.
            sTemp1 = "" & rsStudent.Rows(0).Item(99)
            i = InStr(sTemp1, "~")
            While i > 0
                Me.iSensitive = Me.iSensitive + 1
                sTemp = sLeft(sTemp1, i - 1)
                sTemp1 = sRight(sTemp1, Len(sTemp1) - i)
                ' An entry without "|" is still counted in iSensitive but leaves both of its slots
                ' empty.
                i = InStr(sTemp, "|")
                If i > 0 Then
                    Me.sSensitive(1, Me.iSensitive) = sLeft(sTemp, i - 1)
                    Me.sSensitive(2, Me.iSensitive) = sRight(sTemp, Len(sTemp) - i)
                    ' If one author appears more than once, the last matching entry is the one
                    ' chosen.
                    If Me.sSensitive(1, Me.iSensitive) = sUsername Then
                        Me.iThisense = Me.iSensitive
                    End If
                End If
                i = InStr(sTemp1, "~")
            End While

            ' A current user with no entry gets a new slot holding their name and no note, so
            ' iThisense always names a slot and the note shown is empty.
            If Me.iThisense = 0 Then
                Me.iSensitive = Me.iSensitive + 1
                Me.iThisense = Me.iSensitive
                Me.sSensitive(1, Me.iThisense) = sUsername
            End If


            ' This replaces the column 30 text assigned earlier, so only the current user's note
            ' is shown.
            Me.rtbSensitive.Text = Me.sSensitive(2, Me.iThisense)

            ' iSensitive counts the current user's slot too, so other authors number iSensitive −
            ' 1: 2 gives the singular message and 4 gives "There are 3 other people".
            If Me.iSensitive = 2 Then
                Label58.Text = "N.B. There is one other person who has entered sensitive notes about " & Me.txtPreferredname.Text
                Label58.visible = True
                cmdViewothers.visible = True
            ElseIf Me.iSensitive > 2 Then
                Label58.Text = "N.B. There are " & (Me.iSensitive - 1).ToString & " other people who have entered sensitive notes about " & Me.txtPreferredname.Text
                Label58.visible = True
                cmdViewothers.visible = True
            Else
                Label58.visible = False
                cmdViewothers.visible = False
            End If


            Me.txtDateleft.Text = "" & rsStudent.Rows(0).Item(117)
            Me.cmbDestination.text = "" & rsStudent.Rows(0).Item(118)
            Me.rtbContact.Text = "" & rsStudent.Rows(0).Item(121)
            Me.txtChangeddata.Text = "" & rsStudent.Rows(0).Item(142)

            ' Only the exact text "1" checks the box; null, empty or any other value clears it.
            If ("" & rsStudent.Rows(0).Item(151)) = "1" Then
                Me.chkRights.Checked = True
            Else
                Me.chkRights.Checked = False
            End If

            ' The assignments that follow run after fill_sdetails, so for every slot they set, the
            ' raw column text replaces whatever fill_sdetails put there.
            fill_sdetails()

            ' For columns 31 to 92 the slot is the column plus 30, so column 49 goes to slot 79;
            ' the slots skipped here keep what fill_sdetails set.
            sDetails(61) = "" & rsStudent.Rows(0).Item(31)
            sDetails(62) = "" & rsStudent.Rows(0).Item(32)
            sDetails(63) = "" & rsStudent.Rows(0).Item(33)
            sDetails(64) = "" & rsStudent.Rows(0).Item(34)
            sDetails(66) = "" & rsStudent.Rows(0).Item(36)
            sDetails(67) = "" & rsStudent.Rows(0).Item(37)
            sDetails(68) = "" & rsStudent.Rows(0).Item(38)
            sDetails(70) = "" & rsStudent.Rows(0).Item(40)
            sDetails(71) = "" & rsStudent.Rows(0).Item(41)
            sDetails(72) = "" & rsStudent.Rows(0).Item(42)
            sDetails(73) = "" & rsStudent.Rows(0).Item(43)
            sDetails(75) = "" & rsStudent.Rows(0).Item(45)
            sDetails(76) = "" & rsStudent.Rows(0).Item(46)
            sDetails(77) = "" & rsStudent.Rows(0).Item(47)
            sDetails(79) = "" & rsStudent.Rows(0).Item(49)
            sDetails(80) = "" & rsStudent.Rows(0).Item(50)
            sDetails(81) = "" & rsStudent.Rows(0).Item(51)
            sDetails(82) = "" & rsStudent.Rows(0).Item(52)
            sDetails(84) = "" & rsStudent.Rows(0).Item(54)
            sDetails(85) = "" & rsStudent.Rows(0).Item(55)
            sDetails(86) = "" & rsStudent.Rows(0).Item(56)
            sDetails(88) = "" & rsStudent.Rows(0).Item(58)
            sDetails(89) = "" & rsStudent.Rows(0).Item(59)
            sDetails(90) = "" & rsStudent.Rows(0).Item(60)
            sDetails(91) = "" & rsStudent.Rows(0).Item(61)
            sDetails(93) = "" & rsStudent.Rows(0).Item(63)
            sDetails(94) = "" & rsStudent.Rows(0).Item(64)
            sDetails(95) = "" & rsStudent.Rows(0).Item(65)
            sDetails(97) = "" & rsStudent.Rows(0).Item(67)
            sDetails(98) = "" & rsStudent.Rows(0).Item(68)
            sDetails(99) = "" & rsStudent.Rows(0).Item(69)
            sDetails(100) = "" & rsStudent.Rows(0).Item(70)
            sDetails(102) = "" & rsStudent.Rows(0).Item(72)
            sDetails(103) = "" & rsStudent.Rows(0).Item(73)
            sDetails(104) = "" & rsStudent.Rows(0).Item(74)
            sDetails(106) = "" & rsStudent.Rows(0).Item(76)
            sDetails(107) = "" & rsStudent.Rows(0).Item(77)
            sDetails(108) = "" & rsStudent.Rows(0).Item(78)
            sDetails(109) = "" & rsStudent.Rows(0).Item(79)
            sDetails(111) = "" & rsStudent.Rows(0).Item(81)
            sDetails(112) = "" & rsStudent.Rows(0).Item(82)
            sDetails(113) = "" & rsStudent.Rows(0).Item(83)
            sDetails(115) = "" & rsStudent.Rows(0).Item(85)
            sDetails(116) = "" & rsStudent.Rows(0).Item(86)
            sDetails(117) = "" & rsStudent.Rows(0).Item(87)
            sDetails(118) = "" & rsStudent.Rows(0).Item(88)
            sDetails(120) = "" & rsStudent.Rows(0).Item(90)
            sDetails(121) = "" & rsStudent.Rows(0).Item(91)
            sDetails(122) = "" & rsStudent.Rows(0).Item(92)

            ' Year 14 columns 131 to 138 go 60 slots higher, to slots 191 to 198.
            sDetails(191) = "" & rsStudent.Rows(0).Item(131)
            sDetails(192) = "" & rsStudent.Rows(0).Item(132)
            sDetails(193) = "" & rsStudent.Rows(0).Item(133)
            sDetails(194) = "" & rsStudent.Rows(0).Item(134)
            sDetails(196) = "" & rsStudent.Rows(0).Item(136)
            sDetails(197) = "" & rsStudent.Rows(0).Item(137)
            sDetails(198) = "" & rsStudent.Rows(0).Item(138)


            ' Destination columns 122 to 128 go to slots 41 to 47, and the year 14 destination
            ' column 140 goes to slot 200.
            sDetails(41) = "" & rsStudent.Rows(0).Item(122)
            sDetails(42) = "" & rsStudent.Rows(0).Item(123)
            sDetails(43) = "" & rsStudent.Rows(0).Item(124)
            sDetails(44) = "" & rsStudent.Rows(0).Item(125)
            sDetails(45) = "" & rsStudent.Rows(0).Item(126)
            sDetails(46) = "" & rsStudent.Rows(0).Item(127)
            sDetails(47) = "" & rsStudent.Rows(0).Item(128)
            sDetails(200) = "" & rsStudent.Rows(0).Item(140)


            sDetails(49) = "" & rsStudent.Rows(0).Item(129)
            sDetails(48) = "" & rsStudent.Rows(0).Item(130)

            sDetails(52) = "" & rsStudent.Rows(0).Item(95)
            sDetails(53) = "" & rsStudent.Rows(0).Item(96)
            sDetails(54) = "" & rsStudent.Rows(0).Item(97)
            sDetails(55) = "" & rsStudent.Rows(0).Item(98)
            ' Slot 56 receives the whole unparsed author|note~ text of column 99, not only the
            ' current user's note.
            sDetails(56) = "" & rsStudent.Rows(0).Item(99)
            sDetails(161) = "" & rsStudent.Rows(0).Item(100)
            sDetails(162) = "" & rsStudent.Rows(0).Item(101)
            sDetails(163) = "" & rsStudent.Rows(0).Item(102)
            sDetails(164) = "" & rsStudent.Rows(0).Item(103)
            sDetails(165) = "" & rsStudent.Rows(0).Item(104)
            sDetails(166) = "" & rsStudent.Rows(0).Item(105)

            sDetails(190) = "" & rsStudent.Rows(0).Item(141)

            sDetails(177) = "" & rsStudent.Rows(0).Item(116)
            sDetails(178) = "" & rsStudent.Rows(0).Item(117)
            sDetails(179) = "" & rsStudent.Rows(0).Item(118)
            sDetails(180) = "" & rsStudent.Rows(0).Item(119)
            sDetails(181) = "" & rsStudent.Rows(0).Item(120)
            sDetails(182) = "" & rsStudent.Rows(0).Item(121)
            sDetails(183) = "" & rsStudent.Rows(0).Item(142)
            sDetails(184) = "" & rsStudent.Rows(0).Item(143)
            sDetails(185) = "" & rsStudent.Rows(0).Item(144)
            sDetails(186) = "" & rsStudent.Rows(0).Item(145)
            sDetails(187) = "" & rsStudent.Rows(0).Item(146)
            sDetails(188) = "" & rsStudent.Rows(0).Item(147)
            sDetails(189) = "" & rsStudent.Rows(0).Item(148)

            sDetails(202) = "" & rsStudent.Rows(0).Item(151)


            ' The section loaders run only for a found row, after the form fields and sDetails
            ' have been filled.
            display_options()
            display_events()
            display_all_years()
            display_work()
            display_appointments()
            display_cgnotes()
            display_achievements()
            display_goals()
            display_sub_achievements()
            display_employments()
            display_standards()
            display_work_experiences()

            ' This method only enables these buttons and never disables them, so once a student
            ' has been shown they stay enabled through later calls, even ones that find no row.
            Me.cmdYear7.enabled = True
            Me.cmdYear8.enabled = True
            Me.cmdYear9.enabled = True
            Me.cmdYear10.enabled = True
            Me.cmdYear11.enabled = True
            Me.cmdYear12.enabled = True
            Me.cmdYear13.enabled = True
            Me.cmdYear14.enabled = True
            Me.cmdAllyears.enabled = True

            Me.cmdNotes.enabled = True
            ' cmdSensitive needs the 21st character of sRights to be "1"; a shorter sRights makes
            ' Mid return an empty string, and a failed check leaves the button as it was.
            If Mid(sRights, 21, 1) = "1" Then
                Me.cmdSensitive.enabled = True
            End If

            Me.cmdCaregivers.enabled = True
            Me.cmdSubjects.enabled = True
            Me.cmdStandards.enabled = True
            Me.cmdPhotos.enabled = True
            Me.Button7.enabled = True

            Me.cmdAppointments.enabled = True
            Me.cmdEvents.enabled = True
            Me.cmdWork.enabled = True
            Me.cmdDestination.enabled = True


            Me.bLoading = False
            ' Needs TabControl1 to have a selected tab; the heading joins that tab's caption with
            ' the preferred-name-based sStudentname.
            Me.lblYeartop.Text = TabControl1.SelectedTab.Text & " : " & Me.sStudentname

        End If

        Finally
            ' Runs on success, on no match and on any exception, so the connection is released and
            ' bLoading ends False in every case.
            daStudent.Dispose()
            Me.bLoading = False
        End Try

    End Sub

End Class
