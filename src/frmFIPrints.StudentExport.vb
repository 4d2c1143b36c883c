Partial Public Class frmFIPrints
    Inherits System.Windows.Forms.Form

    ' The file names that this export has written so far, each with its student's lid.
    Private oExported As New Dictionary(Of String, Long)

    ''' <summary>
    ''' Writes one student's export, looked up by lid, into sDesktop\Individual student exports\.
    ''' The option buttons set which sections appear: FI details, qualification results or both, and
    ''' all years or only the current one.
    ''' </summary>
    Private Sub print_student(ByVal lid As Long, ByVal sDesktop As String)
        ' Sdtb receives the Students row whose Id equals lid. Only row 0 is ever read, so if more
        ' than one row had that Id the others would be ignored. Every field below is reached by
        ' ordinal through Sdtb.Rows(0).Item(n).
        Dim Sdtb As DataTable
        ' FH holds the number that FreeFile hands out. It is valid only between FileOpen and the
        ' FileClose in the inner Finally. Every kidprint call and the print_nzqa call receive it,
        ' so they all write into the same file.
        Dim FH As Integer
        ' sPart counts the fields of the record being printed. It goes back to 0 for each matched
        ' record, and its value picks the caption in the Select Case blocks of the star-course,
        ' Gateway and other-pathway sections.
        Dim sPart As String

        ' A new WDABase is made on each call, so no connection or command is shared with
        ' print_passwords or with the previous student. The outer Finally disposes it.
        Dim WDA As New WDABase
        ' The connection is opened before the outer Try begins. An error raised while opening
        ' therefore leaves the method before any table, file or label has been touched.
        WDA.OpenConnection()
        Try
        ' Columns are read by ordinal from here on, from 1 up to 140. Inserting, removing or
        ' reordering a column in the Students table shifts every field in the export.
        WDA.SQL = "Select * from [Students] where [Id] = " & lid
        ' The command and then the data adapter are built after SQL is set, in the same order
        ' print_passwords uses. lid is a Long, so the text joined into the SQL is a whole number.
        WDA.InitialiseCommand()
        WDA.InitialiseDataAdapter()
        ' A new table is made before filling. When no row matches, it is empty rather than
        ' Nothing, so Rows.Count below reads 0 instead of failing.
        Sdtb = New DataTable
        ' This is the only read from the database in this method. Every section below takes its
        ' text from the row loaded here.
        WDA.FillDataTable(Sdtb)
        ' sString collects the text for one heading at a time and is reused by every section. Each
        ' section has to clear it before collecting, or the last value written would be repeated
        ' under the next heading.
        Dim sString As String
        ' sEvent holds the one record being examined. While it is printed it is cut down from the
        ' front, one field at a time.
        Dim sEvent As String
        ' sTemp first holds the lowercased name, then the unread remainder of a column's records,
        ' and last the text of column 129.
        Dim sTemp As String
        ' sFolder holds the output file name, not a folder: the filtered letters, an optional lid
        ' suffix, then ".txt".
        Dim sFolder As String
        ' txt holds the whole text of the column the current section reads, which is 95, 96, 97 or
        ' 98. It is never shortened, because each year block of a section scans it again from the
        ' start.
        Dim txt As String
        ' sCourses is used only by the Gateway blocks. It holds the part of column 97 after the
        ' first Chr(241), or is empty when there is no such part.
        Dim sCourses As String
        ' sYearLevel is the text of column 6. It is read only through Val in the calendar-year
        ' arithmetic, so text that does not start with a number counts as 0.
        Dim sYearLevel As String
        ' sThisyear is the four-digit year text from the machine clock. Val turns it back into a
        ' number for each year calculation.
        Dim sThisyear As String

        ' iY walks the name one character at a time. It starts at 1 because Mid counts characters
        ' from 1.
        Dim iY As Integer
        ' iPos is reused for every position search: the next "~" in sTemp, the next "|" in sEvent
        ' and the Chr(241) split point. Each loop sets it again before testing it, because an
        ' inner search leaves behind a position that belongs to a different string.
        Dim iPos As Integer
        ' With no row for that Id, no file is opened or written, yet the label still ends as "All
        ' complete".
        If Sdtb.Rows.Count > 0 Then

            ' sFolder starts empty, so only the letters that the loop below keeps make up the
            ' name.
            sFolder = ""

            ' The file name is every a to z letter of column 1 followed by column 3, lowercased.
            ' Digits, spaces, punctuation and accented letters are dropped. For example,
            ' "Smith-Jones" and "Ann 2" give "smithjonesann.txt". A student whose letters come out
            ' the same as another's in this export gets lid added, as in "smithjonesann42.txt", so
            ' neither file replaces the other. A record with no such letters gives ".txt".
            sTemp = LCase(Sdtb.Rows(0).Item(1) & Sdtb.Rows(0).Item(3))
            ' If the joined name has no characters, Len gives 0, the loop does not run and sFolder
            ' stays empty.
            For iY = 1 To Len(sTemp)
                ' Mid takes the one character at iY. InStr gives its position in the alphabet
                ' string, or 0 when it is none of the 26 letters, so only letters are appended.
                ' Because sTemp was lowercased first, "A" has already become "a" and is kept.
                If InStr("abcdefghijklmnopqrstuvwxyz", Mid(sTemp, iY, 1)) > 0 Then sFolder = sFolder & Mid(sTemp, iY, 1)
            Next

            ' oExported is a field of the form, so a clash is found against every student written
            ' through this form instance, not only within one call. For example, lid 7 takes
            ' "smithjonesann" first and lid 42 then gets "smithjonesann42". Exporting lid 7 again
            ' keeps "smithjonesann" and overwrites that student's own file.
            If oExported.ContainsKey(sFolder) AndAlso oExported(sFolder) <> lid Then sFolder = sFolder & lid
            ' The lid is recorded under the final name, so the same student exported again finds
            ' its own entry and gets the same file name. A name with a suffix is recorded under
            ' its own key, next to the plain one.
            oExported(sFolder) = lid

            ' The extension is added after filtering, so its dot is kept.
            sFolder = sFolder & ".txt"

            ' FreeFile returns a file number not in use at this moment. The same FH is used for
            ' every write and for the close below.
            FH = FreeFile()

            ' OpenMode.Output creates the file or empties an existing one, so each export replaces
            ' the whole file. The "Individual student exports" folder under sDesktop must already
            ' exist, because FileOpen does not create folders and raises an error instead.
            FileOpen(FH, sDesktop & "\Individual student exports\" & sFolder, OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
            ' The inner Try starts only after FileOpen has succeeded. Its Finally therefore closes
            ' FH only when a file is really open, and an error from FileOpen leaves no file number
            ' to close.
            Try

            ' Refresh repaints the label at once. This method keeps the UI thread busy until the
            ' file is written, and normal painting would wait until then.
            lblWhichkid.Text = Sdtb.Rows(0).Item(3) & " " & Sdtb.Rows(0).Item(1)
            ' The label shows column 3 then column 1, while the first line of the file uses
            ' columns 2 and 1. The file name is built from columns 1 and 3.
            lblWhichkid.Refresh()
            ' Prefixing "" makes & a string join and turns a DBNull column into an empty string
            ' instead of failing. Every column read in this method follows the same pattern.
            kidprint(FH, "Student : ", "" & Sdtb.Rows(0).Item(2) & " " & Sdtb.Rows(0).Item(1) & vbCrLf)
            ' NSID comes from column 5. Both header lines carry their own vbCrLf in the text
            ' passed to kidprint, while the profile fields below are passed as stored.
            kidprint(FH, "NSID : ", "" & Sdtb.Rows(0).Item(5) & vbCrLf)
            ' Everything from here to the qualification part is written only for FI details or
            ' both. Output is grouped by section, not by year: profiles and events for Years 7 to
            ' 14 come first, then star courses, Gateway and other pathways, each for Years 10 to
            ' 14.
            If optFIDetails.Checked Or optBoth.Checked Then
                ' Column 95 holds all events for every year as "~"-ended records. Each year block
                ' scans the whole text again for its own calendar year.
                txt = "" & Sdtb.Rows(0).Item(95)
                ' The calendar-year arithmetic below uses column 6, while the "current year only"
                ' choice compares column 7. When the two hold the same number, the current block
                ' maps to this calendar year.
                sYearLevel = "" & Sdtb.Rows(0).Item(6)
                ' This is taken from the machine clock at run time. The same record exported in a
                ' later calendar year maps every year level to a different calendar year.
                sThisyear = Format(Date.Today, "yyyy")
                ' With "all years", every block from 7 to 14 is written. With "current year", only
                ' the block equal to column 7 is written, and an empty column 7 reads as 0 and
                ' matches no block. If neither option is checked, no year block is written in any
                ' section.
                If optYearAll.Checked Or (optYearCurrent.Checked And Val("" & Sdtb.Rows(0).Item(7)) = 7) Then

                    ' Years 7 to 13 each use nine columns in a row, the first at 31 + 9 × (year -
                    ' 7). Year 7 is 31 to 39 and Year 13 is 85 to 93. Their destinations are at
                    ' 115 + year, which is 122 to 128.
                    sString = "" & Sdtb.Rows(0).Item(31)
                    ' Each profile field is read into sString and written straight away. When the
                    ' events part begins, sString therefore holds only the last field that was
                    ' written.
                    kidprint(FH, "Year 7 Interests : ", sString)
                    sString = "" & Sdtb.Rows(0).Item(32)
                    ' Every field keeps the same offset inside its year's nine columns, for Years
                    ' 7 to 14 alike: Interests 0, Skills 1, Favourite subjects 2, Best subjects 3,
                    ' Qualities 4, Values 5, Achievements 6, Goals 7 and Ideas 8. Here Skills is
                    ' column 31 + 1.
                    kidprint(FH, "Year 7 Skills : ", sString)
                    sString = "" & Sdtb.Rows(0).Item(33)
                    kidprint(FH, "Year 7 Favourite subjects : ", sString)
                    sString = "" & Sdtb.Rows(0).Item(34)
                    kidprint(FH, "Year 7 Best subjects : ", sString)
                    sString = "" & Sdtb.Rows(0).Item(35)
                    ' Qualities is at offset 4, so it is column 35 for Year 7 and column 44 for
                    ' Year 8.
                    kidprint(FH, "Year 7 Qualities : ", sString)
                    sString = "" & Sdtb.Rows(0).Item(36)
                    kidprint(FH, "Year 7 Values : ", sString)
                    ' Achievements and goals go through splitter1 and splitter2 before writing.
                    ' The other profile fields are written as stored.
                    sString = splitter1("" & Sdtb.Rows(0).Item(37))
                    ' Achievements is at offset 6, column 37. kidprint writes what splitter1
                    ' returns, not the stored text.
                    kidprint(FH, "Year 7 Achievements : ", sString)
                    sString = splitter2("" & Sdtb.Rows(0).Item(38))
                    ' Goals is at offset 7, column 38, and is written from what splitter2 returns.
                    kidprint(FH, "Year 7 Goals : ", sString)
                    sString = "" & Sdtb.Rows(0).Item(39)
                    ' Ideas is at offset 8, the last of the nine. The next column, 40, starts Year
                    ' 8.
                    kidprint(FH, "Year 7 Ideas : ", sString)
                    sString = "" & Sdtb.Rows(0).Item(122)
                    ' The destination is written last among the profile fields, so in the file it
                    ' always comes before that year's events.
                    kidprint(FH, "Year 7 Destination : ", sString)
                    ' Year 7 happened (level - 7) calendar years before this one, with the level
                    ' taken from column 6. If this year is Y and the level is 10, Year 7 events
                    ' are the ones tagged Y - 3. An empty or non-numeric level reads as 0 and
                    ' gives Y + 7, which normally matches nothing. This first test runs on the
                    ' whole column and only decides whether the heading and the loop run at all.
                    If InStr(txt, "/" & (Val(sThisyear) - (Val(sYearLevel) - 7)).ToString & "|") > 0 Then
                        ' sString still holds the destination text written just above. Without
                        ' this clear, the destination would be repeated at the start of the events
                        ' list.
                        sString = ""
                        ' The scan runs on a copy, so txt stays whole for the Year 8 to 14 blocks
                        ' that scan it again.
                        sTemp = txt
                        ' If column 95 holds no "~" at all, iPos is 0 and the loop is skipped. The
                        ' heading below is then written with an empty list.
                        iPos = InStr(sTemp, "~")
                        ' Records are ended by "~". Only text followed by a "~" is read, so
                        ' anything after the last "~" is never listed.
                        Do While iPos > 0
                            ' The record is the text before the "~". An empty record, as in "~~",
                            ' gives an empty sEvent, which fails the year test and is passed over.
                            sEvent = sLeft(sTemp, iPos - 1)
                            ' This removes the record and its "~", so each pass moves one record
                            ' forward. The loop ends when no "~" is left.
                            sTemp = sRight(sTemp, Len(sTemp) - iPos)
                            ' The year must sit directly between a "/" and a "|" inside one
                            ' record. A year in any other position in that record does not select
                            ' it.
                            If InStr(sEvent, "/" & (Val(sThisyear) - (Val(sYearLevel) - 7)).ToString & "|") > 0 Then
                                ' This drops everything up to and including the first "|". The
                                ' year test above guarantees that one exists. A matched record
                                ' still needs at least two more "|" after it, or Mid below is
                                ' given a start of 0 and raises an error.
                                sEvent = sRight(sEvent, Len(sEvent) - InStr(sEvent, "|"))
                                ' This is the position of the record's original second "|", which
                                ' is now the first "|" in the shortened sEvent.
                                iPos = InStr(sEvent, "|")
                                ' Mid used as a statement overwrites one character in place. The
                                ' length of sEvent stays the same, and the next InStr finds the
                                ' second "|".
                                Mid(sEvent, iPos, 1) = " "
                                ' Because the previous "|" has become a space, this search finds
                                ' the original third "|", which then opens the bracket.
                                iPos = InStr(sEvent, "|")
                                ' Worked example: the record "k|p/q/Y|x|y" becomes "p/q/Y|x|y",
                                ' then "p/q/Y x|y", and finally "p/q/Y x (y)". Any "|" after the
                                ' third one stays inside the brackets unchanged.
                                sEvent = sLeft(sEvent, iPos - 1) & " (" & sRight(sEvent, Len(sEvent) - iPos)
                                ' The closing bracket is added even when nothing follows the third
                                ' "|". For example, "p/q/Y|x|" becomes "p/q/Y x|" and then "p/q/Y
                                ' x ()".
                                sEvent = sEvent & ")"
                                ' Each event gets four spaces of indent and one line of its own.
                                sString = sString & "    " & sEvent & vbCrLf

                            End If
                            ' iPos was reused for positions inside sEvent, so it has to be reread
                            ' from the shortened sTemp before the loop test. A stale position
                            ' would make the loop run on a value that has nothing to do with
                            ' sTemp.
                            iPos = InStr(sTemp, "~")
                        Loop
                        ' The heading carries its own line break so the indented events start on
                        ' the next line. It is written whenever the year text occurs in column 95,
                        ' even if no "~"-ended record matched.
                        kidprint(FH, "Year 7 Events attended : " & vbCrLf, sString)
                    End If
                End If

                ' Year 8 reads columns 40 to 48 and its destination from 123, nine columns on from
                ' Year 7.
                If optYearAll.Checked Or (optYearCurrent.Checked And Val("" & Sdtb.Rows(0).Item(7)) = 8) Then

                    ' The Year 8 block repeats the Year 7 steps with every profile column moved on
                    ' by nine, so Interests is 40, which is 31 + 9 × 1.
                    sString = "" & Sdtb.Rows(0).Item(40)
                    kidprint(FH, "Year 8 Interests : ", sString)
                    sString = "" & Sdtb.Rows(0).Item(41)
                    kidprint(FH, "Year 8 Skills : ", sString)
                    sString = "" & Sdtb.Rows(0).Item(42)
                    kidprint(FH, "Year 8 Favourite subjects : ", sString)
                    sString = "" & Sdtb.Rows(0).Item(43)
                    kidprint(FH, "Year 8 Best subjects : ", sString)
                    sString = "" & Sdtb.Rows(0).Item(44)
                    kidprint(FH, "Year 8 Qualities : ", sString)
                    sString = "" & Sdtb.Rows(0).Item(45)
                    kidprint(FH, "Year 8 Values : ", sString)
                    ' Achievements (46) and Goals (47) keep offsets 6 and 7 and go through
                    ' splitter1 and splitter2, as in Year 7.
                    sString = splitter1("" & Sdtb.Rows(0).Item(46))
                    kidprint(FH, "Year 8 Achievements : ", sString)
                    sString = splitter2("" & Sdtb.Rows(0).Item(47))
                    kidprint(FH, "Year 8 Goals : ", sString)
                    sString = "" & Sdtb.Rows(0).Item(48)
                    kidprint(FH, "Year 8 Ideas : ", sString)
                    ' The destination column is 115 + 8 = 123.
                    sString = "" & Sdtb.Rows(0).Item(123)
                    kidprint(FH, "Year 8 Destination : ", sString)
                    ' Year 8 is (level - 8) years back; at level 10 that is Y - 2.
                    If InStr(txt, "/" & (Val(sThisyear) - (Val(sYearLevel) - 8)).ToString & "|") > 0 Then
                        ' This clear is needed for the same reason as in Year 7, since sString
                        ' still holds the column 123 text.
                        sString = ""
                        sTemp = txt
                        iPos = InStr(sTemp, "~")
                        Do While iPos > 0
                            sEvent = sLeft(sTemp, iPos - 1)
                            sTemp = sRight(sTemp, Len(sTemp) - iPos)
                            ' The year is worked out again for each record from the same three
                            ' values, so every record is compared with the same number. At level
                            ' 12, for example, this block looks for Y - 4.
                            If InStr(sEvent, "/" & (Val(sThisyear) - (Val(sYearLevel) - 8)).ToString & "|") > 0 Then
                                sEvent = sRight(sEvent, Len(sEvent) - InStr(sEvent, "|"))
                                iPos = InStr(sEvent, "|")
                                Mid(sEvent, iPos, 1) = " "
                                iPos = InStr(sEvent, "|")
                                sEvent = sLeft(sEvent, iPos - 1) & " (" & sRight(sEvent, Len(sEvent) - iPos)
                                sEvent = sEvent & ")"
                                sString = sString & "    " & sEvent & vbCrLf

                            End If
                            ' Without this reread, iPos would still hold a position inside sEvent
                            ' from the last matched record, not the next "~" of sTemp.
                            iPos = InStr(sTemp, "~")
                        Loop
                        ' Under "all years" this follows straight after the Year 7 output, so
                        ' profiles and events appear in year order from 7 to 14.
                        kidprint(FH, "Year 8 Events attended : " & vbCrLf, sString)
                    End If
                End If

                ' Year 9 reads columns 49 to 57 and its destination from 124.
                If optYearAll.Checked Or (optYearCurrent.Checked And Val("" & Sdtb.Rows(0).Item(7)) = 9) Then

                    ' Year 9 profile columns start at 31 + 9 × 2 = 49 and end at 57.
                    sString = "" & Sdtb.Rows(0).Item(49)
                    kidprint(FH, "Year 9 Interests : ", sString)
                    sString = "" & Sdtb.Rows(0).Item(50)
                    kidprint(FH, "Year 9 Skills : ", sString)
                    sString = "" & Sdtb.Rows(0).Item(51)
                    kidprint(FH, "Year 9 Favourite subjects : ", sString)
                    sString = "" & Sdtb.Rows(0).Item(52)
                    kidprint(FH, "Year 9 Best subjects : ", sString)
                    sString = "" & Sdtb.Rows(0).Item(53)
                    kidprint(FH, "Year 9 Qualities : ", sString)
                    sString = "" & Sdtb.Rows(0).Item(54)
                    kidprint(FH, "Year 9 Values : ", sString)
                    sString = splitter1("" & Sdtb.Rows(0).Item(55))
                    kidprint(FH, "Year 9 Achievements : ", sString)
                    sString = splitter2("" & Sdtb.Rows(0).Item(56))
                    kidprint(FH, "Year 9 Goals : ", sString)
                    sString = "" & Sdtb.Rows(0).Item(57)
                    kidprint(FH, "Year 9 Ideas : ", sString)
                    ' The destination column is 115 + 9 = 124.
                    sString = "" & Sdtb.Rows(0).Item(124)
                    kidprint(FH, "Year 9 Destination : ", sString)
                    ' At level 10, Year 9 events are the ones tagged Y - 1.
                    If InStr(txt, "/" & (Val(sThisyear) - (Val(sYearLevel) - 9)).ToString & "|") > 0 Then
                        ' sString is cleared here because it still holds the column 124 text just
                        ' written.
                        sString = ""
                        sTemp = txt
                        iPos = InStr(sTemp, "~")
                        Do While iPos > 0
                            sEvent = sLeft(sTemp, iPos - 1)
                            sTemp = sRight(sTemp, Len(sTemp) - iPos)
                            ' At level 9 this gives Y itself. At level 12 it gives Y - 3.
                            If InStr(sEvent, "/" & (Val(sThisyear) - (Val(sYearLevel) - 9)).ToString & "|") > 0 Then
                                sEvent = sRight(sEvent, Len(sEvent) - InStr(sEvent, "|"))
                                iPos = InStr(sEvent, "|")
                                Mid(sEvent, iPos, 1) = " "
                                iPos = InStr(sEvent, "|")
                                sEvent = sLeft(sEvent, iPos - 1) & " (" & sRight(sEvent, Len(sEvent) - iPos)
                                sEvent = sEvent & ")"
                                sString = sString & "    " & sEvent & vbCrLf

                            End If
                            ' The next "~" is searched for in the shortened sTemp, so each pass
                            ' starts at the following record.
                            iPos = InStr(sTemp, "~")
                        Loop
                        kidprint(FH, "Year 9 Events attended : " & vbCrLf, sString)
                    End If
                End If

                ' Year 10 reads columns 58 to 66 and its destination from 125.
                If optYearAll.Checked Or (optYearCurrent.Checked And Val("" & Sdtb.Rows(0).Item(7)) = 10) Then

                    ' Year 10 profile columns start at 31 + 9 × 3 = 58 and end at 66.
                    sString = "" & Sdtb.Rows(0).Item(58)
                    kidprint(FH, "Year 10 Interests : ", sString)
                    sString = "" & Sdtb.Rows(0).Item(59)
                    kidprint(FH, "Year 10 Skills : ", sString)
                    sString = "" & Sdtb.Rows(0).Item(60)
                    kidprint(FH, "Year 10 Favourite subjects : ", sString)
                    sString = "" & Sdtb.Rows(0).Item(61)
                    kidprint(FH, "Year 10 Best subjects : ", sString)
                    sString = "" & Sdtb.Rows(0).Item(62)
                    kidprint(FH, "Year 10 Qualities : ", sString)
                    sString = "" & Sdtb.Rows(0).Item(63)
                    kidprint(FH, "Year 10 Values : ", sString)
                    ' Achievements is at 58 + 6 = 64 and Goals at 58 + 7 = 65.
                    sString = splitter1("" & Sdtb.Rows(0).Item(64))
                    kidprint(FH, "Year 10 Achievements : ", sString)
                    sString = splitter2("" & Sdtb.Rows(0).Item(65))
                    kidprint(FH, "Year 10 Goals : ", sString)
                    sString = "" & Sdtb.Rows(0).Item(66)
                    kidprint(FH, "Year 10 Ideas : ", sString)
                    ' The destination column is 115 + 10 = 125.
                    sString = "" & Sdtb.Rows(0).Item(125)
                    kidprint(FH, "Year 10 Destination : ", sString)
                    ' When the level is 10, Year 10 events are tagged with this calendar year
                    ' itself.
                    If InStr(txt, "/" & (Val(sThisyear) - (Val(sYearLevel) - 10)).ToString & "|") > 0 Then
                        ' sString is cleared here because it still holds the column 125 text just
                        ' written.
                        sString = ""
                        sTemp = txt
                        iPos = InStr(sTemp, "~")
                        Do While iPos > 0
                            sEvent = sLeft(sTemp, iPos - 1)
                            sTemp = sRight(sTemp, Len(sTemp) - iPos)
                            ' At level 12 this gives Y - 2. At level 8 it gives Y + 2, a year
                            ' ahead.
                            If InStr(sEvent, "/" & (Val(sThisyear) - (Val(sYearLevel) - 10)).ToString & "|") > 0 Then
                                sEvent = sRight(sEvent, Len(sEvent) - InStr(sEvent, "|"))
                                iPos = InStr(sEvent, "|")
                                Mid(sEvent, iPos, 1) = " "
                                iPos = InStr(sEvent, "|")
                                sEvent = sLeft(sEvent, iPos - 1) & " (" & sRight(sEvent, Len(sEvent) - iPos)
                                sEvent = sEvent & ")"
                                sString = sString & "    " & sEvent & vbCrLf

                            End If
                            iPos = InStr(sTemp, "~")
                        Loop
                        ' With "current year" and column 7 at 10, this is the last events heading
                        ' in the file.
                        kidprint(FH, "Year 10 Events attended : " & vbCrLf, sString)
                    End If
                End If

                ' Year 11 reads columns 67 to 75 and its destination from 126.
                If optYearAll.Checked Or (optYearCurrent.Checked And Val("" & Sdtb.Rows(0).Item(7)) = 11) Then

                    ' Year 11 profile columns start at 31 + 9 × 4 = 67 and end at 75.
                    sString = "" & Sdtb.Rows(0).Item(67)
                    kidprint(FH, "Year 11 Interests : ", sString)
                    sString = "" & Sdtb.Rows(0).Item(68)
                    kidprint(FH, "Year 11 Skills : ", sString)
                    sString = "" & Sdtb.Rows(0).Item(69)
                    kidprint(FH, "Year 11 Favourite subjects : ", sString)
                    sString = "" & Sdtb.Rows(0).Item(70)
                    kidprint(FH, "Year 11 Best subjects : ", sString)
                    sString = "" & Sdtb.Rows(0).Item(71)
                    kidprint(FH, "Year 11 Qualities : ", sString)
                    sString = "" & Sdtb.Rows(0).Item(72)
                    kidprint(FH, "Year 11 Values : ", sString)
                    sString = splitter1("" & Sdtb.Rows(0).Item(73))
                    kidprint(FH, "Year 11 Achievements : ", sString)
                    sString = splitter2("" & Sdtb.Rows(0).Item(74))
                    kidprint(FH, "Year 11 Goals : ", sString)
                    sString = "" & Sdtb.Rows(0).Item(75)
                    kidprint(FH, "Year 11 Ideas : ", sString)
                    ' The destination column is 115 + 11 = 126.
                    sString = "" & Sdtb.Rows(0).Item(126)
                    kidprint(FH, "Year 11 Destination : ", sString)
                    ' At level 10, Year 11 maps to Y + 1, a year still to come, which normally has
                    ' no events yet.
                    If InStr(txt, "/" & (Val(sThisyear) - (Val(sYearLevel) - 11)).ToString & "|") > 0 Then
                        ' sString is cleared here because it still holds the column 126 text just
                        ' written.
                        sString = ""
                        sTemp = txt
                        iPos = InStr(sTemp, "~")
                        Do While iPos > 0
                            sEvent = sLeft(sTemp, iPos - 1)
                            sTemp = sRight(sTemp, Len(sTemp) - iPos)
                            ' At level 11 this gives Y. At level 13 it gives Y - 2.
                            If InStr(sEvent, "/" & (Val(sThisyear) - (Val(sYearLevel) - 11)).ToString & "|") > 0 Then
                                sEvent = sRight(sEvent, Len(sEvent) - InStr(sEvent, "|"))
                                iPos = InStr(sEvent, "|")
                                Mid(sEvent, iPos, 1) = " "
                                iPos = InStr(sEvent, "|")
                                sEvent = sLeft(sEvent, iPos - 1) & " (" & sRight(sEvent, Len(sEvent) - iPos)
                                sEvent = sEvent & ")"
                                sString = sString & "    " & sEvent & vbCrLf

                            End If
                            iPos = InStr(sTemp, "~")
                        Loop
                        ' This heading is written whenever the block's first test found the year
                        ' in column 95, even if no single "~"-ended record matched.
                        kidprint(FH, "Year 11 Events attended : " & vbCrLf, sString)
                    End If
                End If

                ' Year 12 reads columns 76 to 84 and its destination from 127.
                If optYearAll.Checked Or (optYearCurrent.Checked And Val("" & Sdtb.Rows(0).Item(7)) = 12) Then

                    ' Year 12 profile columns start at 31 + 9 × 5 = 76 and end at 84.
                    sString = "" & Sdtb.Rows(0).Item(76)
                    kidprint(FH, "Year 12 Interests : ", sString)
                    sString = "" & Sdtb.Rows(0).Item(77)
                    kidprint(FH, "Year 12 Skills : ", sString)
                    sString = "" & Sdtb.Rows(0).Item(78)
                    kidprint(FH, "Year 12 Favourite subjects : ", sString)
                    sString = "" & Sdtb.Rows(0).Item(79)
                    kidprint(FH, "Year 12 Best subjects : ", sString)
                    sString = "" & Sdtb.Rows(0).Item(80)
                    kidprint(FH, "Year 12 Qualities : ", sString)
                    sString = "" & Sdtb.Rows(0).Item(81)
                    kidprint(FH, "Year 12 Values : ", sString)
                    sString = splitter1("" & Sdtb.Rows(0).Item(82))
                    kidprint(FH, "Year 12 Achievements : ", sString)
                    sString = splitter2("" & Sdtb.Rows(0).Item(83))
                    kidprint(FH, "Year 12 Goals : ", sString)
                    sString = "" & Sdtb.Rows(0).Item(84)
                    kidprint(FH, "Year 12 Ideas : ", sString)
                    ' The destination column is 115 + 12 = 127.
                    sString = "" & Sdtb.Rows(0).Item(127)
                    kidprint(FH, "Year 12 Destination : ", sString)
                    ' At level 12 this looks for Y, at level 13 for Y - 1, and at level 10 for Y +
                    ' 2.
                    If InStr(txt, "/" & (Val(sThisyear) - (Val(sYearLevel) - 12)).ToString & "|") > 0 Then
                        ' sString is cleared here because it still holds the column 127 text just
                        ' written.
                        sString = ""
                        sTemp = txt
                        iPos = InStr(sTemp, "~")
                        Do While iPos > 0
                            sEvent = sLeft(sTemp, iPos - 1)
                            sTemp = sRight(sTemp, Len(sTemp) - iPos)
                            ' The search text is "/" plus the year plus "|", so a record only
                            ' matches when the year is the last part of its second field.
                            If InStr(sEvent, "/" & (Val(sThisyear) - (Val(sYearLevel) - 12)).ToString & "|") > 0 Then
                                sEvent = sRight(sEvent, Len(sEvent) - InStr(sEvent, "|"))
                                iPos = InStr(sEvent, "|")
                                Mid(sEvent, iPos, 1) = " "
                                iPos = InStr(sEvent, "|")
                                sEvent = sLeft(sEvent, iPos - 1) & " (" & sRight(sEvent, Len(sEvent) - iPos)
                                sEvent = sEvent & ")"
                                sString = sString & "    " & sEvent & vbCrLf

                            End If
                            iPos = InStr(sTemp, "~")
                        Loop
                        kidprint(FH, "Year 12 Events attended : " & vbCrLf, sString)
                    End If
                End If

                ' Year 13 reads columns 85 to 93 and its destination from 128.
                If optYearAll.Checked Or (optYearCurrent.Checked And Val("" & Sdtb.Rows(0).Item(7)) = 13) Then

                    ' Year 13 profile columns start at 31 + 9 × 6 = 85 and end at 93, the last
                    ' block that follows the nine-column step.
                    sString = "" & Sdtb.Rows(0).Item(85)
                    kidprint(FH, "Year 13 Interests : ", sString)
                    sString = "" & Sdtb.Rows(0).Item(86)
                    kidprint(FH, "Year 13 Skills : ", sString)
                    sString = "" & Sdtb.Rows(0).Item(87)
                    kidprint(FH, "Year 13 Favourite subjects : ", sString)
                    sString = "" & Sdtb.Rows(0).Item(88)
                    kidprint(FH, "Year 13 Best subjects : ", sString)
                    sString = "" & Sdtb.Rows(0).Item(89)
                    kidprint(FH, "Year 13 Qualities : ", sString)
                    sString = "" & Sdtb.Rows(0).Item(90)
                    kidprint(FH, "Year 13 Values : ", sString)
                    sString = splitter1("" & Sdtb.Rows(0).Item(91))
                    kidprint(FH, "Year 13 Achievements : ", sString)
                    sString = splitter2("" & Sdtb.Rows(0).Item(92))
                    kidprint(FH, "Year 13 Goals : ", sString)
                    sString = "" & Sdtb.Rows(0).Item(93)
                    kidprint(FH, "Year 13 Ideas : ", sString)
                    ' The destination column is 115 + 13 = 128, the last one in the 122 to 128
                    ' run.
                    sString = "" & Sdtb.Rows(0).Item(128)
                    kidprint(FH, "Year 13 Destination : ", sString)
                    ' At level 13 this looks for Y. At level 14 it looks for Y - 1.
                    If InStr(txt, "/" & (Val(sThisyear) - (Val(sYearLevel) - 13)).ToString & "|") > 0 Then
                        ' sString is cleared here because it still holds the column 128 text just
                        ' written.
                        sString = ""
                        sTemp = txt
                        iPos = InStr(sTemp, "~")
                        Do While iPos > 0
                            sEvent = sLeft(sTemp, iPos - 1)
                            sTemp = sRight(sTemp, Len(sTemp) - iPos)
                            If InStr(sEvent, "/" & (Val(sThisyear) - (Val(sYearLevel) - 13)).ToString & "|") > 0 Then
                                sEvent = sRight(sEvent, Len(sEvent) - InStr(sEvent, "|"))
                                iPos = InStr(sEvent, "|")
                                Mid(sEvent, iPos, 1) = " "
                                iPos = InStr(sEvent, "|")
                                sEvent = sLeft(sEvent, iPos - 1) & " (" & sRight(sEvent, Len(sEvent) - iPos)
                                sEvent = sEvent & ")"
                                sString = sString & "    " & sEvent & vbCrLf

                            End If
                            iPos = InStr(sTemp, "~")
                        Loop
                        kidprint(FH, "Year 13 Events attended : " & vbCrLf, sString)
                    End If
                End If

                ' Year 14 does not follow the nine-column step. Its nine fields are columns 131 to
                ' 139 and its destination is 140, so the 31 + 9 × (year - 7) rule used for Years 7
                ' to 13 does not reach it.
                If optYearAll.Checked Or (optYearCurrent.Checked And Val("" & Sdtb.Rows(0).Item(7)) = 14) Then

                    ' Interests is at offset 0, column 131. The following columns keep the same
                    ' offsets as the earlier years.
                    sString = "" & Sdtb.Rows(0).Item(131)
                    kidprint(FH, "Year 14 Interests : ", sString)
                    sString = "" & Sdtb.Rows(0).Item(132)
                    kidprint(FH, "Year 14 Skills : ", sString)
                    sString = "" & Sdtb.Rows(0).Item(133)
                    kidprint(FH, "Year 14 Favourite subjects : ", sString)
                    sString = "" & Sdtb.Rows(0).Item(134)
                    kidprint(FH, "Year 14 Best subjects : ", sString)
                    sString = "" & Sdtb.Rows(0).Item(135)
                    kidprint(FH, "Year 14 Qualities : ", sString)
                    sString = "" & Sdtb.Rows(0).Item(136)
                    kidprint(FH, "Year 14 Values : ", sString)
                    ' Achievements (137) and Goals (138) sit at offsets 6 and 7 and go through
                    ' splitter1 and splitter2, as in the other years.
                    sString = splitter1("" & Sdtb.Rows(0).Item(137))
                    kidprint(FH, "Year 14 Achievements : ", sString)
                    sString = splitter2("" & Sdtb.Rows(0).Item(138))
                    kidprint(FH, "Year 14 Goals : ", sString)
                    sString = "" & Sdtb.Rows(0).Item(139)
                    kidprint(FH, "Year 14 Ideas : ", sString)
                    ' The destination is column 140, not 115 + 14 = 129. Column 129 holds the
                    ' qualification results that are read at the end of this method.
                    sString = "" & Sdtb.Rows(0).Item(140)
                    kidprint(FH, "Year 14 Destination : ", sString)
                    ' At level 14 this is this calendar year; at level 13 it is Y + 1.
                    If InStr(txt, "/" & (Val(sThisyear) - (Val(sYearLevel) - 14)).ToString & "|") > 0 Then
                        ' sString is cleared here because it still holds the column 140 text just
                        ' written.
                        sString = ""
                        sTemp = txt
                        iPos = InStr(sTemp, "~")
                        Do While iPos > 0
                            sEvent = sLeft(sTemp, iPos - 1)
                            sTemp = sRight(sTemp, Len(sTemp) - iPos)
                            ' At level 10 this looks for Y + 4, a year that normally has no
                            ' events.
                            If InStr(sEvent, "/" & (Val(sThisyear) - (Val(sYearLevel) - 14)).ToString & "|") > 0 Then
                                sEvent = sRight(sEvent, Len(sEvent) - InStr(sEvent, "|"))
                                iPos = InStr(sEvent, "|")
                                Mid(sEvent, iPos, 1) = " "
                                iPos = InStr(sEvent, "|")
                                sEvent = sLeft(sEvent, iPos - 1) & " (" & sRight(sEvent, Len(sEvent) - iPos)
                                sEvent = sEvent & ")"
                                sString = sString & "    " & sEvent & vbCrLf

                            End If
                            iPos = InStr(sTemp, "~")
                        Loop
                        ' This is the last events heading, and after it the output moves on to
                        ' star courses.
                        kidprint(FH, "Year 14 Events attended : " & vbCrLf, sString)
                    End If
                End If
                ' Column 96 holds star courses, again as "~"-ended records of "|"-separated
                ' fields. Only Years 10 to 14 have this section, so under "current year" a student
                ' at Year 7 to 9 gets none of the later sections.
                txt = "" & Sdtb.Rows(0).Item(96)
                ' Like the profile blocks, this is chosen through Val of column 7. Val reads the
                ' leading digits, so "10" gives 10, while text such as "Year 10" gives 0 and
                ' selects no block.
                If optYearAll.Checked Or (optYearCurrent.Checked And Val("" & Sdtb.Rows(0).Item(7)) = 10) Then
                    ' Unlike the events test, the year is matched here without a leading "/". Any
                    ' place where the year digits are directly followed by "|" selects the record,
                    ' whichever field they are in.
                    If InStr(txt, (Val(sThisyear) - (Val(sYearLevel) - 10)).ToString & "|") > 0 Then
                        ' sString is cleared so that nothing left over from the Year 14 events or
                        ' profile is written under this heading.
                        sString = ""
                        sTemp = txt
                        ' Records in column 96 are also ended by "~", so text after the last "~"
                        ' is never read.
                        iPos = InStr(sTemp, "~")
                        Do While iPos > 0
                            ' The added "|" closes the last field so the field loop below reads it
                            ' too. Without it the final field of every record would never be
                            ' printed, because only text followed by "|" is taken.
                            sEvent = sLeft(sTemp, iPos - 1) & "|"
                            ' This removes the record and its "~" from sTemp, so each pass moves
                            ' on by one record.
                            sTemp = sRight(sTemp, Len(sTemp) - iPos)
                            ' The same year text is tested on the single record, so only records
                            ' that contain the year followed by "|" are printed. Any field whose
                            ' text ends with the year digits also counts.
                            If InStr(sEvent, (Val(sThisyear) - (Val(sYearLevel) - 10)).ToString & "|") > 0 Then
                                ' This is the end of the first field. The appended "|" ensures
                                ' there is at least one.
                                iPos = InStr(sEvent, "|")
                                ' sPart is a String. Setting it to 0, adding 1 and matching Case 1
                                ' to 9 all rely on implicit conversion between text and numbers,
                                ' which needs Option Strict Off.
                                sPart = 0
                                ' Fields are taken by position: 1 calendar year, 2 scholastic
                                ' year, 3 course, 4 to 9 standards, credits and other assessments.
                                ' Fields beyond the ninth are read and skipped. For
                                ' "Y|10|Art|4|3|16|12|0|0" the first line is "Calendar Year : Y
                                ' Scholastic Year : 10", followed by a blank line.
                                Do While iPos > 0
                                    ' sPart counts from 1 for the first field. Each pass moves it
                                    ' on by one, whether or not a Case matches.
                                    sPart = sPart + 1
                                    Select Case sPart
                                        Case 1
                                            ' There is no line break at the end, so calendar and
                                            ' scholastic year share one line. Case 2 then adds the
                                            ' blank line.
                                            sString = sString & vbCrLf & "   Calendar Year : " & sLeft(sEvent, iPos - 1)
                                        Case 2
                                            ' The two line breaks end the shared year line and
                                            ' leave a blank line before the course.
                                            sString = sString & "   Scholastic Year : " & sLeft(sEvent, iPos - 1) & vbCrLf & vbCrLf
                                        Case 3
                                            ' Course uses the same three-space indent as the year
                                            ' line, while fields 4 to 9 use six spaces, so each
                                            ' course's figures sit under it.
                                            sString = sString & "   Course : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 4
                                            sString = sString & "      Standards taken : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 5
                                            sString = sString & "      Standards gained : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 6
                                            sString = sString & "      Credits taken : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 7
                                            sString = sString & "      Credits gained : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 8
                                            sString = sString & "      Other assessments taken : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 9
                                            sString = sString & "      Other assessments gained : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                    End Select
                                    ' This cuts the field and its "|" off the front so the next
                                    ' InStr finds the following field.
                                    sEvent = sRight(sEvent, Len(sEvent) - iPos)
                                    ' The next field ends at the next "|". The last one found is
                                    ' the "|" added after the record.
                                    iPos = InStr(sEvent, "|")
                                Loop
                            End If
                            ' The field loop always ends with iPos at 0. Without rereading it from
                            ' sTemp, the record loop would stop after the first matched record.
                            iPos = InStr(sTemp, "~")
                        Loop
                        ' Only Year 10 checks for an empty result. Years 11 to 14 write their
                        ' heading whenever the year text occurs anywhere in column 96, even if no
                        ' record produced lines.
                        If sString <> "" Then
                            ' Only in this Year 10 block does an empty result mean that nothing at
                            ' all is written, heading included.
                            kidprint(FH, "Star courses in Year 10" & vbCrLf, sString)
                        End If
                    End If
                End If

                If optYearAll.Checked Or (optYearCurrent.Checked And Val("" & Sdtb.Rows(0).Item(7)) = 11) Then
                    ' Same year arithmetic as for events: at level 12, Year 11 courses are the
                    ' ones tagged Y - 1.
                    If InStr(txt, (Val(sThisyear) - (Val(sYearLevel) - 11)).ToString & "|") > 0 Then
                        ' At level 11 this block looks for Y. At level 13 it looks for Y - 2.
                        sString = ""
                        sTemp = txt
                        iPos = InStr(sTemp, "~")
                        Do While iPos > 0
                            ' A record that already ends with "|" gains an empty extra field. For
                            ' example, "Y|11|Art|" gives four fields, and the fourth prints as
                            ' "Standards taken : " with nothing after it.
                            sEvent = sLeft(sTemp, iPos - 1) & "|"
                            sTemp = sRight(sTemp, Len(sTemp) - iPos)
                            If InStr(sEvent, (Val(sThisyear) - (Val(sYearLevel) - 11)).ToString & "|") > 0 Then
                                iPos = InStr(sEvent, "|")
                                sPart = 0
                                Do While iPos > 0
                                    sPart = sPart + 1
                                    Select Case sPart
                                        Case 1
                                            ' Each record's text starts with a line break before
                                            ' "Calendar Year", so records written one after
                                            ' another are kept apart.
                                            sString = sString & vbCrLf & "   Calendar Year : " & sLeft(sEvent, iPos - 1)
                                        Case 2
                                            sString = sString & "   Scholastic Year : " & sLeft(sEvent, iPos - 1) & vbCrLf & vbCrLf
                                        Case 3
                                            sString = sString & "   Course : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 4
                                            sString = sString & "      Standards taken : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 5
                                            sString = sString & "      Standards gained : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 6
                                            sString = sString & "      Credits taken : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 7
                                            sString = sString & "      Credits gained : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 8
                                            sString = sString & "      Other assessments taken : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 9
                                            sString = sString & "      Other assessments gained : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                    End Select
                                    sEvent = sRight(sEvent, Len(sEvent) - iPos)
                                    iPos = InStr(sEvent, "|")
                                Loop
                            End If
                            iPos = InStr(sTemp, "~")
                        Loop
                        ' This heading is written whenever the year text occurs in column 96, even
                        ' when no record was printed under it.
                        kidprint(FH, "Star courses in Year 11" & vbCrLf, sString)
                    End If
                End If

                ' This block repeats Year 11 with 12 in both the option test and the arithmetic.
                ' At level 12 the year searched for is Y.
                If optYearAll.Checked Or (optYearCurrent.Checked And Val("" & Sdtb.Rows(0).Item(7)) = 12) Then
                    ' At level 10 this looks for Y + 2, which normally matches no course yet.
                    If InStr(txt, (Val(sThisyear) - (Val(sYearLevel) - 12)).ToString & "|") > 0 Then
                        sString = ""
                        sTemp = txt
                        iPos = InStr(sTemp, "~")
                        Do While iPos > 0
                            sEvent = sLeft(sTemp, iPos - 1) & "|"
                            sTemp = sRight(sTemp, Len(sTemp) - iPos)
                            If InStr(sEvent, (Val(sThisyear) - (Val(sYearLevel) - 12)).ToString & "|") > 0 Then
                                iPos = InStr(sEvent, "|")
                                sPart = 0
                                Do While iPos > 0
                                    sPart = sPart + 1
                                    Select Case sPart
                                        Case 1
                                            sString = sString & vbCrLf & "   Calendar Year : " & sLeft(sEvent, iPos - 1)
                                        Case 2
                                            sString = sString & "   Scholastic Year : " & sLeft(sEvent, iPos - 1) & vbCrLf & vbCrLf
                                        Case 3
                                            sString = sString & "   Course : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 4
                                            sString = sString & "      Standards taken : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 5
                                            sString = sString & "      Standards gained : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 6
                                            sString = sString & "      Credits taken : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 7
                                            sString = sString & "      Credits gained : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 8
                                            sString = sString & "      Other assessments taken : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 9
                                            sString = sString & "      Other assessments gained : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                    End Select
                                    sEvent = sRight(sEvent, Len(sEvent) - iPos)
                                    iPos = InStr(sEvent, "|")
                                Loop
                            End If
                            iPos = InStr(sTemp, "~")
                        Loop
                        ' This heading is written whenever the year text occurs in column 96, even
                        ' when no record was printed under it.
                        kidprint(FH, "Star courses in Year 12" & vbCrLf, sString)
                    End If
                End If

                ' This block repeats the steps above for Year 13. At level 13 it looks for Y, at
                ' level 14 for Y - 1.
                If optYearAll.Checked Or (optYearCurrent.Checked And Val("" & Sdtb.Rows(0).Item(7)) = 13) Then
                    If InStr(txt, (Val(sThisyear) - (Val(sYearLevel) - 13)).ToString & "|") > 0 Then
                        sString = ""
                        sTemp = txt
                        iPos = InStr(sTemp, "~")
                        Do While iPos > 0
                            sEvent = sLeft(sTemp, iPos - 1) & "|"
                            sTemp = sRight(sTemp, Len(sTemp) - iPos)
                            If InStr(sEvent, (Val(sThisyear) - (Val(sYearLevel) - 13)).ToString & "|") > 0 Then
                                iPos = InStr(sEvent, "|")
                                sPart = 0
                                Do While iPos > 0
                                    sPart = sPart + 1
                                    Select Case sPart
                                        Case 1
                                            sString = sString & vbCrLf & "   Calendar Year : " & sLeft(sEvent, iPos - 1)
                                        Case 2
                                            sString = sString & "   Scholastic Year : " & sLeft(sEvent, iPos - 1) & vbCrLf & vbCrLf
                                        Case 3
                                            sString = sString & "   Course : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 4
                                            sString = sString & "      Standards taken : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 5
                                            sString = sString & "      Standards gained : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 6
                                            sString = sString & "      Credits taken : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 7
                                            sString = sString & "      Credits gained : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 8
                                            sString = sString & "      Other assessments taken : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 9
                                            sString = sString & "      Other assessments gained : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                    End Select
                                    sEvent = sRight(sEvent, Len(sEvent) - iPos)
                                    iPos = InStr(sEvent, "|")
                                Loop
                            End If
                            iPos = InStr(sTemp, "~")
                        Loop
                        kidprint(FH, "Star courses in Year 13" & vbCrLf, sString)
                    End If
                End If

                ' This block repeats the steps above for Year 14, the last star-course block. At
                ' level 14 it looks for Y, at level 10 for Y + 4.
                If optYearAll.Checked Or (optYearCurrent.Checked And Val("" & Sdtb.Rows(0).Item(7)) = 14) Then
                    If InStr(txt, (Val(sThisyear) - (Val(sYearLevel) - 14)).ToString & "|") > 0 Then
                        sString = ""
                        sTemp = txt
                        iPos = InStr(sTemp, "~")
                        Do While iPos > 0
                            sEvent = sLeft(sTemp, iPos - 1) & "|"
                            sTemp = sRight(sTemp, Len(sTemp) - iPos)
                            If InStr(sEvent, (Val(sThisyear) - (Val(sYearLevel) - 14)).ToString & "|") > 0 Then
                                iPos = InStr(sEvent, "|")
                                sPart = 0
                                Do While iPos > 0
                                    sPart = sPart + 1
                                    Select Case sPart
                                        Case 1
                                            sString = sString & vbCrLf & "   Calendar Year : " & sLeft(sEvent, iPos - 1)
                                        Case 2
                                            sString = sString & "   Scholastic Year : " & sLeft(sEvent, iPos - 1) & vbCrLf & vbCrLf
                                        Case 3
                                            sString = sString & "   Course : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 4
                                            sString = sString & "      Standards taken : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 5
                                            sString = sString & "      Standards gained : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 6
                                            sString = sString & "      Credits taken : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 7
                                            sString = sString & "      Credits gained : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 8
                                            sString = sString & "      Other assessments taken : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 9
                                            sString = sString & "      Other assessments gained : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                    End Select
                                    sEvent = sRight(sEvent, Len(sEvent) - iPos)
                                    iPos = InStr(sEvent, "|")
                                Loop
                            End If
                            iPos = InStr(sTemp, "~")
                        Loop
                        ' This is the last star-course heading. The Gateway section follows, with
                        ' txt replaced by column 97.
                        kidprint(FH, "Star courses in Year 14" & vbCrLf, sString)
                    End If
                End If

                ' Column 97 holds Gateway data in two parts: placement records before the first
                ' Chr(241) and course records after it. Both parts are "~"-ended records of
                ' "|"-separated fields.
                txt = "" & Sdtb.Rows(0).Item(97)
                ' The Gateway blocks use the same option test as the star courses, so under
                ' "current year" at most one of Years 10 to 14 is written.
                If optYearAll.Checked Or (optYearCurrent.Checked And Val("" & Sdtb.Rows(0).Item(7)) = 10) Then
                    ' Both strings are cleared for each year so nothing from the previous year's
                    ' block is carried into this heading.
                    sCourses = ""
                    sString = ""
                    ' This test looks at the whole column, both parts, so the block runs if the
                    ' year occurs in either part.
                    If InStr(txt, (Val(sThisyear) - (Val(sYearLevel) - 10)).ToString & "|") > 0 Then
                        sString = ""
                        ' The working copy is split below, and txt stays whole for the later
                        ' Gateway years.
                        sTemp = txt
                        ' Only the first Chr(241) splits the text. With none, the whole column is
                        ' treated as placements and sCourses stays empty, so no courses subheading
                        ' is written.
                        iPos = InStr(sTemp, Chr(241))
                        sCourses = ""
                        If iPos > 0 Then
                            ' Everything after the marker is kept as the course part, and the
                            ' marker itself is dropped. For example, "A~B~" & Chr(241) & "C~"
                            ' gives placements "A~B~" and courses "C~".
                            sCourses = sRight(sTemp, Len(sTemp) - iPos)
                            ' The placement part keeps only the text before the marker, so the
                            ' placement loop never reaches course records.
                            sTemp = sLeft(sTemp, iPos - 1)
                        End If
                        iPos = InStr(sTemp, "~")
                        Do While iPos > 0
                            ' The "|" is appended here for the same reason as in star courses, so
                            ' the final field of each placement is read.
                            sEvent = sLeft(sTemp, iPos - 1) & "|"
                            sTemp = sRight(sTemp, Len(sTemp) - iPos)
                            ' At level 11, Year 10 placements are the ones tagged Y - 1.
                            If InStr(sEvent, (Val(sThisyear) - (Val(sYearLevel) - 10)).ToString & "|") > 0 Then
                                ' This subheading is written once for every matching placement
                                ' record, not once per year.
                                sString = sString & vbCrLf & "   Placements taken : " & vbCrLf
                                iPos = InStr(sEvent, "|")
                                sPart = 0
                                Do While iPos > 0
                                    sPart = sPart + 1
                                    ' Placement fields are 1 calendar year, 2 scholastic year, 3
                                    ' placement, 4 area, and 5 to 8 standards and credits. Fields
                                    ' after the eighth are skipped.
                                    Select Case sPart
                                        Case 1
                                            ' The subheading ends with a line break, and this one
                                            ' adds another, so a blank line separates "Placements
                                            ' taken :" from the year line.
                                            sString = sString & vbCrLf & "   Calendar Year : " & sLeft(sEvent, iPos - 1)
                                        Case 2
                                            sString = sString & "   Scholastic Year : " & sLeft(sEvent, iPos - 1) & vbCrLf & vbCrLf
                                        Case 3
                                            sString = sString & "      Placement : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 4
                                            sString = sString & "      Area : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 5
                                            sString = sString & "      Standards taken : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 6
                                            sString = sString & "      Standards gained : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 7
                                            sString = sString & "      Credits taken : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 8
                                            sString = sString & "      Credits gained : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                    End Select
                                    sEvent = sRight(sEvent, Len(sEvent) - iPos)
                                    iPos = InStr(sEvent, "|")
                                Loop
                            End If
                            ' The field loop leaves iPos at 0, so the next "~" is searched for
                            ' again before the placement loop is tested.
                            iPos = InStr(sTemp, "~")
                        Loop
                        ' sCourses is empty when column 97 has no Chr(241) or nothing after it,
                        ' and then only placements are written.
                        If sCourses <> "" Then
                            If InStr(sCourses, (Val(sThisyear) - (Val(sYearLevel) - 10)).ToString & "|") > 0 Then
                                ' The courses subheading is written once, and only if the year
                                ' occurs in the course part. The records are then filtered again
                                ' by the same year test.
                                sString = sString & vbCrLf & "   Courses taken : " & vbCrLf
                                ' The placement loop has finished, so sTemp can be reused for the
                                ' course part.
                                sTemp = sCourses
                                iPos = InStr(sTemp, "~")
                                Do While iPos > 0
                                    sEvent = sLeft(sTemp, iPos - 1) & "|"
                                    sTemp = sRight(sTemp, Len(sTemp) - iPos)
                                    ' Each course record is tested with the same year text, so
                                    ' courses from other years in the same part are skipped.
                                    If InStr(sEvent, (Val(sThisyear) - (Val(sYearLevel) - 10)).ToString & "|") > 0 Then
                                        iPos = InStr(sEvent, "|")
                                        sPart = 0
                                        Do While iPos > 0
                                            sPart = sPart + 1
                                            ' Course fields follow the star-course order: 1
                                            ' calendar year, 2 scholastic year, 3 course, 4 to 9
                                            ' standards, credits and other assessments.
                                            Select Case sPart
                                                Case 1
                                                    sString = sString & vbCrLf & "   Calendar Year : " & sLeft(sEvent, iPos - 1)
                                                Case 2
                                                    ' Here Scholastic Year and Course are indented by
                                                    ' six spaces, not the three used in star courses, so
                                                    ' Gateway courses sit one step further in.
                                                    sString = sString & "      Scholastic Year : " & sLeft(sEvent, iPos - 1) & vbCrLf & vbCrLf
                                                Case 3
                                                    sString = sString & "      Course : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                                Case 4
                                                    sString = sString & "      Standards taken : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                                Case 5
                                                    sString = sString & "      Standards gained : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                                Case 6
                                                    sString = sString & "      Credits taken : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                                Case 7
                                                    sString = sString & "      Credits gained : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                                Case 8
                                                    sString = sString & "      Other assessments taken " & sLeft(sEvent, iPos - 1) & vbCrLf
                                                Case 9
                                                    sString = sString & "      Other assessments gained " & sLeft(sEvent, iPos - 1) & vbCrLf
                                            End Select
                                            sEvent = sRight(sEvent, Len(sEvent) - iPos)
                                            iPos = InStr(sEvent, "|")
                                        Loop
                                    End If
                                    ' The next course record is found in the shortened sTemp
                                    ' before the course loop is tested again.
                                    iPos = InStr(sTemp, "~")
                                Loop
                            End If
                        End If
                    End If
                    ' This is written for every selected year even when sString is empty, so "all
                    ' years" always gives five Gateway headings, one for each of Years 10 to 14.
                    kidprint(FH, "Gateway Placements and Courses in Year 10" & vbCrLf, sString)
                End If

                ' This block repeats Year 10 with 11 in the option test and the arithmetic.
                If optYearAll.Checked Or (optYearCurrent.Checked And Val("" & Sdtb.Rows(0).Item(7)) = 11) Then
                    sCourses = ""
                    sString = ""
                    ' At level 11, Year 11 Gateway records are the ones tagged with this calendar
                    ' year.
                    If InStr(txt, (Val(sThisyear) - (Val(sYearLevel) - 11)).ToString & "|") > 0 Then
                        sString = ""
                        sTemp = txt
                        ' The split is made again from txt, because the previous block used up its
                        ' own copies of sTemp and sCourses.
                        iPos = InStr(sTemp, Chr(241))
                        sCourses = ""
                        If iPos > 0 Then
                            sCourses = sRight(sTemp, Len(sTemp) - iPos)
                            sTemp = sLeft(sTemp, iPos - 1)
                        End If
                        iPos = InStr(sTemp, "~")
                        Do While iPos > 0
                            sEvent = sLeft(sTemp, iPos - 1) & "|"
                            sTemp = sRight(sTemp, Len(sTemp) - iPos)
                            ' At level 12 this matches placements tagged Y - 1.
                            If InStr(sEvent, (Val(sThisyear) - (Val(sYearLevel) - 11)).ToString & "|") > 0 Then
                                sString = sString & vbCrLf & "   Placements taken : " & vbCrLf
                                iPos = InStr(sEvent, "|")
                                sPart = 0
                                Do While iPos > 0
                                    sPart = sPart + 1
                                    Select Case sPart
                                        Case 1
                                            sString = sString & vbCrLf & "   Calendar Year : " & sLeft(sEvent, iPos - 1)
                                        Case 2
                                            sString = sString & "   Scholastic Year : " & sLeft(sEvent, iPos - 1) & vbCrLf & vbCrLf
                                        Case 3
                                            sString = sString & "      Placement : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 4
                                            sString = sString & "      Area : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 5
                                            sString = sString & "      Standards taken : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 6
                                            sString = sString & "      Standards gained : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 7
                                            sString = sString & "      Credits taken : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 8
                                            sString = sString & "      Credits gained : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                    End Select
                                    sEvent = sRight(sEvent, Len(sEvent) - iPos)
                                    iPos = InStr(sEvent, "|")
                                Loop
                            End If
                            iPos = InStr(sTemp, "~")
                        Loop
                        If sCourses <> "" Then
                            ' At level 11 the course part must contain Y followed by "|" for the
                            ' courses subheading to appear.
                            If InStr(sCourses, (Val(sThisyear) - (Val(sYearLevel) - 11)).ToString & "|") > 0 Then
                                sString = sString & vbCrLf & "   Courses taken : " & vbCrLf
                                sTemp = sCourses
                                iPos = InStr(sTemp, "~")
                                Do While iPos > 0
                                    sEvent = sLeft(sTemp, iPos - 1) & "|"
                                    sTemp = sRight(sTemp, Len(sTemp) - iPos)
                                    If InStr(sEvent, (Val(sThisyear) - (Val(sYearLevel) - 11)).ToString & "|") > 0 Then
                                        iPos = InStr(sEvent, "|")
                                        sPart = 0
                                        Do While iPos > 0
                                            sPart = sPart + 1
                                            Select Case sPart
                                                Case 1
                                                    sString = sString & vbCrLf & "   Calendar Year : " & sLeft(sEvent, iPos - 1)
                                                Case 2
                                                    sString = sString & "      Scholastic Year : " & sLeft(sEvent, iPos - 1) & vbCrLf & vbCrLf
                                                Case 3
                                                    sString = sString & "      Course : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                                Case 4
                                                    sString = sString & "      Standards taken : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                                Case 5
                                                    sString = sString & "      Standards gained : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                                Case 6
                                                    sString = sString & "      Credits taken : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                                Case 7
                                                    sString = sString & "      Credits gained : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                                Case 8
                                                    sString = sString & "      Other assessments taken " & sLeft(sEvent, iPos - 1) & vbCrLf
                                                Case 9
                                                    sString = sString & "      Other assessments gained " & sLeft(sEvent, iPos - 1) & vbCrLf
                                            End Select
                                            sEvent = sRight(sEvent, Len(sEvent) - iPos)
                                            iPos = InStr(sEvent, "|")
                                        Loop
                                    End If
                                    iPos = InStr(sTemp, "~")
                                Loop
                            End If
                        End If
                    End If
                    kidprint(FH, "Gateway Placements and Courses in Year 11" & vbCrLf, sString)
                End If

                ' This block repeats the Gateway steps for Year 12.
                If optYearAll.Checked Or (optYearCurrent.Checked And Val("" & Sdtb.Rows(0).Item(7)) = 12) Then
                    sCourses = ""
                    sString = ""
                    ' At level 12 this looks for Y, at level 10 for Y + 2.
                    If InStr(txt, (Val(sThisyear) - (Val(sYearLevel) - 12)).ToString & "|") > 0 Then
                        sString = ""
                        sTemp = txt
                        ' The split is made again from txt, because the previous block used up its
                        ' own copies of sTemp and sCourses.
                        iPos = InStr(sTemp, Chr(241))
                        sCourses = ""
                        If iPos > 0 Then
                            sCourses = sRight(sTemp, Len(sTemp) - iPos)
                            sTemp = sLeft(sTemp, iPos - 1)
                        End If
                        iPos = InStr(sTemp, "~")
                        Do While iPos > 0
                            sEvent = sLeft(sTemp, iPos - 1) & "|"
                            sTemp = sRight(sTemp, Len(sTemp) - iPos)
                            If InStr(sEvent, (Val(sThisyear) - (Val(sYearLevel) - 12)).ToString & "|") > 0 Then
                                sString = sString & vbCrLf & "   Placements taken : " & vbCrLf
                                iPos = InStr(sEvent, "|")
                                sPart = 0
                                Do While iPos > 0
                                    sPart = sPart + 1
                                    Select Case sPart
                                        Case 1
                                            sString = sString & vbCrLf & "   Calendar Year : " & sLeft(sEvent, iPos - 1)
                                        Case 2
                                            sString = sString & "   Scholastic Year : " & sLeft(sEvent, iPos - 1) & vbCrLf & vbCrLf
                                        Case 3
                                            sString = sString & "      Placement : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 4
                                            sString = sString & "      Area : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 5
                                            sString = sString & "      Standards taken : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 6
                                            sString = sString & "      Standards gained : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 7
                                            sString = sString & "      Credits taken : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 8
                                            sString = sString & "      Credits gained : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                    End Select
                                    sEvent = sRight(sEvent, Len(sEvent) - iPos)
                                    iPos = InStr(sEvent, "|")
                                Loop
                            End If
                            iPos = InStr(sTemp, "~")
                        Loop
                        If sCourses <> "" Then
                            If InStr(sCourses, (Val(sThisyear) - (Val(sYearLevel) - 12)).ToString & "|") > 0 Then
                                sString = sString & vbCrLf & "   Courses taken : " & vbCrLf
                                sTemp = sCourses
                                iPos = InStr(sTemp, "~")
                                Do While iPos > 0
                                    sEvent = sLeft(sTemp, iPos - 1) & "|"
                                    sTemp = sRight(sTemp, Len(sTemp) - iPos)
                                    If InStr(sEvent, (Val(sThisyear) - (Val(sYearLevel) - 12)).ToString & "|") > 0 Then
                                        iPos = InStr(sEvent, "|")
                                        sPart = 0
                                        Do While iPos > 0
                                            sPart = sPart + 1
                                            Select Case sPart
                                                Case 1
                                                    sString = sString & vbCrLf & "   Calendar Year : " & sLeft(sEvent, iPos - 1)
                                                Case 2
                                                    sString = sString & "      Scholastic Year : " & sLeft(sEvent, iPos - 1) & vbCrLf & vbCrLf
                                                Case 3
                                                    sString = sString & "      Course : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                                Case 4
                                                    sString = sString & "      Standards taken : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                                Case 5
                                                    sString = sString & "      Standards gained : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                                Case 6
                                                    sString = sString & "      Credits taken : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                                Case 7
                                                    sString = sString & "      Credits gained : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                                Case 8
                                                    sString = sString & "      Other assessments taken " & sLeft(sEvent, iPos - 1) & vbCrLf
                                                Case 9
                                                    sString = sString & "      Other assessments gained " & sLeft(sEvent, iPos - 1) & vbCrLf
                                            End Select
                                            sEvent = sRight(sEvent, Len(sEvent) - iPos)
                                            iPos = InStr(sEvent, "|")
                                        Loop
                                    End If
                                    iPos = InStr(sTemp, "~")
                                Loop
                            End If
                        End If
                    End If
                    ' This heading is written for Year 12 even when sString stayed empty.
                    kidprint(FH, "Gateway Placements and Courses in Year 12" & vbCrLf, sString)
                End If

                ' This block repeats the Gateway steps for Year 13.
                If optYearAll.Checked Or (optYearCurrent.Checked And Val("" & Sdtb.Rows(0).Item(7)) = 13) Then
                    sCourses = ""
                    sString = ""
                    ' At level 13 this looks for Y, at level 14 for Y - 1.
                    If InStr(txt, (Val(sThisyear) - (Val(sYearLevel) - 13)).ToString & "|") > 0 Then
                        sString = ""
                        sTemp = txt
                        ' The split is made again from txt, because the previous block used up its
                        ' own copies of sTemp and sCourses.
                        iPos = InStr(sTemp, Chr(241))
                        sCourses = ""
                        If iPos > 0 Then
                            sCourses = sRight(sTemp, Len(sTemp) - iPos)
                            sTemp = sLeft(sTemp, iPos - 1)
                        End If
                        iPos = InStr(sTemp, "~")
                        Do While iPos > 0
                            sEvent = sLeft(sTemp, iPos - 1) & "|"
                            sTemp = sRight(sTemp, Len(sTemp) - iPos)
                            If InStr(sEvent, (Val(sThisyear) - (Val(sYearLevel) - 13)).ToString & "|") > 0 Then
                                sString = sString & vbCrLf & "   Placements taken : " & vbCrLf
                                iPos = InStr(sEvent, "|")
                                sPart = 0
                                Do While iPos > 0
                                    sPart = sPart + 1
                                    Select Case sPart
                                        Case 1
                                            sString = sString & vbCrLf & "   Calendar Year : " & sLeft(sEvent, iPos - 1)
                                        Case 2
                                            sString = sString & "   Scholastic Year : " & sLeft(sEvent, iPos - 1) & vbCrLf & vbCrLf
                                        Case 3
                                            sString = sString & "      Placement : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 4
                                            sString = sString & "      Area : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 5
                                            sString = sString & "      Standards taken : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 6
                                            sString = sString & "      Standards gained : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 7
                                            sString = sString & "      Credits taken : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 8
                                            sString = sString & "      Credits gained : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                    End Select
                                    sEvent = sRight(sEvent, Len(sEvent) - iPos)
                                    iPos = InStr(sEvent, "|")
                                Loop
                            End If
                            iPos = InStr(sTemp, "~")
                        Loop
                        If sCourses <> "" Then
                            If InStr(sCourses, (Val(sThisyear) - (Val(sYearLevel) - 13)).ToString & "|") > 0 Then
                                sString = sString & vbCrLf & "   Courses taken : " & vbCrLf
                                sTemp = sCourses
                                iPos = InStr(sTemp, "~")
                                Do While iPos > 0
                                    sEvent = sLeft(sTemp, iPos - 1) & "|"
                                    sTemp = sRight(sTemp, Len(sTemp) - iPos)
                                    If InStr(sEvent, (Val(sThisyear) - (Val(sYearLevel) - 13)).ToString & "|") > 0 Then
                                        iPos = InStr(sEvent, "|")
                                        sPart = 0
                                        Do While iPos > 0
                                            sPart = sPart + 1
                                            Select Case sPart
                                                Case 1
                                                    sString = sString & vbCrLf & "   Calendar Year : " & sLeft(sEvent, iPos - 1)
                                                Case 2
                                                    sString = sString & "      Scholastic Year : " & sLeft(sEvent, iPos - 1) & vbCrLf & vbCrLf
                                                Case 3
                                                    sString = sString & "      Course : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                                Case 4
                                                    sString = sString & "      Standards taken : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                                Case 5
                                                    sString = sString & "      Standards gained : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                                Case 6
                                                    sString = sString & "      Credits taken : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                                Case 7
                                                    sString = sString & "      Credits gained : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                                Case 8
                                                    sString = sString & "      Other assessments taken " & sLeft(sEvent, iPos - 1) & vbCrLf
                                                Case 9
                                                    sString = sString & "      Other assessments gained " & sLeft(sEvent, iPos - 1) & vbCrLf
                                            End Select
                                            sEvent = sRight(sEvent, Len(sEvent) - iPos)
                                            iPos = InStr(sEvent, "|")
                                        Loop
                                    End If
                                    iPos = InStr(sTemp, "~")
                                Loop
                            End If
                        End If
                    End If
                    kidprint(FH, "Gateway Placements and Courses in Year 13" & vbCrLf, sString)
                End If

                ' This block repeats the Gateway steps for Year 14, the last Gateway block.
                If optYearAll.Checked Or (optYearCurrent.Checked And Val("" & Sdtb.Rows(0).Item(7)) = 14) Then
                    sCourses = ""
                    sString = ""
                    ' At level 14 this looks for Y, at level 10 for Y + 4.
                    If InStr(txt, (Val(sThisyear) - (Val(sYearLevel) - 14)).ToString & "|") > 0 Then
                        sString = ""
                        sTemp = txt
                        ' The split is made again from txt, because the previous block used up its
                        ' own copies of sTemp and sCourses.
                        iPos = InStr(sTemp, Chr(241))
                        sCourses = ""
                        If iPos > 0 Then
                            sCourses = sRight(sTemp, Len(sTemp) - iPos)
                            sTemp = sLeft(sTemp, iPos - 1)
                        End If
                        iPos = InStr(sTemp, "~")
                        Do While iPos > 0
                            sEvent = sLeft(sTemp, iPos - 1) & "|"
                            sTemp = sRight(sTemp, Len(sTemp) - iPos)
                            If InStr(sEvent, (Val(sThisyear) - (Val(sYearLevel) - 14)).ToString & "|") > 0 Then
                                sString = sString & vbCrLf & "   Placements taken : " & vbCrLf
                                iPos = InStr(sEvent, "|")
                                sPart = 0
                                Do While iPos > 0
                                    sPart = sPart + 1
                                    Select Case sPart
                                        Case 1
                                            sString = sString & vbCrLf & "   Calendar Year : " & sLeft(sEvent, iPos - 1)
                                        Case 2
                                            sString = sString & "   Scholastic Year : " & sLeft(sEvent, iPos - 1) & vbCrLf & vbCrLf
                                        Case 3
                                            sString = sString & "      Placement : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 4
                                            sString = sString & "      Area : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 5
                                            sString = sString & "      Standards taken : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 6
                                            sString = sString & "      Standards gained : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 7
                                            sString = sString & "      Credits taken : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 8
                                            sString = sString & "      Credits gained : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                    End Select
                                    sEvent = sRight(sEvent, Len(sEvent) - iPos)
                                    iPos = InStr(sEvent, "|")
                                Loop
                            End If
                            iPos = InStr(sTemp, "~")
                        Loop
                        If sCourses <> "" Then
                            If InStr(sCourses, (Val(sThisyear) - (Val(sYearLevel) - 14)).ToString & "|") > 0 Then
                                sString = sString & vbCrLf & "   Courses taken : " & vbCrLf
                                sTemp = sCourses
                                iPos = InStr(sTemp, "~")
                                Do While iPos > 0
                                    sEvent = sLeft(sTemp, iPos - 1) & "|"
                                    sTemp = sRight(sTemp, Len(sTemp) - iPos)
                                    If InStr(sEvent, (Val(sThisyear) - (Val(sYearLevel) - 14)).ToString & "|") > 0 Then
                                        iPos = InStr(sEvent, "|")
                                        sPart = 0
                                        Do While iPos > 0
                                            sPart = sPart + 1
                                            Select Case sPart
                                                Case 1
                                                    sString = sString & vbCrLf & "   Calendar Year : " & sLeft(sEvent, iPos - 1)
                                                Case 2
                                                    sString = sString & "      Scholastic Year : " & sLeft(sEvent, iPos - 1) & vbCrLf & vbCrLf
                                                Case 3
                                                    sString = sString & "      Course : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                                Case 4
                                                    sString = sString & "      Standards taken : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                                Case 5
                                                    sString = sString & "      Standards gained : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                                Case 6
                                                    sString = sString & "      Credits taken : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                                Case 7
                                                    sString = sString & "      Credits gained : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                                Case 8
                                                    sString = sString & "      Other assessments taken " & sLeft(sEvent, iPos - 1) & vbCrLf
                                                Case 9
                                                    sString = sString & "      Other assessments gained " & sLeft(sEvent, iPos - 1) & vbCrLf
                                            End Select
                                            sEvent = sRight(sEvent, Len(sEvent) - iPos)
                                            iPos = InStr(sEvent, "|")
                                        Loop
                                    End If
                                    iPos = InStr(sTemp, "~")
                                Loop
                            End If
                        End If
                    End If
                    ' This is the last Gateway heading. The other pathways section follows, with
                    ' txt replaced by column 98.
                    kidprint(FH, "Gateway Placements and Courses in Year 14" & vbCrLf, sString)
                End If


                ' Column 98 holds other pathway records. Their fields are 1 calendar year, 2
                ' scholastic year, 3 date from, 4 date to, 5 employer and 6 details; any further
                ' fields are skipped. sCourses is not used in these blocks.
                txt = "" & Sdtb.Rows(0).Item(98)

                ' This uses the same option test as the other Year 10 sections, so under "current
                ' year" a student at Years 7 to 9 gets no other-pathway heading.
                If optYearAll.Checked Or (optYearCurrent.Checked And Val("" & Sdtb.Rows(0).Item(7)) = 10) Then
                    sCourses = ""
                    sString = ""
                    ' At level 11, Year 10 pathways are the ones tagged Y - 1.
                    If InStr(txt, (Val(sThisyear) - (Val(sYearLevel) - 10)).ToString & "|") > 0 Then
                        sString = ""
                        sTemp = txt
                        iPos = InStr(sTemp, "~")
                        Do While iPos > 0
                            ' The "|" is appended so that field 6, Details, is read even when the
                            ' record ends without a "|".
                            sEvent = sLeft(sTemp, iPos - 1) & "|"
                            sTemp = sRight(sTemp, Len(sTemp) - iPos)
                            If InStr(sEvent, (Val(sThisyear) - (Val(sYearLevel) - 10)).ToString & "|") > 0 Then
                                iPos = InStr(sEvent, "|")
                                sPart = 0
                                Do While iPos > 0
                                    sPart = sPart + 1
                                    Select Case sPart
                                        Case 1
                                            ' Each record begins with a line break before
                                            ' "Calendar Year", which keeps records written one
                                            ' after another apart.
                                            sString = sString & vbCrLf & "   Calendar Year : " & sLeft(sEvent, iPos - 1)
                                        Case 2
                                            sString = sString & "   Scholastic Year : " & sLeft(sEvent, iPos - 1) & vbCrLf & vbCrLf
                                        Case 3
                                            ' Dates, employer and details use the same three-space
                                            ' indent as the year line, unlike the six-space
                                            ' figures in star courses.
                                            sString = sString & "   Date from : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 4
                                            sString = sString & "   Date to : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 5
                                            sString = sString & "   Employer : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 6
                                            sString = sString & "   Details : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                    End Select
                                    sEvent = sRight(sEvent, Len(sEvent) - iPos)
                                    iPos = InStr(sEvent, "|")
                                Loop
                            End If
                            ' The field loop leaves iPos at 0, so it is reset from sTemp here.
                            ' Without it, only the first matched pathway would be listed.
                            iPos = InStr(sTemp, "~")
                        Loop

                    End If
                    ' As with Gateway, this heading is written for every selected year even when
                    ' nothing matched.
                    kidprint(FH, "Other Pathways in Year 10" & vbCrLf, sString)
                End If

                If optYearAll.Checked Or (optYearCurrent.Checked And Val("" & Sdtb.Rows(0).Item(7)) = 11) Then
                    sCourses = ""
                    sString = ""
                    ' Other pathways use the same un-anchored year test as star courses and
                    ' Gateway, not the "/"-anchored one used for events.
                    If InStr(txt, (Val(sThisyear) - (Val(sYearLevel) - 11)).ToString & "|") > 0 Then
                        sString = ""
                        sTemp = txt
                        iPos = InStr(sTemp, "~")
                        Do While iPos > 0
                            sEvent = sLeft(sTemp, iPos - 1) & "|"
                            sTemp = sRight(sTemp, Len(sTemp) - iPos)
                            If InStr(sEvent, (Val(sThisyear) - (Val(sYearLevel) - 11)).ToString & "|") > 0 Then
                                iPos = InStr(sEvent, "|")
                                sPart = 0
                                Do While iPos > 0
                                    sPart = sPart + 1
                                    Select Case sPart
                                        Case 1
                                            sString = sString & vbCrLf & "   Calendar Year : " & sLeft(sEvent, iPos - 1)
                                        Case 2
                                            sString = sString & "   Scholastic Year : " & sLeft(sEvent, iPos - 1) & vbCrLf & vbCrLf
                                        Case 3
                                            sString = sString & "   Date from : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 4
                                            sString = sString & "   Date to : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 5
                                            sString = sString & "   Employer : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 6
                                            sString = sString & "   Details : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                    End Select
                                    sEvent = sRight(sEvent, Len(sEvent) - iPos)
                                    iPos = InStr(sEvent, "|")
                                Loop
                            End If
                            iPos = InStr(sTemp, "~")
                        Loop

                    End If
                    kidprint(FH, "Other Pathways in Year 11" & vbCrLf, sString)
                End If

                ' This block repeats Year 11 with 12. At level 12 it looks for Y.
                If optYearAll.Checked Or (optYearCurrent.Checked And Val("" & Sdtb.Rows(0).Item(7)) = 12) Then
                    sCourses = ""
                    sString = ""
                    If InStr(txt, (Val(sThisyear) - (Val(sYearLevel) - 12)).ToString & "|") > 0 Then
                        sString = ""
                        sTemp = txt
                        iPos = InStr(sTemp, "~")
                        Do While iPos > 0
                            sEvent = sLeft(sTemp, iPos - 1) & "|"
                            sTemp = sRight(sTemp, Len(sTemp) - iPos)
                            If InStr(sEvent, (Val(sThisyear) - (Val(sYearLevel) - 12)).ToString & "|") > 0 Then
                                iPos = InStr(sEvent, "|")
                                sPart = 0
                                Do While iPos > 0
                                    sPart = sPart + 1
                                    Select Case sPart
                                        Case 1
                                            sString = sString & vbCrLf & "   Calendar Year : " & sLeft(sEvent, iPos - 1)
                                        Case 2
                                            sString = sString & "   Scholastic Year : " & sLeft(sEvent, iPos - 1) & vbCrLf & vbCrLf
                                        Case 3
                                            sString = sString & "   Date from : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 4
                                            sString = sString & "   Date to : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 5
                                            sString = sString & "   Employer : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 6
                                            sString = sString & "   Details : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                    End Select
                                    sEvent = sRight(sEvent, Len(sEvent) - iPos)
                                    iPos = InStr(sEvent, "|")
                                Loop
                            End If
                            iPos = InStr(sTemp, "~")
                        Loop

                    End If
                    kidprint(FH, "Other Pathways in Year 12" & vbCrLf, sString)
                End If

                ' This block repeats the pathway steps for Year 13. At level 13 it looks for Y, at
                ' level 14 for Y - 1.
                If optYearAll.Checked Or (optYearCurrent.Checked And Val("" & Sdtb.Rows(0).Item(7)) = 13) Then
                    sCourses = ""
                    sString = ""
                    If InStr(txt, (Val(sThisyear) - (Val(sYearLevel) - 13)).ToString & "|") > 0 Then
                        sString = ""
                        sTemp = txt
                        iPos = InStr(sTemp, "~")
                        Do While iPos > 0
                            sEvent = sLeft(sTemp, iPos - 1) & "|"
                            sTemp = sRight(sTemp, Len(sTemp) - iPos)
                            If InStr(sEvent, (Val(sThisyear) - (Val(sYearLevel) - 13)).ToString & "|") > 0 Then
                                iPos = InStr(sEvent, "|")
                                sPart = 0
                                Do While iPos > 0
                                    sPart = sPart + 1
                                    Select Case sPart
                                        Case 1
                                            sString = sString & vbCrLf & "   Calendar Year : " & sLeft(sEvent, iPos - 1)
                                        Case 2
                                            sString = sString & "   Scholastic Year : " & sLeft(sEvent, iPos - 1) & vbCrLf & vbCrLf
                                        Case 3
                                            sString = sString & "   Date from : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 4
                                            sString = sString & "   Date to : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 5
                                            sString = sString & "   Employer : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 6
                                            sString = sString & "   Details : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                    End Select
                                    sEvent = sRight(sEvent, Len(sEvent) - iPos)
                                    iPos = InStr(sEvent, "|")
                                Loop
                            End If
                            iPos = InStr(sTemp, "~")
                        Loop

                    End If
                    kidprint(FH, "Other Pathways in Year 13" & vbCrLf, sString)
                End If

                ' This block repeats the pathway steps for Year 14, the last FI block. At level 10
                ' it looks for Y + 4.
                If optYearAll.Checked Or (optYearCurrent.Checked And Val("" & Sdtb.Rows(0).Item(7)) = 14) Then
                    sCourses = ""
                    sString = ""
                    If InStr(txt, (Val(sThisyear) - (Val(sYearLevel) - 14)).ToString & "|") > 0 Then
                        sString = ""
                        sTemp = txt
                        iPos = InStr(sTemp, "~")
                        Do While iPos > 0
                            sEvent = sLeft(sTemp, iPos - 1) & "|"
                            sTemp = sRight(sTemp, Len(sTemp) - iPos)
                            If InStr(sEvent, (Val(sThisyear) - (Val(sYearLevel) - 14)).ToString & "|") > 0 Then
                                iPos = InStr(sEvent, "|")
                                sPart = 0
                                Do While iPos > 0
                                    sPart = sPart + 1
                                    Select Case sPart
                                        Case 1
                                            sString = sString & vbCrLf & "   Calendar Year : " & sLeft(sEvent, iPos - 1)
                                        Case 2
                                            sString = sString & "   Scholastic Year : " & sLeft(sEvent, iPos - 1) & vbCrLf & vbCrLf
                                        Case 3
                                            sString = sString & "   Date from : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 4
                                            sString = sString & "   Date to : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 5
                                            sString = sString & "   Employer : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                        Case 6
                                            sString = sString & "   Details : " & sLeft(sEvent, iPos - 1) & vbCrLf
                                    End Select
                                    sEvent = sRight(sEvent, Len(sEvent) - iPos)
                                    iPos = InStr(sEvent, "|")
                                Loop
                            End If
                            iPos = InStr(sTemp, "~")
                        Loop

                    End If
                    ' This is the last FI heading. Any qualification results are written after it.
                    kidprint(FH, "Other Pathways in Year 14" & vbCrLf, sString)
                End If
            End If

            ' Qualification results come from column 129 and are written after all FI sections.
            ' print_nzqa writes to the same open file, so it has to run before FileClose.
            If optNZQADetails.Checked Or optBoth.Checked Then
                ' The "" prefix turns a DBNull column 129 into an empty string before it is passed
                ' on.
                sTemp = "" & Sdtb.Rows(0).Item(129)
                ' print_nzqa receives the open file number and the text of column 129. With
                ' qualification results only, its output comes straight after the two header
                ' lines.
                print_nzqa(FH, sTemp)
            End If


            ' This releases FH, even when an error is raised. It only runs when a row was found,
            ' which is also the only case in which the file was opened.
            Finally
                ' Closing releases the number, so FreeFile can hand it out again on the next call.
                FileClose(FH)
            End Try
        End If
        Finally
            ' WDA is disposed whether or not a row was found and whether or not an error was
            ' raised after the connection opened.
            WDA.Dispose()
        End Try

        ' This runs whether or not a row was found.
        Sdtb.Dispose()
        ' This line is reached only when no error escaped the method. After an error, the label
        ' still shows the last student's name.
        lblWhichkid.Text = "All complete"
        ' As above, Refresh repaints the label at once, while the UI thread is still running this
        ' method.
        lblWhichkid.Refresh()

    End Sub
End Class
