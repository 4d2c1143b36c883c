' Works out a student's literacy and numeracy results from the unit grid, exports the student's
' results to a text file, moves between students, and sets up the work-experience grid. The
' literacy and numeracy calculation reads standards.txt to add codes to the lookup lists. It then
' totals credits from grdUnits into iTcredits and writes "Passed" into grdLitNum, whose cells the
' export later copies out. The Back and Next buttons share iStudentrow with the student list, and
' the experience handlers share iExprow and grdWork with clear_experience.
Imports System.Drawing.Color
Partial Public Class frmFIStudents
    Inherits System.Windows.Forms.Form

#Region "NSW code"
#End Region

    ''' <summary>
    ''' Rebuilds grdLitNum from scratch on each call, so results from a previous student never carry
    ''' over. Codes are matched as "|code|" substrings of pipe-delimited lists, which stops one code
    ''' matching inside a longer one. iWhich only decides whether the summary message box appears;
    ''' the grid is updated either way.
    ''' </summary>
    Private Sub calculate_literacy_and_numeracy(ByVal iWhich As Integer)
        '--------------------------------------
        ' Controlling function for calculate numeracy and literacy
        '--------------------------------------
        Dim iFile As Integer
        Dim iCount As Integer
        Dim iCC() As Integer
        Dim iStart As Integer
        Dim iPos1 As Integer
        Dim iPos2 As Integer
        Dim sTest As String
        Dim sTage As String
        Dim sUEread As String
        Dim sUEwrite As String
        Dim sUEnumbers As String
        Dim sLit As String
        Dim sLiteng As String
        Dim sLitteReo As String
        Dim sNum As String
        Dim lUnitcode As Long
        Dim sLine As String
        Dim iKLU As Integer
        Dim iRow As Integer
        Dim iFirstlitcred As Integer
        Dim iTotalLit As Integer
        Dim iTotalNum As Integer
        Dim iTotallit1 As Integer
        Dim iTotalnum1 As Integer
        Dim iTotallit2 As Integer
        Dim iTotalnum2 As Integer

        Dim sMessage As String
        ' Slots 1 to 10 are used, and each holds a pipe-delimited code list whose credits go to
        ' the same-numbered iTcredits slot.
        Dim sNsumm(10) As String 'The alloocted unit standards levels this year
        ' Slots 3 and 5 to 14 are totalled below, and each stays 0 unless a matching achieved unit
        ' is found.
        Dim iTcredits(14) As Integer 'totals of ued credits during
#Region "NSW code 1"
        ' Row 0 is Level 1, row 1 is Level 2 and row 2 holds UE numeracy plus two clickable cells
        ' (2,2) and (2,3) that grdLitNum_Click acts on. Columns 1 and 3 receive the "Passed"
        ' results.
        With grdLitNum
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Cell(0, 0).Text = "Level 1 Literacy"
            .Cell(0, 2).Text = "Level 1 Numeracy"
            .Cell(1, 0).Text = "Level 2 Reading"
            .Cell(1, 2).Text = "Level 2 Writing"

            .Cell(2, 0).Text = "UE Numeracy"
            .Cell(2, 3).Text = "Recalculate"
            .Cell(2, 2).Text = "NCEA Entry calculator"

            .Column(0).Alignment = 10
            .Column(1).Alignment = 10
            .Column(2).Alignment = 10
            .Column(3).Alignment = 10

            .Column(0).Width = 200
            .Column(1).Width = 92
            .Column(2).Width = 200
            .Column(3).Width = 92

        End With

