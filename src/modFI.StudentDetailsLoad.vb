' Reads one record from the Students table of a Jet database file into the shared string array
' sDetails, so that other code can use it by fixed slot number. The array is first reset to 203
' empty strings. A connection is then opened to the file named by sDbasepath and sDbase, and the
' matching rows are pulled into a DataTable. Columns of the first row are copied into slots whose
' numbers differ from the column positions. Callers read sDetails afterwards and check bSuccess,
' which turns False only when an exception occurs.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Module modFI

    ''' <summary>
    ''' A missing ID is not a failure: bSuccess stays True and every slot stays empty, so callers
    ''' must test the slots to tell found from not found.
    ''' </summary>
    Public Sub load_sDetails_for_student(ByVal lrecid As Int64, ByVal sDbase As String, ByRef bSuccess As Boolean)
        bSuccess = True
        sDetails = Nothing
        ' ReDim gives indices 0 to 202, which is 203 slots; slot 202 is the highest one written
        ' below.
        ReDim sDetails(202)
        '   clear details
        For i As Integer = 0 To 202
            ' Filling with "" rather than leaving Nothing means unmapped slots (0, 5, 7, 8, 12,
            ' 34-40, 50, 57-60, 124-160, 183-189) read as empty strings.
            sDetails(i) = ""
        Next

        Dim bFound As Boolean
        bFound = False

        ' Declared outside the Try so that the Finally block can still reach it after an
        ' exception.
        Dim aConn As System.Data.OleDb.OleDbConnection = Nothing
        Try


            ' The path is sDbasepath, a backslash, then the file name; for example, "C:\data" and
            ' "school.mdb" give C:\data\school.mdb.
            aConn = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sDbasepath & "\" & sDbase & ";Jet OLEDB:database Password=YOUR_DB_PASSWORD;")
            aConn.Open()


            ' ID is compared as a number, so an lrecid of 42 produces "... where [ID] = 42".
            Dim strSelect As String = "Select * from [Students] where [ID] = " & lrecid
            Dim aCmd As System.Data.OleDb.OleDbCommand
            aCmd = New System.Data.OleDb.OleDbCommand(strSelect, aConn)
            aCmd.CommandType = CommandType.Text

            Dim aAdaptor As System.Data.OleDb.OleDbDataAdapter
            aAdaptor = New System.Data.OleDb.OleDbDataAdapter(aCmd)

            Dim table As New System.Data.DataTable()
            ' The connection is already open, so Fill uses it and leaves it open for the explicit
            ' Close below.
            aAdaptor.Fill(table)

            ' Only the first matching row is read; any further rows with the same ID are ignored.
            If table.Rows.Count > 0 Then
                bFound = True

                ' had to hard code all
                sDetails(1) = "" & table.Rows(0)(4)
                ' Columns are taken by ordinal position, not by name, so inserting or reordering
                ' columns in Students silently moves values into the wrong slots. The leading "" &
                ' turns DBNull into an empty string. Slots 2-4 take columns 1-3, and slot 1 takes
                ' column 4.
                sDetails(2) = "" & table.Rows(0)(1)
                sDetails(3) = "" & table.Rows(0)(2)
                sDetails(4) = "" & table.Rows(0)(3)
                sDetails(6) = "" & table.Rows(0)(7)
                sDetails(9) = "" & table.Rows(0)(6)
                sDetails(10) = "" & table.Rows(0)(8)
                sDetails(11) = "" & table.Rows(0)(10)
                sDetails(13) = "" & table.Rows(0)(9)
                sDetails(14) = "" & table.Rows(0)(5)
                ' Slots 15-17 take columns 18-20, while slots 18-22 take the earlier columns
                ' 13-17.
                sDetails(15) = "" & table.Rows(0)(18)
                sDetails(16) = "" & table.Rows(0)(19)
                sDetails(17) = "" & table.Rows(0)(20)
                sDetails(18) = "" & table.Rows(0)(13)
                sDetails(19) = "" & table.Rows(0)(14)
                sDetails(20) = "" & table.Rows(0)(15)
                sDetails(21) = "" & table.Rows(0)(16)
                sDetails(22) = "" & table.Rows(0)(17)
                sDetails(23) = "" & table.Rows(0)(11)
                sDetails(24) = "" & table.Rows(0)(12)
                ' From slot 25 to slot 33 the column is the slot minus 4; for example, slot 29
                ' gets column 25.
                sDetails(25) = "" & table.Rows(0)(21)
                sDetails(26) = "" & table.Rows(0)(22)
                sDetails(27) = "" & table.Rows(0)(23)
                sDetails(28) = "" & table.Rows(0)(24)
                sDetails(29) = "" & table.Rows(0)(25)
                sDetails(30) = "" & table.Rows(0)(26)
                sDetails(31) = "" & table.Rows(0)(27)
                sDetails(32) = "" & table.Rows(0)(28)
                sDetails(33) = "" & table.Rows(0)(29)
                ' Slots 41-47 use column = slot + 81; for example, slot 44 gets column 125.
                sDetails(41) = "" & table.Rows(0)(122)
                sDetails(42) = "" & table.Rows(0)(123)
                sDetails(43) = "" & table.Rows(0)(124)
                sDetails(44) = "" & table.Rows(0)(125)
                sDetails(45) = "" & table.Rows(0)(126)
                sDetails(46) = "" & table.Rows(0)(127)
                sDetails(47) = "" & table.Rows(0)(128)
                ' Each slot is written once, so the order of these assignments does not matter.
                ' Slot 200 gets column 140 here, and slots 49 and 48 then take columns 129 and 130
                ' in that order.
                sDetails(200) = "" & table.Rows(0)(140)
                sDetails(49) = "" & table.Rows(0)(129)
                sDetails(48) = "" & table.Rows(0)(130)
                sDetails(51) = "" & table.Rows(0)(30)
                ' Slots 52-56 use column = slot + 43; for example, slot 54 gets column 97.
                sDetails(52) = "" & table.Rows(0)(95)
                sDetails(53) = "" & table.Rows(0)(96)
                sDetails(54) = "" & table.Rows(0)(97)
                sDetails(55) = "" & table.Rows(0)(98)
                sDetails(56) = "" & table.Rows(0)(99)
                ' From slot 61 to slot 123 the column is the slot minus 30; for example, slot 100
                ' gets column 70.
                sDetails(61) = "" & table.Rows(0)(31)
                sDetails(62) = "" & table.Rows(0)(32)
                sDetails(63) = "" & table.Rows(0)(33)
                sDetails(64) = "" & table.Rows(0)(34)
                sDetails(65) = "" & table.Rows(0)(35)
                sDetails(66) = "" & table.Rows(0)(36)
                sDetails(67) = "" & table.Rows(0)(37)
                sDetails(68) = "" & table.Rows(0)(38)
                sDetails(69) = "" & table.Rows(0)(39)
                sDetails(70) = "" & table.Rows(0)(40)
                sDetails(71) = "" & table.Rows(0)(41)
                sDetails(72) = "" & table.Rows(0)(42)
                sDetails(73) = "" & table.Rows(0)(43)
                sDetails(74) = "" & table.Rows(0)(44)
                sDetails(75) = "" & table.Rows(0)(45)
                sDetails(76) = "" & table.Rows(0)(46)
                sDetails(77) = "" & table.Rows(0)(47)
                sDetails(78) = "" & table.Rows(0)(48)
                sDetails(79) = "" & table.Rows(0)(49)
                sDetails(80) = "" & table.Rows(0)(50)
                sDetails(81) = "" & table.Rows(0)(51)
                sDetails(82) = "" & table.Rows(0)(52)
                sDetails(83) = "" & table.Rows(0)(53)
                sDetails(84) = "" & table.Rows(0)(54)
                sDetails(85) = "" & table.Rows(0)(55)
                sDetails(86) = "" & table.Rows(0)(56)
                sDetails(87) = "" & table.Rows(0)(57)
                sDetails(88) = "" & table.Rows(0)(58)
                sDetails(89) = "" & table.Rows(0)(59)
                sDetails(90) = "" & table.Rows(0)(60)
                sDetails(91) = "" & table.Rows(0)(61)
                sDetails(92) = "" & table.Rows(0)(62)
                sDetails(93) = "" & table.Rows(0)(63)
                sDetails(94) = "" & table.Rows(0)(64)
                sDetails(95) = "" & table.Rows(0)(65)
                sDetails(96) = "" & table.Rows(0)(66)
                sDetails(97) = "" & table.Rows(0)(67)
                sDetails(98) = "" & table.Rows(0)(68)
                sDetails(99) = "" & table.Rows(0)(69)
                sDetails(100) = "" & table.Rows(0)(70)
                sDetails(101) = "" & table.Rows(0)(71)
                sDetails(102) = "" & table.Rows(0)(72)
                sDetails(103) = "" & table.Rows(0)(73)
                sDetails(104) = "" & table.Rows(0)(74)
                sDetails(105) = "" & table.Rows(0)(75)
                sDetails(106) = "" & table.Rows(0)(76)
                sDetails(107) = "" & table.Rows(0)(77)
                sDetails(108) = "" & table.Rows(0)(78)
                sDetails(109) = "" & table.Rows(0)(79)
                sDetails(110) = "" & table.Rows(0)(80)
                sDetails(111) = "" & table.Rows(0)(81)
                sDetails(112) = "" & table.Rows(0)(82)
                sDetails(113) = "" & table.Rows(0)(83)
                sDetails(114) = "" & table.Rows(0)(84)
                sDetails(115) = "" & table.Rows(0)(85)
                sDetails(116) = "" & table.Rows(0)(86)
                sDetails(117) = "" & table.Rows(0)(87)
                sDetails(118) = "" & table.Rows(0)(88)
                sDetails(119) = "" & table.Rows(0)(89)
                sDetails(120) = "" & table.Rows(0)(90)
                sDetails(121) = "" & table.Rows(0)(91)
                sDetails(122) = "" & table.Rows(0)(92)
                sDetails(123) = "" & table.Rows(0)(93)
                ' Slots 191-199 use column = slot - 60; for example, slot 195 gets column 135.
                sDetails(191) = "" & table.Rows(0)(131)
                sDetails(192) = "" & table.Rows(0)(132)
                sDetails(193) = "" & table.Rows(0)(133)
                sDetails(194) = "" & table.Rows(0)(134)
                sDetails(195) = "" & table.Rows(0)(135)
                sDetails(196) = "" & table.Rows(0)(136)
                sDetails(197) = "" & table.Rows(0)(137)
                sDetails(198) = "" & table.Rows(0)(138)
                sDetails(199) = "" & table.Rows(0)(139)

                ' From slot 161 to slot 182 the column is the slot minus 61; for example, slot 170
                ' gets column 109.
                sDetails(161) = "" & table.Rows(0)(100)
                sDetails(162) = "" & table.Rows(0)(101)
                sDetails(163) = "" & table.Rows(0)(102)
                sDetails(164) = "" & table.Rows(0)(103)
                sDetails(165) = "" & table.Rows(0)(104)
                sDetails(166) = "" & table.Rows(0)(105)

                ' Slot 190 comes from column 141, out of sequence with its neighbours.
                sDetails(190) = "" & table.Rows(0)(141)
                sDetails(167) = "" & table.Rows(0)(106)
                sDetails(168) = "" & table.Rows(0)(107)
                sDetails(169) = "" & table.Rows(0)(108)
                sDetails(170) = "" & table.Rows(0)(109)
                sDetails(171) = "" & table.Rows(0)(110)
                sDetails(172) = "" & table.Rows(0)(111)
                sDetails(173) = "" & table.Rows(0)(112)
                sDetails(174) = "" & table.Rows(0)(113)
                sDetails(175) = "" & table.Rows(0)(114)
                sDetails(176) = "" & table.Rows(0)(115)
                sDetails(177) = "" & table.Rows(0)(116)
                sDetails(178) = "" & table.Rows(0)(117)
                sDetails(179) = "" & table.Rows(0)(118)
                sDetails(180) = "" & table.Rows(0)(119)
                sDetails(181) = "" & table.Rows(0)(120)
                sDetails(182) = "" & table.Rows(0)(121)

                '   more general fields
                sDetails(201) = "" & table.Rows(0)(150)

                ' Columns 142-149 are not read. The table needs at least 152 columns, or this line
                ' raises an exception that the Catch turns into bSuccess = False, leaving the
                ' earlier slots already filled.
                sDetails(202) = "" & table.Rows(0)(151)
            End If

            ' This cleanup runs only when no exception occurred; the Finally block disposes the
            ' connection on every path.
            aAdaptor.Dispose()
            aCmd.Dispose()
            aConn.Close()
            aConn.Dispose()

        Catch
            ' Any exception ends up here, including an unreachable file, a bad query or a missing
            ' column. sDetails keeps whatever was written before the failure.
            bSuccess = False
        Finally
            ' aConn is Nothing only when the connection constructor itself threw.
            If aConn IsNot Nothing Then
                aConn.Dispose()
            End If
        End Try

    End Sub

End Module
