' Works out literacy and numeracy results by matching standard codes against lists of codes and
' totalling credits, and refills a class list when an option button is chosen. load_standards
' builds the shared "|"-delimited code sets (sStandards, sLiteracy1/2, sNumeracy1/2), adding to
' set 3 each code whose line in standards.txt carries one of three field pairs.
' calculate_literacy_and_numeracy2 depends on those sets having been filled first: it walks
' grdHold, credits each row to at most one bucket and writes labels and "Passed" marks into
' grdLitnum. The option handlers refill lstClass with year levels, or with distinct Class or Group
' values read through WDABase, each list ending with "Blank".
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.IO
Imports C1.C1PrintDocument
Imports System.Data.SqlClient.SqlCommand
Imports System.Xml.XPath
Imports System.Text.RegularExpressions
Partial Public Class frmFIPrints
    Inherits System.Windows.Forms.Form
#Region " Windows form code  (LOAD)"
#End Region
#Region " Name "
    ''' <summary>
    ''' Fills the shared code sets that calculate_literacy_and_numeracy2 searches. Each set is a
    ''' string of codes wrapped and separated by "|", so membership is an InStr test for "|code|".
    ''' The fixed literacy and numeracy lists are assigned here, and set 3 grows from standards.txt.
    ''' </summary>
    Private Sub load_standards()
        Dim iNum As Integer
        Dim iFile As Integer
        ' Each set starts as "|" so that a search for "|code|" matches whole codes only and finds
        ' nothing in an unused set.
        ReDim sStandards(10)
        For iNum = 1 To 10
            sStandards(iNum) = "|"
        Next
        sStandards(3) = "|26623|26626|26627|"
        sNumeracy1 = "|26623|26626|26627|"
        sNumeracy2 = "91175|90846|91187|91226|91011|91244|91247|91035|91036|91038|91263|91264|91265|91266|91267|91268|90989|91168|91170|91171|91173|91176|91177|90918|91289|90925|91153|90930|91161|91010|91026|91027|91028|91029|91030|91031|91032|91033|91034|91037|91256|91257|91258|91259|91260|91261|91262|91269|90935|90937|90938|90939|90940|90941|90942|90943|91064|91065|"
        sLiteracy1 = "|26622|26624|26625|"
        sLiteracy2 = "90976|90979|90980|90981|90982|91174|91175|91179|90919|90920|90160|90921|90155|90923|90924|91290|91291|91292|91293|91294|91295|91296|91297|91298|91015|91016|91017|91018|91019|91020|91180|91181|91182|91183|91184|91185|91186|90926|90927|90928|90929|91154|91155|91156|91157|91158|91159|90837|90838|90839|90840|90841|90842|90843|90844|90845|90846|90847|90848|90931|91163|91164|91165|91166|91021|91022|91023|91024|91025|91200|91201|91202|91203|91204|90860|90861|90005|91211|91212|90006|90997|90998|90999|91000|90009|90011|91213|91214|91215|91216|91217|91218|91219|91220|91221|91187|91188|91189|91190|91191|91192|91193|90983|90984|90985|90986|90987|90988|91222|91223|91224|91225|91226|91227|91228|90810|90811|90812|90813|90814|90815|90849|90850|90851|90052|90053|90857|90855|90852|90853|90854|90856|91098|91099|91100|91101|91102|91103|91104|91105|91106|91107|91007|91008|91009|91011|91012|91013|91240|91241|91242|91243|91244|91245|91246|91247|90971|90972|91097|90973|90974|90975|91235|91236|91237|91238|91239|91001|91002|91003|91004|91005|91006|91229|91230|91231|91232|91233|91234|90957|90958|90959|90960|90961|91299|91300|91301|91302|91303|91304|90862|90863|90864|90865|90866|91194|91195|91196|91197|91198|91035|91036|91038|91263|91264|91265|91266|91267|91268|90989|90990|90991|90992|90995|90996|91248|91249|91250|91251|91252|91253|91254|91255|91094|91095|91276|91277|91278|90963|90965|90966|90967|90968|90970|91328|91329|91331|91332|91333|91335|91336|90936|91168|91169|91170|91171|91172|91173|90816|90817|90818|90819|90820|90821|90822|90823|90948|90952|90953|90954|90955|91039|91040|91041|91042|91043|91279|91280|91281|91282|91283|91044|91048|91049|91050|91051|91052|91053|91054|91055|91354|91358|91359|91360|91361|91362|91354|91364|91365|91059|91060|91061|91062|91347|91346|91348|91349|91069|91340|91070|91072|91074|91077|91080|91367|91369|91371|91374|91377|91083|91084|91352|91353|91085|91086|91087|91088|91089|91284|91285|91286|91287|91288|90135|90137|90801|90802|90803|90804|90805|90442|90750|90751|90752|90753|90754|90755|90756|90913|91305|91306|91307|91308|91309|"
        ' Prefixing "|" gives the first code in the list a leading delimiter, so a search for
        ' "|code|" can match it.
        sLiteracy2 = "|" & sLiteracy2
        ' When standards.txt is absent only the message shows. Set 3 keeps its three fixed codes,
        ' and sets 5 to 10 keep the single "|" from above, since they are assigned only inside the
        ' read loop.
        If Dir(sDbasepath & "/standards.txt") = "" Then
            MsgBox("Unable to find the file of standards" & Chr(13) & "Unable to determin literacy and numeracy")
        Else
            iFile = FreeFile()
            FileOpen(iFile, sDbasepath & "/standards.txt", OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
            Dim iPos As Integer
            Dim lPosts As Long
            Dim iNum_ As Integer
            Dim sLine As String
            Do While Not EOF(iFile)
                sLine = LineInput(iFile)
                iPos = InStr(sLine, "*")
                If iPos > 0 Then
                    ' The text before the first "*" is the standard's code. Val reads leading
                    ' digits, so a line starting with non-digits yields code 0.
                    lPosts = Val(sLeft(sLine, iPos - 1))
                    sLine = sRight(sLine, Len(sLine) - iPos)
                    If lPosts = 90151 Then
                        sLine = sLine
                    End If
                    ' Strip the next four "*"-terminated fields, leaving the text from the sixth
                    ' field on; a line with fewer "*" simply stops being shortened. iNum_ keeps
                    ' the last stripped value but is not read afterwards.
                    iNum_ = 0
                    For iNum = 1 To 4
                        iPos = InStr(sLine, "*")
                        If iPos > 0 Then
                            iNum_ = Val(sLeft(sLine, iPos - 1))
                            sLine = sRight(sLine, Len(sLine) - iPos)
                        End If
                    Next
                    ' These are substring tests on the remaining fields. A line such as
                    ' "12345*a*b*c*d*68*40*" leaves "68*40*", which holds both "68*" and "40*", so
                    ' code 12345 is added to set 3.
                    If (InStr(sLine, "68*") > 0 And InStr(sLine, "40*") > 0) Or (InStr(sLine, "68*") > 0 And InStr(sLine, "298*") > 0) Or (InStr(sLine, "347*") > 0 And InStr(sLine, "1406*") > 0) Then
                        ' The guard stops a code listed on several lines from being appended
                        ' twice; set 3 becomes "|26623|26626|26627|12345|" only once.
                        If InStr(sStandards(3), "|" & lPosts.ToString & "|") = 0 Then
                            sStandards(3) = sStandards(3) & lPosts.ToString & "|"
                        End If
                    End If
                End If
                ' These assignments repeat on every line read, so sets 5 to 10 hold the lists
                ' below whenever the file has at least one line.
                sStandards(5) = "|90721|90722|90723|90724|90726|90377|90378|90379|90380|90381|91098|91099|91100|91104|91105|91106|8834|8823|12427|12428|12430|12429|12905|12419|12420|12421|12422|"
                sStandards(6) = "|90720|90375|90376|91101|8841|8842|8835|8825|"
                sStandards(7) = "|90721|90722|90723|90726|90377|90378|90379|90381|91098|91099|91100|"
                sStandards(8) = "|90441|90752|90753|90781|90784|90786|90789|91286|"
                sStandards(9) = "|90754|90755|90770|90757|90782|90783|90787|90790|91287|91288|"
                ' An empty set never matches, because InStr on an empty string returns 0, so no
                ' row is credited to bucket 10 while it stays empty.
                sStandards(10) = ""
            Loop
            FileClose(iFile)
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds grdLitnum from scratch, then totals credits from grdHold into iStds buckets.
    ''' Buckets 3 and 5 to 10 are indexed like the sets; 11 and 12 are for numeracy lists 1 and 2,
    ''' and 13 and 14 for literacy lists 1 and 2.
    ''' </summary>
    Private Sub calculate_literacy_and_numeracy2()
        Dim iNum As Integer
        Dim iPos As Integer
        Dim iStds(14) As Integer
        Dim sSearch As String
        With grdLitnum
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Cell(0, 0).Text = "Level 1 Literacy"
            .Cell(0, 2).Text = "Level 1 Numeracy"
            .Cell(1, 0).Text = "Level 2 Reading"
            .Cell(1, 2).Text = "Level 2 Writing"
            .Cell(2, 0).Text = "UE Numeracy"
            .Cell(2, 3).Text = "Recalculate"
            .Cell(2, 2).Text = "NCEA Entry calculator"
            .Column(0).Alignment = CType(10, FlexCell.AlignmentEnum)
            .Column(1).Alignment = CType(10, FlexCell.AlignmentEnum)
            .Column(2).Alignment = CType(10, FlexCell.AlignmentEnum)
            .Column(3).Alignment = CType(10, FlexCell.AlignmentEnum)
            .Column(0).Width = 200
            .Column(1).Width = 92
            .Column(2).Width = 200
            .Column(3).Width = 92
        End With
        ' Row 0 is skipped. Column 3 holds the code, column 5 the credits and column 6 a letter.
        For iNum = 1 To grdHold.Rows - 1
            sSearch = "|" & grdHold.Cell(iNum, 3).Text & "|"
            ' Only the text before the first space is used as the code. For example, "91098
            ' English" gives "|91098 English|"; the space is at position 7, so the search becomes
            ' "|91098|".
            iPos = InStr(sSearch, " ")
            If iPos > 0 Then
                sSearch = sLeft(sSearch, iPos - 1) & "|"
            End If
            ' The row counts only if column 6 is a non-empty part of "AME" (A, M, E, AM, ME or
            ' AME). The empty test is needed because InStr returns 1 when the sought string is
            ' empty.
            If ((InStr("AME", grdHold.Cell(iNum, 6).Text) > 0) And (grdHold.Cell(iNum, 6).Text <> "")) Then
                ' The ElseIf chain credits each row to the first set that holds its code, so the
                ' order matters. Codes in both set 7 and set 5 (e.g. 90721) count only toward 7,
                ' and codes in set 5 and sLiteracy2 (e.g. 91098) only toward 5. The codes 26623,
                ' 26626 and 26627, which are in set 3 and sNumeracy1, count only toward 3.
                If InStr(sStandards(10), sSearch) > 0 Then
                    iStds(10) = iStds(10) + Val(grdHold.Cell(iNum, 5).Text)
                ElseIf InStr(sStandards(9), sSearch) > 0 Then
                    iStds(9) = iStds(9) + Val(grdHold.Cell(iNum, 5).Text)
                ElseIf InStr(sStandards(8), sSearch) > 0 Then
                    iStds(8) = iStds(8) + Val(grdHold.Cell(iNum, 5).Text)
                ElseIf InStr(sStandards(7), sSearch) > 0 Then
                    iStds(7) = iStds(7) + Val(grdHold.Cell(iNum, 5).Text)
                ElseIf InStr(sStandards(6), sSearch) > 0 Then
                    iStds(6) = iStds(6) + Val(grdHold.Cell(iNum, 5).Text)
                ElseIf InStr(sStandards(5), sSearch) > 0 Then
                    iStds(5) = iStds(5) + Val(grdHold.Cell(iNum, 5).Text)
                ElseIf InStr(sStandards(4), sSearch) > 0 Then
                Else
                    If InStr(sStandards(3), sSearch) > 0 Then
                        iStds(3) = iStds(3) + Val(grdHold.Cell(iNum, 5).Text)
                    ElseIf InStr(sStandards(2), sSearch) > 0 Then
                    Else
                        If InStr(sLiteracy1, sSearch) > 0 Then
                            iStds(13) = iStds(13) + Val(grdHold.Cell(iNum, 5).Text)
                        ElseIf InStr(sLiteracy2, sSearch) > 0 Then
                            iStds(14) = iStds(14) + Val(grdHold.Cell(iNum, 5).Text)
                        ElseIf InStr(sStandards(1), sSearch) > 0 Then
                        Else
                            If InStr(sNumeracy1, sSearch) > 0 Then
                                iStds(11) = iStds(11) + Val(grdHold.Cell(iNum, 5).Text)
                            ElseIf InStr(sNumeracy2, sSearch) > 0 Then
                                iStds(12) = iStds(12) + Val(grdHold.Cell(iNum, 5).Text)
                            ElseIf sSearch = "|7258|" Then
                                iStds(9) = iStds(9) + Val(grdHold.Cell(iNum, 5).Text)
                            ElseIf (sSearch = "|7259|" Or sSearch = "|7260|") Then
                                iStds(9) = iStds(9) + Val(grdHold.Cell(iNum, 5).Text)
                            ElseIf sSearch = "|7266|" Then
                                iStds(8) = iStds(8) + Val(grdHold.Cell(iNum, 5).Text)
                            ElseIf (sSearch = "|7267|" Or sSearch = "|7268|") Then
                                iStds(8) = iStds(8) + Val(grdHold.Cell(iNum, 5).Text)
                            End If
                        End If
                    End If
                End If
            End If
        Next
        ' Each bucket is tested on its own: 6 credits from sNumeracy1 plus 6 from sNumeracy2 do
        ' not pass. A single list needs 10 or more.
        If iStds(11) > 9 Then
            grdLitnum.Cell(0, 3).Text = "Passed"
        End If
        If iStds(12) > 9 Then
            grdLitnum.Cell(0, 3).Text = "Passed"
        End If
        ' Set 3 needs 15 or more credits and marks the third row.
        If iStds(3) > 14 Then
            grdLitnum.Cell(2, 1).Text = "Passed"
        End If
        If iStds(13) > 9 Then
            grdLitnum.Cell(0, 1).Text = "Passed"
        End If
        If iStds(14) > 9 Then
            grdLitnum.Cell(0, 1).Text = "Passed"
        End If
        ' Level 2 reading (bucket 8) may draw on bucket 10 to reach 4 credits, and writing (bucket
        ' 9) then draws on what bucket 10 has left in iExtra. Example: with 8 = 2 and 10 = 5,
        ' reading passes and iExtra = 5 + 2 - 4 = 3. Writing with 9 = 1 then passes, since 1 + 3 =
        ' 4.
        Dim iExtra As Integer
        iExtra = iStds(10)
        ' When bucket 8 passes alone, or falls short even with bucket 10, iExtra keeps all of
        ' bucket 10 for writing.
        If iStds(8) > 3 Then
            grdLitnum.Cell(1, 1).Text = "Passed"
        ElseIf iStds(8) + iStds(10) > 3 Then
            grdLitnum.Cell(1, 1).Text = "Passed"
            iExtra = iExtra + iStds(8) - 4
        End If
        If iStds(9) > 3 Then
            grdLitnum.Cell(1, 3).Text = "Passed"
        ElseIf iStds(9) + iExtra > 3 Then
            grdLitnum.Cell(1, 3).Text = "Passed"
        End If
        ' The same borrowing repeats with bucket 5 for reading, 6 for writing and 7 as the shared
        ' pool. A "Passed" written by the first pass is never cleared, so either pass is enough.
        iExtra = iStds(7)
        If iStds(5) > 3 Then
            grdLitnum.Cell(1, 1).Text = "Passed"
        ElseIf iStds(5) + iStds(7) > 3 Then
            grdLitnum.Cell(1, 1).Text = "Passed"
            iExtra = iExtra + iStds(5) - 4
        End If
        If iStds(6) > 3 Then
            grdLitnum.Cell(1, 3).Text = "Passed"
        ElseIf iStds(6) + iExtra > 3 Then
            grdLitnum.Cell(1, 3).Text = "Passed"
        End If
    End Sub
    ''' <summary>
    ''' CheckedChanged fires on both checking and unchecking, so each handler acts only when its own
    ''' option becomes checked.
    ''' </summary>
    Private Sub optAllinone_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAllstudents.CheckedChanged

        If optAllstudents.Checked Then lstClass.Items.Clear()
    End Sub
    ''' <summary>
    ''' Offers year levels 7 to 14 and a "Blank" entry as fixed text items.
    ''' </summary>
    Private Sub optBy_year_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optBy_year.CheckedChanged
        If optBy_year.Checked = True Then
            With lstClass
                .Items.Clear()
                .Items.Add("7")
                .Items.Add("8")
                .Items.Add("9")
                .Items.Add("10")
                .Items.Add("11")
                .Items.Add("12")
                .Items.Add("13")
                .Items.Add("14")
                .Items.Add("Blank")
            End With
        End If
    End Sub
    ''' <summary>
    ''' Lists each distinct Class in Students in the query's order. The WDABase members are called
    ''' in sequence: open, set SQL, initialise the command, initialise the adapter, then fill.
    ''' </summary>
    Private Sub optBy_class_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optBy_class.CheckedChanged
        If optBy_class.Checked = True Then
            lstClass.Items.Clear()

            Dim myWDA As New WDABase
            Dim dt As DataTable
            myWDA.OpenConnection()
            myWDA.SQL = "Select DISTINCT [Class] from [Students] order by [Class]"
            myWDA.InitialiseCommand()
            myWDA.InitialiseDataAdapter()
            dt = New DataTable
            myWDA.FillDataTable(dt)
            Dim i As Integer
            If dt.Rows.Count > 0 Then
                For i = 0 To dt.Rows.Count - 1
                    ' Concatenating with "" turns a DBNull value into an empty string, so null and
                    ' empty classes are skipped here. They are represented by the single "Blank"
                    ' added after the loop.
                    If "" & dt.Rows(i).Item(0) <> "" Then
                        With lstClass
                            .Items.Add(dt.Rows(i).Item(0))
                        End With
                    End If
                Next
            End If
            lstClass.Items.Add("Blank")
            dt.Dispose()
            myWDA.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Works like the class handler but on the Group column. Here "Blank" is added after the table
    ''' and adapter are disposed, since adding it does not use them.
    ''' </summary>
    Private Sub optBy_group_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optBy_group.CheckedChanged
        If optBy_group.Checked = True Then
            lstClass.Items.Clear()

            Dim myWDA As New WDABase
            Dim dt As DataTable
            myWDA.OpenConnection()
            myWDA.SQL = "Select DISTINCT [Group] from [Students] order by [Group]"
            myWDA.InitialiseCommand()
            myWDA.InitialiseDataAdapter()
            dt = New DataTable
            myWDA.FillDataTable(dt)
            Dim i As Integer
            If dt.Rows.Count > 0 Then
                For i = 0 To dt.Rows.Count - 1
                    If "" & dt.Rows(i).Item(0) <> "" Then
                        With lstClass
                            .Items.Add(dt.Rows(i).Item(0))
                        End With

                    End If
                Next
            End If
            dt.Dispose()
            myWDA.Dispose()
            lstClass.Items.Add("Blank")
        End If
    End Sub
#End Region

End Class