#End Region
        'THe themes for the standards

        For iRow = 1 To 10
            ' Starting every list as a lone "|" means a "|code|" search cannot match until codes
            ' are appended.
            sNsumm(iRow) = "|"
        Next
        ' Seeded here and then extended while reading standards.txt, with no duplicates added.
        sNsumm(3) = "|26623|26626|26627|"
        ' Standards about Numeracy Literacy and pronunceation as such
        sLit = "|26623|26626|26627|"
        ' This list has no leading "|", so its first code cannot match a "|code|" search.
        sNum = "91175|90846|91187|91226|91011|91244|91247|91035|91036|91038|91263|91264|91265|91266|91267|91268|90989|91168|91170|91171|91173|91176|91177|90918|91289|90925|91153|90930|91161|91010|91026|91027|91028|91029|91030|91031|91032|91033|91034|91037|91256|91257|91258|" & _
                "91259|91260|91261|91262|91269|90935|90937|90938|90939|90940|90941|90942|90943|91064|91065|"
        'standards about reading in English
        sLiteng = "|26622|26624|26625|"
        sLitteReo = "90976|90979|90980|90981|90982|91174|91175|91179|90919|90920|90160|90921|90155|90923|90924|91290|91291|91292|91293|91294|91295|91296|91297|91298|91015|91016|91017|91018|91019|91020|91180|91181|91182|91183|91184|91185|91186|90926|90927|90928|90929|91154|91155|91156|91157|91158|91159|90837|90838|90839|90840|90841|90842|90843|90844|90845|90846|90847|90848|90931|91163|91164|91165|91166|91021|91022|91023|91024|91025|91200|91201|91202|91203|91204|90860|90861|90005|91211|91212|90006|90997|90998|90999|91000|90009|90011|91213|91214|91215|91216|91217|91218|91219|91220|91221|91187|91188|91189|91190|91191|91192|91193|90983|90984|90985|90986|90987|90988|91222|91223|91224|91225|91226|91227|91228|90810|90811|90812|90813|90814|90815|90849|90850|90851|90052|90053|90857|90855|90852|90853|90854|90856|91098|91099|91100|91101|91102|91103|91104|91105|91106|91107|91007|91008|91009|91011|91012|91013|91240|91241|91242|91243|91244|91245|91246|91247|90971|90972|91097|90973|90974|90975|91235|91236|91237|91238|91239|91001|91002|91003|91004|91005|91006|91229|91230|91231|91232|91233|91234|90957|90958|90959|90960|90961|91299|91300|91301|91302|91303|91304|90862|90863|90864|90865|90866|91194|91195|91196|91197|91198|91035|91036|91038|91263|91264|91265|91266|91267|91268|90989|90990|90991|90992|90995|90996|91248|91249|91250|91251|91252|91253|91254|91255|91094|91095|91276|91277|91278|90963|90965|90966|90967|90968|90970|91328|91329|91331|91332|91333|91335|91336|90936|91168|91169|91170|91171|91172|91173|90816|90817|90818|90819|90820|90821|90822|90823|90948|90952|90953|90954|90955|91039|91040|91041|91042|91043|91279|91280|91281|91282|91283|91044|91048|91049|91050|91051|91052|91053|91054|91055|" & _
                "91354|91358|91359|91360|91361|91362|91354|91364|91365|91059|91060|91061|91062|91347|91346|91348|91349|91069|91340|91070|91072|91074|91077|91080|91367|91369|91371|91374|91377|91083|91084|91352|91353|91085|91086|91087|91088|91089|91284|91285|91286|91287|91288|90135|90137|90801|90802|90803|90804|90805|90442|90750|90751|90752|90753|90754|90755|90756|90913|91305|91306|91307|91308|91309|"

        ' The leading "|" lets the first code in the list match a "|code|" search.
        sLitteReo = "|" & sLitteReo
        ' Without the standards file the grid keeps only its headings and no totals are worked
        ' out.
        If Dir(sDbasepath & "/standards.txt") = "" Then
            MsgBox("Unable to find the file of standards" & Chr(13) & "Unable to determin literacy and numeracy")
            Exit Sub
        End If
        ' Each line is read as '*'-separated fields: the unit code comes first, then up to four
        ' more fields are stripped, and the rest is searched for tokens.
        iFile = FreeFile()
        FileOpen(iFile, sDbasepath & "/standards.txt", OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
        Do While Not EOF(iFile)
            sLine = LineInput(iFile)
            iPos1 = InStr(sLine, "*")
            If iPos1 > 0 Then
                ' Val stops at the first non-numeric character, so a line such as "90846*..."
                ' yields 90846.
                lUnitcode = Val(sLeft(sLine, iPos1 - 1))
                sLine = sRight(sLine, Len(sLine) - iPos1)
                If lUnitcode = 90151 Then
                    sLine = sLine
                End If
                iStart = 0
                ' A line with fewer than four further '*' separators keeps whatever is left after
                ' the ones found.
                For iCount = 1 To 4
                    iPos1 = InStr(sLine, "*")
                    If iPos1 > 0 Then
                        iStart = Val(sLeft(sLine, iPos1 - 1))
                        sLine = sRight(sLine, Len(sLine) - iPos1)
                    End If
                Next iCount
                ' The code is added to the slot 3 list if the remaining fields hold any one of the
                ' three token pairs. Because the tokens end in '*', a field written last on the
                ' line without a trailing '*' is not seen.
                If (InStr(sLine, "68*") > 0 And InStr(sLine, "40*") > 0) Or
                    (InStr(sLine, "68*") > 0 And InStr(sLine, "298*") > 0) Or
                    (InStr(sLine, "347*") > 0 And InStr(sLine, "1406*") > 0) Then
                    ' The duplicate check keeps the list free of repeats even if a code appears on
                    ' several lines.
                    If InStr(sNsumm(3), "|" & lUnitcode.ToString & "|") = 0 Then
                        sNsumm(3) = sNsumm(3) & lUnitcode.ToString & "|"
                    End If
                End If

            End If
            ' Slots 5 to 10 are reassigned on every line read, so they hold these fixed lists once
            ' at least one line has been read.
            sNsumm(5) = "|90721|90722|90723|90724|90726|90377|90378|" &
                "90379|90380|90381|91098|91099|91100|91104|91105|91106|" &
                "8834|8823|" &
                "12427|12428|12430|12429|" &
                "12905|12419|12420|12421|12422|"
            sNsumm(6) = "|90720|90375|90376|91101|" &
                "8841|8842|" & "8835|8825|"
            sNsumm(7) = "|90721|90722|90723|90726|90377|90378|" &
                "90379|90381|91098|91099|91100|"
            sNsumm(8) = "|90441|90752|90753|90781|90784|90786|" &
                "90789|91286|"
            sNsumm(9) = "|90754|90755|90770|90757|90782|90783|" &
                "90787|90790|91287|91288|"
            ' InStr on an empty string returns 0, so once this runs the slot 10 branch below adds
            ' no credits.
            sNsumm(10) = ""
        Loop

        ' Each line of grdUnits is then checked. Column 3 holds the code, column 5 the credits and
        ' column 6 the grade.
        FileClose(iFile)
        'now go through all the stuff we have gained and see what we have

        For iRow = 1 To grdUnits.Rows - 1
            ' If the cell text is "90846 Science", it becomes "|90846 Science|". Cutting at the
            ' space gives "|90846" and adding "|" gives "|90846|".
            sLine = "|" & grdUnits.Cell(iRow, 3).Text & "|"
            iPos1 = InStr(sLine, " ")
            If iPos1 > 0 Then
                sLine = sLeft(sLine, iPos1 - 1) & "|"
            End If

            ' Only grades A, M or E count. The empty test is needed because InStr returns a match
            ' position when the searched-for text is empty.
            If InStr("AME", grdUnits.Cell(iRow, 6).Text) > 0 And
                grdUnits.Cell(iRow, 6).Text <> "" Then
                ' The first matching list wins, so a code held in several lists counts once. For
                ' example, 91098 is in slots 7 and 5 and in sLitteReo, but it is totalled only
                ' into slot 7 because slot 7 is tested first.
                If InStr(sNsumm(10), sLine) > 0 Then
                    ' Val turns a blank or non-numeric credit cell into 0.
                    iTcredits(10) = iTcredits(10) + Val(grdUnits.Cell(iRow, 5).Text)
                ElseIf InStr(sNsumm(9), sLine) > 0 Then
                    iTcredits(9) = iTcredits(9) + Val(grdUnits.Cell(iRow, 5).Text)
                ElseIf InStr(sNsumm(8), sLine) > 0 Then
                    iTcredits(8) = iTcredits(8) + Val(grdUnits.Cell(iRow, 5).Text)
                ElseIf InStr(sNsumm(7), sLine) > 0 Then
                    iTcredits(7) = iTcredits(7) + Val(grdUnits.Cell(iRow, 5).Text)
                ElseIf InStr(sNsumm(6), sLine) > 0 Then
                    iTcredits(6) = iTcredits(6) + Val(grdUnits.Cell(iRow, 5).Text)
                ElseIf InStr(sNsumm(5), sLine) > 0 Then
                    iTcredits(5) = iTcredits(5) + Val(grdUnits.Cell(iRow, 5).Text)
                ElseIf InStr(sNsumm(4), sLine) > 0 Then
                    '
                ElseIf InStr(sNsumm(3), sLine) > 0 Then
                    iTcredits(3) = iTcredits(3) + Val(grdUnits.Cell(iRow, 5).Text)
                ElseIf InStr(sNsumm(2), sLine) > 0 Then
                    ' Nothing
                ElseIf InStr(sLiteng, sLine) > 0 Then
                    iTcredits(13) = iTcredits(13) + Val(grdUnits.Cell(iRow, 5).Text)
                ElseIf InStr(sLitteReo, sLine) > 0 Then
                    iTcredits(14) = iTcredits(14) + Val(grdUnits.Cell(iRow, 5).Text)
                ElseIf InStr(sNsumm(1), sLine) > 0 Then
                    'No action
                ElseIf InStr(sLit, sLine) > 0 Then
                    '
                    iTcredits(11) = iTcredits(11) + Val(grdUnits.Cell(iRow, 5).Text)
                ElseIf InStr(sNum, sLine) > 0 Then
                    '
                    iTcredits(12) = iTcredits(12) + Val(grdUnits.Cell(iRow, 5).Text)
                ElseIf sLine = "|7258|" Then
                    ' These single codes are matched by exact comparison rather than through a
                    ' list.
                    iTcredits(9) = iTcredits(9) + Val(grdUnits.Cell(iRow, 5).Text)
                ElseIf sLine = "|7259|" Or sLine = "|7260|" Then
                    iTcredits(9) = iTcredits(9) + Val(grdUnits.Cell(iRow, 5).Text)
                ElseIf sLine = "|7266|" Then
                    iTcredits(8) = iTcredits(8) + Val(grdUnits.Cell(iRow, 5).Text)
                ElseIf sLine = "|7267|" Or sLine = "|7268|" Then
                    iTcredits(8) = iTcredits(8) + Val(grdUnits.Cell(iRow, 5).Text)
                End If
            End If
        Next
        ' Only totals above zero get a line, so an empty message means no matching credits were
        ' found.
        sMessage = ""
        If iTcredits(11) > 0 Then
            sMessage = sMessage & "Has " & iTcredits(11).ToString() & " credits in Level 1 numeracy (Method 2A)" & vbCrLf
        End If
        If iTcredits(12) > 0 Then
            sMessage = sMessage & "Has " & iTcredits(12).ToString() & " credits in Level 1 numeracy (Method 2B)" & vbCrLf
        End If
        If iTcredits(13) > 0 Then
            sMessage = sMessage & "Has " & iTcredits(13).ToString() & " credits in Level 1 literacy (Method 2A)" & vbCrLf
        End If
        If iTcredits(14) > 0 Then
            sMessage = sMessage & "Has " & iTcredits(14).ToString() & " credits in Level 1 literacy (Method 2B)" & vbCrLf
        End If
        If iTcredits(3) > 0 Then
            sMessage = sMessage & "Has " & iTcredits(3).ToString() & " credits in UE 2 numeracy" & vbCrLf
        End If
        If iTcredits(5) > 0 Then
            sMessage = sMessage & "Has " & iTcredits(5).ToString() & " credits in Level 2 Reading - English" & vbCrLf
        End If
        If iTcredits(6) > 0 Then
            sMessage = sMessage & "Has " & iTcredits(6).ToString() & " credits in Level 2 Writing - English" & vbCrLf
        End If
        If iTcredits(7) > 0 Then
            sMessage = sMessage & "Has " & iTcredits(7).ToString() & " credits in Level 2 Reading & Writing - English" & vbCrLf
        End If
        If iTcredits(8) > 0 Then
            sMessage = sMessage & "Has " & iTcredits(8).ToString() & " credits in Level 2 Reading - Te Reo" & vbCrLf
        End If
        If iTcredits(9) > 0 Then
            sMessage = sMessage & "Has " & iTcredits(9).ToString() & " credits in Level 2 Writing - Te Reo" & vbCrLf
        End If
        If iTcredits(10) > 0 Then
            sMessage = sMessage & "Has " & iTcredits(10).ToString() & " credits in Level 2 Reading & Writing - Te Reo" & vbCrLf
        End If

        ' "> 9" means 10 or more credits. Either Level 1 route sets the same cell, and a cell is
        ' never reset to failed here, only cleared by ClearAll at the start.
        If iTcredits(11) > 9 Then
            grdLitNum.Cell(0, 3).Text = "Passed"
        End If
        If iTcredits(12) > 9 Then
            grdLitNum.Cell(0, 3).Text = "Passed"
        End If
        ' 15 or more credits in slot 3 passes UE numeracy.
        If iTcredits(3) > 14 Then
            grdLitNum.Cell(2, 1).Text = "Passed"
        End If
        If iTcredits(13) > 9 Then
            grdLitNum.Cell(0, 1).Text = "Passed"
        End If
        If iTcredits(14) > 9 Then
            grdLitNum.Cell(0, 1).Text = "Passed"
        End If
        ' Now set the two values:
        ' Treo read iTcredits(8)
        ' Treo write iTcredits(9)
        ' Treo rw iTcredits(10)
        ' Eng read iTcredits(5)
        ' Eng write iTcredits(6)
        ' Eng rw iTcredits(7)

        iFirstlitcred = iTcredits(10)
        ' Level 2 reading needs 4 credits. If reading-only credits fall short, combined
        ' reading-and-writing credits make up the gap, and whatever is left over goes toward
        ' writing.
        If iTcredits(8) > 3 Then
            grdLitNum.Cell(1, 1).Text = "Passed"
        ElseIf iTcredits(8) + iTcredits(10) > 3 Then
            grdLitNum.Cell(1, 1).Text = "Passed"
            ' For example, with 1 reading credit and 5 combined credits, reading passes and 5 + 1
            ' - 4 = 2 combined credits remain for writing.
            iFirstlitcred = iFirstlitcred + iTcredits(8) - 4
        End If
        If iTcredits(9) > 3 Then
            grdLitNum.Cell(1, 3).Text = "Passed"
        ElseIf iTcredits(9) + iFirstlitcred > 3 Then
            grdLitNum.Cell(1, 3).Text = "Passed"
            sMessage = sMessage & vbCrLf
        Else
            sMessage = sMessage & vbCrLf
        End If
        ' The English route uses the same shared cells (1,1) and (1,3) as Te Reo, so passing by
        ' either language shows "Passed".
        iFirstlitcred = iTcredits(7)
        If iTcredits(5) > 3 Then
            grdLitNum.Cell(1, 1).Text = "Passed"
            sMessage = sMessage & vbCrLf
        ElseIf iTcredits(5) + iTcredits(7) > 3 Then
            grdLitNum.Cell(1, 1).Text = "Passed"
            ' The leftover rule is the same as for Te Reo: combined credits minus the reading
            ' shortfall.
            iFirstlitcred = iFirstlitcred + iTcredits(5) - 4
            sMessage = sMessage & vbCrLf
        Else
            sMessage = sMessage & vbCrLf
        End If

        If iTcredits(6) > 3 Then
            grdLitNum.Cell(1, 3).Text = "Passed"
            sMessage = sMessage & vbCrLf
        ElseIf iTcredits(6) + iFirstlitcred > 3 Then
            grdLitNum.Cell(1, 3).Text = "Passed"
            sMessage = sMessage & vbCrLf
        Else
            sMessage = sMessage & vbCrLf
        End If

        ' Padding with two spaces lets sRight safely take two characters even from an empty or
        ' one-character message. The loop removes every trailing CRLF that the branches above
        ' added.
        Do While sRight("  " & sMessage, 2) = vbCrLf
            sMessage = sLeft(sMessage, Len(sMessage) - 2)
        Loop

        ' A non-zero iWhich allows a silent recalculation that updates only the grid.
        If Trim(sMessage) <> "" And iWhich = 0 Then
            MsgBox(sMessage)
        End If

    End Sub


    ''' <summary>
    ''' Only row 2 reacts. Column 2 edits the stored calculator text and column 3 reruns the
    ''' calculation with its message shown.
    ''' </summary>
    Private Sub grdLitNum_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles grdLitNum.Click
        Dim iRow As Integer
        Dim iCol As Integer
        Dim sold As String
        iRow = grdLitNum.MouseRow
        iCol = grdLitNum.MouseCol
        If iRow = 2 Then
            If iCol = 2 Then
                ' The old value is kept so the student record is saved only when the dialog
                ' actually changed sDetails(186).
                sold = sDetails(186)
                frmFICalculator.sData = sDetails(186)
                frmFICalculator.ShowDialog()
                If frmFICalculator.sData <> sold Then
                    sDetails(186) = frmFICalculator.sData
                    Dim vb As New WDABase
                    ' The string passed names the fields that save_student writes for record
                    ' lStudentrec.
                    vb.save_student(lStudentrec, "[Family name],[NCEACalc]")
                    vb.Dispose()
                End If
            ElseIf iCol = 3 Then
                calculate_literacy_and_numeracy(0)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Highlights this button after clear_buttons resets the others, then shows the experiences tab
    ''' for the current student.
    ''' </summary>
    Private Sub cmdPhotos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPhotos.Click
        clear_buttons()
        cmdPhotos.BackColor = FromArgb(255, 0, 105, 255)
        cmdPhotos.ForeColor = Color.White
        TabControl1.SelectedTab = TabPage38
        lblYeartop.Text = "Work Experiences for " & sStudentname

    End Sub
    ''' <summary>
    ''' Writes one comma-terminated line per filled grdUnits row, then the grdSummary column pairs,
    ''' then the four Level 1 and Level 2 rows of grdLitNum. Each entry is followed by a blank line.
    ''' </summary>
    Private Sub cmdExportnzqa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportnzqa.Click
        Dim iFile As Integer
        Dim iRow As Integer
        Dim iCol As Integer
        Dim sFilename As String
        Dim sTest As String
        sFilename = ""
        ' The default name keeps only the letters a to z from the lower-cased family name plus
        ' first initial. For example, "O'Neil" and "Sam" give "oneils", so the file is
        ' "oneilsnzqa.txt".
        sTest = LCase(txtFamilyname.Text & Mid(txtFirstnames.Text, 1, 1))
        For iRow = 1 To Len(sTest)
            If InStr("abcdefghijklmnopqrstuvwxyz", Mid(sTest, iRow, 1)) > 0 Then
                sFilename = sFilename & Mid(sTest, iRow, 1)
            End If
        Next iRow
        iFile = FreeFile()
        sfd1.Filter = "txt files|*.txt"

        sfd1.FileName = sFilename & "nzqa.txt"
        If sfd1.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' OpenMode.Output creates the chosen file or overwrites an existing one.
        FileOpen(iFile, sfd1.FileName, OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
        ' sFilename is reused here as the line being built. Row 0 is included whenever column 2
        ' has text.
        For iRow = 0 To grdUnits.Rows - 1
            sFilename = ""
            If grdUnits.Cell(iRow, 2).Text <> "" Then
                For iCol = 2 To grdUnits.Cols - 1
                    sTest = grdUnits.Cell(iRow, iCol).Text
                    ' The Mid statement overwrites each carriage return with a space in place, so
                    ' a multi-line cell stays on one output line.
                    Do While InStr(sTest, Chr(13)) > 0
                        Mid(sTest, InStr(sTest, Chr(13)), 1) = " "
                    Loop
                    sFilename = sFilename & sTest & ","
                Next
                If sFilename <> "" Then
                    ' Print writes no line ending of its own, so the two CRLFs give the record
                    ' plus a blank line.
                    Print(iFile, sFilename & vbCrLf & vbCrLf)
                End If
            End If
        Next
        For iCol = 0 To grdSummary.Cols - 1
            ' Each summary column becomes "heading,value" from rows 0 and 1.
            sFilename = grdSummary.Cell(0, iCol).Text & "," & grdSummary.Cell(1, iCol).Text
            Do While InStr(sFilename, Chr(13)) > 0
                Mid(sFilename, InStr(sFilename, Chr(13)), 1) = " "
            Loop
            If sFilename <> "" Then Print(iFile, sFilename & vbCrLf & vbCrLf)
        Next

        ' Only rows 0 and 1 of grdLitNum are exported, each as a label and its result cell.
        sFilename = grdLitNum.Cell(0, 0).Text & "," & grdLitNum.Cell(0, 1).Text
        Print(iFile, sFilename & vbCrLf & vbCrLf)

        sFilename = grdLitNum.Cell(0, 2).Text & "," & grdLitNum.Cell(0, 3).Text
        Print(iFile, sFilename & vbCrLf & vbCrLf)

        sFilename = grdLitNum.Cell(1, 0).Text & "," & grdLitNum.Cell(1, 1).Text
        Print(iFile, sFilename & vbCrLf & vbCrLf)

        sFilename = grdLitNum.Cell(1, 2).Text & "," & grdLitNum.Cell(1, 3).Text
        Print(iFile, sFilename & vbCrLf & vbCrLf)
        FileClose(iFile)
        MsgBox("The file " & sfd1.FileName & " has been created and is ready for use.")
    End Sub
    ''' <summary>
    ''' Steps back to the nearest earlier row with a height above zero, skipping rows hidden with
    ''' zero height. Row 1 is taken even if it is hidden, then that student is loaded.
    ''' </summary>
    Private Sub cmdBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBack.Click
        Dim iPres As Integer
        Dim bfound As Boolean
        bfound = False
        ' Already at the first data row, so nothing moves.
        If iStudentrow <= 1 Then Exit Sub
        Do While Not bfound
            iStudentrow -= 1
            ' Reaching row 1 ends the search, so the loop cannot run below the first data row.
            If vsfStudents.Row(iStudentrow).Height > 0 Or iStudentrow = 1 Then
                bfound = True
            End If
            iPres = iStudentrow
            If iPres > 0 And bfound = True Then
                If vsfStudents.Row(iStudentrow).Height > 0 Or iStudentrow = 1 Then
                    action_this_student(iPres)
                End If
            End If
        Loop

    End Sub

    ''' <summary>
    ''' Mirrors cmdBack_Click, stepping forward to the next row with a height above zero, or to the
    ''' last row.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        Dim iPres As Integer
        Dim bfound As Boolean
        bfound = False

        ' Already at the last row, so nothing moves.
        If iStudentrow >= vsfStudents.Rows - 1 Then Exit Sub
        Do While Not bfound
            iStudentrow += 1
            ' The last row ends the search whether visible or not, which keeps iStudentrow within
            ' the grid.
            If vsfStudents.Row(iStudentrow).Height > 0 Or iStudentrow = Val(vsfStudents.Rows.ToString) - 1 Then
                bfound = True
            End If

            iPres = iStudentrow
            If iPres > 0 And bfound = True Then
                action_this_student(iPres)
            End If
        Loop

    End Sub
    ''' <summary>
    ''' The dialog is modal, so load_employers runs only after it closes and picks up any employer
    ''' changes.
    ''' </summary>
    Private Sub Button4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdateemployer.Click
        frmFIEmployers.ShowDialog()
        load_employers()
        frmFIEmployers.Close()

    End Sub
    ''' <summary>
    ''' Lays out the 12-column experience grid. Columns 0, 4 and 8 to 11 are zero width, so they
    ''' hold data, such as the record ID in column 0, without showing it.
    ''' </summary>
    Private Sub setup_grdwork()
#Region "NSW code 1"
        With grdWork
            'work table
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Cols = 12
            .Column(0).Width = 0
            .Column(1).Width = 40
            .Column(2).Width = 155		'work
            .Column(3).Width = 140 'cat
            .Column(4).Width = 0
            .Column(5).Width = 150 'employer
            .Column(6).Width = 50
            .Column(7).Width = 50
            .Column(8).Width = 0
            .Column(9).Width = 0
            .Column(10).Width = 0
            .Column(11).Width = 0
            .Cell(0, 1).Text = "Std" & vbCrLf & "Year"
            .Cell(0, 1).WrapText = True
            .Cell(0, 2).Text = "Experience title"
            .Cell(0, 3).Text = "Category"
            .Cell(0, 4).Text = "Employer ID"
            .Cell(0, 5).Text = "Employer"
            .Cell(0, 6).Text = "Start" & vbCrLf & "date"
            .Cell(0, 6).WrapText = True
            .Cell(0, 7).Text = "End" & vbCrLf & "date"
            .Cell(0, 7).WrapText = True
            .Cell(0, 8).Text = "Hours per week"
            .Cell(0, 9).Text = "Weeks"
            .Cell(0, 10).Text = "Times note"
            .Cell(0, 11).Text = "Comment"
            .Row(0).AutoFit()
        End With

#End Region
        ' Resets the entry fields and iExprow so no old experience stays selected.
        clear_experience()
    End Sub
    ''' <summary>
    ''' Reuses the first row whose year cell is empty. If none is empty, the grid grows by five rows
    ''' and the first new row is used, after which a record is saved and its ID is stored in the
    ''' row.
    ''' </summary>
    Private Sub cmdAddExperience_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAddExperience.Click
        Dim iRow As Integer
        Dim i As Integer
        clear_experience()
        txtStudentyear.Focus()
        i = 0
        For iRow = 1 To grdWork.Rows - 1
            If grdWork.Cell(iRow, 1).Text = "" Then
                i = iRow
                Exit For
            End If
        Next
        ' For example, with 8 rows all filled, i becomes 8 and the grid grows to 13 rows.
        If i = 0 Then
            i = grdWork.Rows
            grdWork.Rows = grdWork.Rows + 5
        End If
        ' The placeholder ID and the year are written before the save, so the row is no longer
        ' empty while it is being saved.
        grdWork.Cell(i, 0).Text = "-999"
        grdWork.Cell(i, 1).Text = txtYear.Text
        save_experiences(i, lExpID)
        iExprow = i
        ' Column 0 takes the value of lExpID after save_experiences returns, replacing the
        ' placeholder.
        grdWork.Cell(i, 0).Text = lExpID.ToString


    End Sub
    ''' <summary>
    ''' Empties every experience input and label, and sets the year to the current year.
    ''' </summary>
    Private Sub clear_experience()
        txtStudentyear.Text = txtYear.Text
        txtExperience.Text = ""
        cmbExpcat.Text = ""
        ' bSetting is True only while the employer combo is cleared.
        bSetting = True
        cmbEmployer.Text = ""
        bSetting = False
        txtStartdate.Text = ""
        txtEnddate.Text = ""
        txtHoursperweek.Text = ""
        txtWeeks.Text = ""
        txtTimesnote.Text = ""
        txtExpComment.Text = ""
        Label159.Text = ""
        Label160.Text = ""
        Label162.Text = ""
        Label163.Text = ""
        Label164.Text = ""
        Label165.Text = ""
        Label166.Text = ""
        Label167.Text = ""
        ' Zero means no grid row is being edited.
        iExprow = 0
    End Sub

End Class
