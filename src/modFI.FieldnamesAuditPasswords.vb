Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32.Registry
Imports System.Data.OleDb

Partial Module modFI


    ''' <summary>
    ''' Turns in-memory data into SQL text or stored strings, and sets up the Employers table.
    ''' build_appointment_updates reads one row of sAppointments and builds a comma-separated list
    ''' of bracketed field assignments. Text values go through quote_appointment_value, which wraps
    ''' a value in double quotes and doubles any quotes inside it, so 5" bolt becomes "5"" bolt".
    ''' load_student_fieldnames fills sStudentfields with names at fixed indexes, add_to_audit
    ''' writes one Audit_Trail row, and sTidy strips quote pairs from a line. get_pin draws random
    ''' PINs until encode_password accepts one, and create_employers builds Employers when it is
    ''' missing or empty and may then import employers.
    ''' </summary>
    Private Function quote_appointment_value(ByVal sValue As String) As String
        Return """" & Replace(sValue, """", """""") & """"
    End Function

    Public Sub build_appointment_updates(ByVal iWhich As Integer, ByRef sUpdates As String)

        ' sUpdates is reset first, so an appointment whose values are all empty yields an empty
        ' string. Each assignment that is added ends with a comma, including the last one.
        sUpdates = ""
        Dim i As Integer
        ' Only values 1 to 15 of i match a Case, so later passes add nothing. Output follows index
        ' order: if only slots 2 and 4 hold values, the result is [Appointment_time] =
        ' "10:30",[Student_ID] = 57,
        For i = 1 To 202
            Select Case i
                Case 1
                    If sAppointments(iWhich, 1) <> "" Then
                        sUpdates = sUpdates & "[" & "Appointment_date" & "]" & " = " & quote_appointment_value(sAppointments(iWhich, 1)) & ","
                    End If
                Case 2
                    If sAppointments(iWhich, 2) <> "" Then
                        sUpdates = sUpdates & "[" & "Appointment_time" & "]" & " = " & quote_appointment_value(sAppointments(iWhich, 2)) & ","
                    End If
                Case 3
                    If sAppointments(iWhich, 3) <> "" Then
                        sUpdates = sUpdates & "[" & "Student" & "]" & " = " & quote_appointment_value(sAppointments(iWhich, 3)) & ","
                    End If
                Case 4
                    If sAppointments(iWhich, 4) <> "" Then
                        ' Student_ID, Before_complete, After_complete and Transfer are written
                        ' without quotes, so their stored text goes into the SQL as it is and must
                        ' already be a valid literal, such as a number.
                        sUpdates = sUpdates & "[" & "Student_ID" & "]" & " = " & sAppointments(iWhich, 4) & ","
                    End If
                Case 5
                    If sAppointments(iWhich, 5) <> "" Then
                        sUpdates = sUpdates & "[" & "Date_made" & "]" & " = " & quote_appointment_value(sAppointments(iWhich, 5)) & ","
                    End If
                Case 6
                    If sAppointments(iWhich, 6) <> "" Then
                        sUpdates = sUpdates & "[" & "Purpose" & "]" & " = " & quote_appointment_value(sAppointments(iWhich, 6)) & ","
                    End If
                Case 7
                    If sAppointments(iWhich, 7) <> "" Then
                        sUpdates = sUpdates & "[" & "Notified" & "]" & " = " & quote_appointment_value(sAppointments(iWhich, 7)) & ","
                    End If
                Case 8
                    If sAppointments(iWhich, 8) <> "" Then
                        sUpdates = sUpdates & "[" & "Before" & "]" & " = " & quote_appointment_value(sAppointments(iWhich, 8)) & ","
                    End If
                Case 9
                    If sAppointments(iWhich, 9) <> "" Then
                        sUpdates = sUpdates & "[" & "Before_complete" & "]" & " = " & sAppointments(iWhich, 9) & ","
                    End If
                Case 10
                    If sAppointments(iWhich, 10) <> "" Then
                        sUpdates = sUpdates & "[" & "Details" & "]" & " = " & quote_appointment_value(sAppointments(iWhich, 10)) & ","
                    End If
                Case 11
                    If sAppointments(iWhich, 11) <> "" Then
                        sUpdates = sUpdates & "[" & "After" & "]" & " = " & quote_appointment_value(sAppointments(iWhich, 11)) & ","
                    End If
                Case 12
                    If sAppointments(iWhich, 12) <> "" Then
                        sUpdates = sUpdates & "[" & "After_date" & "]" & " = " & quote_appointment_value(sAppointments(iWhich, 12)) & ","
                    End If
                Case 13
                    If sAppointments(iWhich, 13) <> "" Then
                        sUpdates = sUpdates & "[" & "After_complete" & "]" & " = " & sAppointments(iWhich, 13) & ","
                    End If
                Case 14
                    If sAppointments(iWhich, 14) <> "" Then
                        sUpdates = sUpdates & "[" & "Transfer" & "]" & " = " & sAppointments(iWhich, 14) & ","
                    End If
                Case 15
                    If sAppointments(iWhich, 15) <> "" Then
                        sUpdates = sUpdates & "[" & "User" & "]" & " = " & quote_appointment_value(sAppointments(iWhich, 15)) & ","
                    End If
            End Select
        Next i
    End Sub


    Public Sub load_student_fieldnames()
        ' Each name is tied to its slot by the index, not by the order of these lines. Indexes
        ' with no assignment here, such as 34 to 40, 50, 57 to 60 and 124 to 160, keep whatever
        ' they held before.
        sStudentfields(1) = "SMS Number"
        sStudentfields(2) = "Family name"
        sStudentfields(3) = "First names"
        sStudentfields(4) = "Preferred name"
        sStudentfields(5) = "Formal first names"
        sStudentfields(6) = "Class"
        sStudentfields(7) = "Group"
        sStudentfields(8) = "House"
        sStudentfields(9) = "Yearlevel"
        sStudentfields(10) = "Gender"
        sStudentfields(11) = "Ethnicity"
        sStudentfields(12) = "Eth2"
        sStudentfields(13) = "Date of Birth"
        sStudentfields(14) = "NSID"
        sStudentfields(15) = "Home phone"
        sStudentfields(16) = "Cell phone"
        sStudentfields(17) = "Email"
        sStudentfields(18) = "Address1"
        sStudentfields(19) = "Address2"
        sStudentfields(20) = "Address3"
        sStudentfields(21) = "Address4"
        sStudentfields(22) = "Postcode"
        sStudentfields(23) = "Logon"
        sStudentfields(24) = "Password"
        sStudentfields(25) = "Mailto"
        sStudentfields(26) = "CG1HPhone"
        sStudentfields(27) = "CG1WPhone"
        sStudentfields(28) = "CG1CPhone"
        sStudentfields(29) = "CG1Email"
        sStudentfields(30) = "CG2HPhone"
        sStudentfields(31) = "CG2WPhone"
        sStudentfields(32) = "CG2CPhone"
        sStudentfields(33) = "CG2Email"

        sStudentfields(41) = "Dest7"
        sStudentfields(42) = "Dest8"
        sStudentfields(43) = "Dest9"
        sStudentfields(44) = "Dest10"
        sStudentfields(45) = "Dest11"
        sStudentfields(46) = "Dest12"
        sStudentfields(47) = "Dest13"
        ' Dest14 sits at 200, apart from Dest7 to Dest13 at 41 to 47. In the same way, Yr14opts is
        ' at 190 and Interests14 to Ideas14 are at 191 to 199.
        sStudentfields(200) = "Dest14"

        sStudentfields(48) = "Medical"
        sStudentfields(49) = "NZQA"
        sStudentfields(51) = "General_notes"
        sStudentfields(52) = "Events"
        sStudentfields(53) = "Star"
        sStudentfields(54) = "Gateway"
        sStudentfields(55) = "Others"
        sStudentfields(56) = "Sensitive"

        sStudentfields(61) = "Interests7"
        sStudentfields(62) = "Skills7"
        sStudentfields(63) = "Favsubjects7"
        sStudentfields(64) = "Bestsubjects7"
        sStudentfields(65) = "Qualities7"
        sStudentfields(66) = "Values7"
        sStudentfields(67) = "Achievements7"
        sStudentfields(68) = "Goals7"
        sStudentfields(69) = "Ideas7"

        sStudentfields(70) = "Interests8"
        sStudentfields(71) = "Skills8"
        sStudentfields(72) = "Favsubjects8"
        sStudentfields(73) = "Bestsubjects8"
        sStudentfields(74) = "Qualities8"
        sStudentfields(75) = "Values8"
        sStudentfields(76) = "Achievements8"
        sStudentfields(77) = "Goals8"
        sStudentfields(78) = "Ideas8"

        sStudentfields(79) = "Interests9"
        sStudentfields(80) = "Skills9"
        sStudentfields(81) = "Favsubjects9"
        sStudentfields(82) = "Bestsubjects9"
        sStudentfields(83) = "Qualities9"
        sStudentfields(84) = "Values9"
        sStudentfields(85) = "Achievements9"
        sStudentfields(86) = "Goals9"
        sStudentfields(87) = "Ideas9"

        sStudentfields(88) = "Interests10"
        sStudentfields(89) = "Skills10"
        sStudentfields(90) = "Favsubjects10"
        sStudentfields(91) = "Bestsubjects10"
        sStudentfields(92) = "Qualities10"
        sStudentfields(93) = "Values10"
        sStudentfields(94) = "Achievements10"
        sStudentfields(95) = "Goals10"
        sStudentfields(96) = "Ideas10"


        sStudentfields(97) = "Interests11"
        sStudentfields(98) = "Skills11"
        sStudentfields(99) = "Favsubjects11"
        sStudentfields(100) = "Bestsubjects11"
        sStudentfields(101) = "Qualities11"
        sStudentfields(102) = "Values11"
        sStudentfields(103) = "Achievements11"
        sStudentfields(104) = "Goals11"
        sStudentfields(105) = "Ideas11"


        sStudentfields(106) = "Interests12"
        sStudentfields(107) = "Skills12"
        sStudentfields(108) = "Favsubjects12"
        sStudentfields(109) = "Bestsubjects12"
        sStudentfields(110) = "Qualities12"
        sStudentfields(111) = "Values12"
        sStudentfields(112) = "Achievements12"
        sStudentfields(113) = "Goals12"
        sStudentfields(114) = "Ideas12"

        sStudentfields(115) = "Interests13"
        sStudentfields(116) = "Skills13"
        sStudentfields(117) = "Favsubjects13"
        sStudentfields(118) = "Bestsubjects13"
        sStudentfields(119) = "Qualities13"
        sStudentfields(120) = "Values13"
        sStudentfields(121) = "Achievements13"
        sStudentfields(122) = "Goals13"
        sStudentfields(123) = "Ideas13"

        sStudentfields(191) = "Interests14"
        sStudentfields(192) = "Skills14"
        sStudentfields(193) = "Favsubjects14"
        sStudentfields(194) = "Bestsubjects14"
        sStudentfields(195) = "Qualities14"
        sStudentfields(196) = "Values14"
        sStudentfields(197) = "Achievements14"
        sStudentfields(198) = "Goals14"
        sStudentfields(199) = "Ideas14"


        sStudentfields(161) = "Yr8opts"
        sStudentfields(162) = "Yr9opts"
        sStudentfields(163) = "Yr10opts"
        sStudentfields(164) = "Yr11opts"
        sStudentfields(165) = "Yr12opts"
        sStudentfields(166) = "Yr13opts"
        sStudentfields(190) = "Yr14opts"

        sStudentfields(167) = "CG1Name"
        sStudentfields(168) = "CG1Add1"
        sStudentfields(169) = "CG1Add2"
        sStudentfields(170) = "CG1Add3"
        sStudentfields(171) = "CG1Add4"
        sStudentfields(172) = "CG2Name"
        sStudentfields(173) = "CG2Add1"
        sStudentfields(174) = "CG2Add2"
        sStudentfields(175) = "CG2Add3"
        sStudentfields(176) = "CG2Add4"
        sStudentfields(177) = "CGComments"

        sStudentfields(178) = "Date left"
        sStudentfields(179) = "Destination"
        sStudentfields(180) = "Achievements"
        sStudentfields(181) = "Employments"
        sStudentfields(182) = "Contact details"

        ' The name "Group" is stored at both index 7 and index 201.
        sStudentfields(201) = "Group"
        sStudentfields(202) = "StudentRight"

    End Sub

    Public Sub add_to_audit(ByVal sDate As String, ByVal sTime As String, ByVal sPerson As String, ByVal sRecord As String, ByVal sComment As String)
        Try
            Dim oDB As New WDABase
            oDB.OpenConnection()
            ' All five values are inserted as quoted text, Student_ID included, and each one
            ' passes through twinapostrophes first.
            oDB.SQL = "INSERT INTO [Audit_Trail] ([Entry_date],[Entry_time],[Student],[Student_ID]," & _
            "[Change]) VALUES ('" & twinapostrophes(sDate) & "','" & twinapostrophes(sTime) & "','" & twinapostrophes(sPerson) & "','" & twinapostrophes(sRecord) & "','" & twinapostrophes(sComment) & "')"
            oDB.InitialiseCommand()
            oDB.Command.ExecuteNonQuery()
            oDB.Dispose()
        Catch
            ' A failure while opening, building or running the insert ends here with a message
            ' box, and nothing is reported back to the caller.
            MsgBox("Failed to add record to the audit trail")
        End Try
    End Sub

    Public Sub encode_password(ByVal passin As String, ByRef encoded As String, ByRef bBad As Boolean)
        Dim tempbyte, temp, i, j As Integer
        Dim chrcode As Integer
        Dim bit As Integer
        Dim flipbit As Integer
        Dim digit As Integer
        Dim result As Integer
        Dim jj As Integer
        Dim strfourbits As String
        Dim strflipped As String
        Dim enctext As String

        ' Padding with ten underscores and then cutting to ten characters makes every input yield
        ' exactly ten encoded characters. For example, "abc" becomes "abc_______", and anything
        ' past the tenth character is lost.
        passin = sLeft(passin + "__________", 10)

        ' Spaces become underscores, so "abc " and "abc" encode the same.
        For i = 1 To 10
            If Mid(passin, i, 1) = " " Then Mid(passin, i, 1) = "_"
        Next i
        enctext = ""
        For i = 1 To 10
            ' Adding three times the position shifts the same character by a different amount at
            ' each place. For example, "A" (65) gives 68 at position 1 and 71 at position 2.
            chrcode = Asc(Mid(passin, i, 1)) + (3 * i)
            strfourbits = ""
            ' The low 8 bits of chrcode are written into strfourbits, least significant bit first.
            ' Any bits above 255 are dropped.
            For j = 1 To 8
                temp = chrcode \ 2
                bit = chrcode - 2 * temp
                strfourbits = strfourbits & RTrim(LTrim(Str(bit)))
                chrcode = temp
            Next j
            strflipped = ""
            ' Walking backwards while prepending keeps the bit order of strfourbits and inverts
            ' each bit.
            For j = 8 To 1 Step -1
                flipbit = CInt(Val(Mid(strfourbits, j, 1)))
                flipbit = 1 - flipbit
                strflipped = RTrim(LTrim(Str(flipbit))) + strflipped
            Next j
            tempbyte = 0
            ' Reading strflipped as a binary number with its first digit highest reverses the bit
            ' order. Traced for 68 (01000100): least-significant-first it is 00100010, inverted it
            ' is 11011101, which reads as 221.
            For j = 1 To 8
                digit = CInt(Val(Mid(strflipped, j, 1)))
                tempbyte = (tempbyte * 2) + digit
            Next j
            enctext = enctext + Chr(tempbyte)
        Next i
        bBad = False
        ' Only the first six encoded characters are checked. A code of 0, 10 or 13 among them
        ' empties encoded and sets bBad, and get_pin then draws a new PIN.
        For jj = 1 To 6
            result = Asc(Mid(enctext, jj, 1))
            If result = 10 Or result = 13 Or result = 0 Then
                encoded = ""
                bBad = True
                Exit Sub
            End If
        Next jj
        encoded = enctext
    End Sub

    Public Function get_pin() As String
        Dim rndGen As New System.Security.Cryptography.RNGCryptoServiceProvider
        Dim rndBytes(3) As Byte
        Dim bDodgy As Boolean
        Dim encoded, passtry As String
        bDodgy = True
        Dim sTemp As String
        sTemp = ""
        ' bDodgy starts True, so at least one PIN is drawn. The loop repeats until encode_password
        ' clears bBad.
        While bDodgy
            passtry = ""
            sTemp = ""
            Dim temp As String
            If iDigits > 3 Then
                While Len(sTemp) < iDigits
                    rndGen.GetBytes(rndBytes)
                    ' Masking off the sign bit gives a value from 0 to 2147483647, whose decimal
                    ' text has at most 10 digits.
                    temp = (BitConverter.ToInt32(rndBytes, 0) And &H7FFFFFFF).ToString
                    ' The first digit is skipped, and a draw is used only when its second digit is
                    ' not 0, so a nonempty sTemp starts with 1 to 9. A draw too short to give
                    ' enough characters leaves sTemp short, and the loop draws again.
                    If Mid(temp, 2, 1) <> "0" Then
                        sTemp = Mid(temp, 2, iDigits)
                    End If
                End While
            Else
                ' For fewer than four digits, iDigits plus three digits are drawn, and letters are
                ' inserted between them below.
                While Len(sTemp) < iDigits + 3
                    rndGen.GetBytes(rndBytes)
                    temp = (BitConverter.ToInt32(rndBytes, 0) And &H7FFFFFFF).ToString
                    If Mid(temp, 2, 1) <> "0" Then
                        sTemp = Mid(temp, 2, iDigits + 3)
                    End If
                End While
                ' The first digit, 1 to 9, picks a letter by position from a fixed ten-letter
                ' string and inserts it after character 1. For example, first digit 3 picks the
                ' third letter. Mid fails on a start of 0, which the nonzero check above rules
                ' out.
                sTemp = sLeft(sTemp, 1) & Mid("NETFGHKMLA", CInt(Val(sLeft(sTemp, 1))), 1) & sRight(sTemp, Len(sTemp) - 1)
                ' A second letter, chosen by the same first digit from another string, goes after
                ' character 3. With iDigits 2, the digits 31572 become 3, letter, 1, letter, 572,
                ' which is seven characters.
                sTemp = sLeft(sTemp, 3) & Mid("BQCXWZMKRV", CInt(Val(sLeft(sTemp, 1))), 1) & sRight(sTemp, Len(sTemp) - 3)
                ' For iDigits 2 or 3 a third letter goes after character 6, giving 8 or 9
                ' characters. For iDigits 1 only two letters are added, giving six characters.
                If iDigits = 2 Or iDigits = 3 Then
                    sTemp = sLeft(sTemp, 6) & Mid("EZMKPDXRTC", CInt(Val(sLeft(sTemp, 1))), 1) & sRight(sTemp, Len(sTemp) - 6)
                End If
            End If
            Dim k As Integer
            ' Every 0 is turned into 4, so the returned PIN contains no zero.
            For k = 1 To Len(sTemp)
                If Mid(sTemp, k, 1) = "0" Then Mid(sTemp, k, 1) = "4"
            Next k

            encoded = ""
            ' Only bDodgy is used here and the encoded text is discarded. A rejected PIN is thrown
            ' away whole and drawn again from scratch.
            encode_password(sTemp, encoded, bDodgy)
        End While
        get_pin = sTemp
    End Function

    Public Function sTidy(ByVal sTest As String) As String
        Dim i, j, k As Integer
        ' For each pair of double quotes, commas between them become spaces and both quotes are
        ' removed. For example, a,"b,c",d becomes a,b c,d, while commas outside quotes stay as
        ' separators.
        i = InStr(sTest, """")
        While i > 0
            If i > 0 Then
                j = InStr(i + 1, sTest, """")
                k = InStr(i + 1, sTest, ",")
                While k > 0 And k < j
                    Mid(sTest, k, 1) = " "
                    k = InStr(k + 1, sTest, ",")
                End While
                ' The opening quote is removed first. The next quote found in the shortened
                ' string, the closing one, is removed after it.
                sTest = (sLeft(sTest, i - 1)) & sRight(sTest, Len(sTest) - i)
                i = InStr(sTest, """")
                sTest = (sLeft(sTest, i - 1)) & sRight(sTest, Len(sTest) - i)
            End If
            i = InStr(sTest, """")
        End While
        sTidy = sTest
    End Function

    Private Sub create_employers()
        Dim bGo As Boolean
        Dim bExists As Boolean
        Dim oDB As New WDABase
        bGo = False
        Try
            oDB.OpenConnection()
            oDB.SQL = "Select * from [Employers]"
            oDB.InitialiseCommand()
            oDB.InitialiseDataAdapter()
            Dim Dt As New DataTable
            oDB.FillDataTable(Dt)
            ' bExists is set only after the select has filled a table. After a failed query it
            ' stays False, and the table is created.
            bExists = True
            ' An existing but empty Employers table sets bGo but also has bExists set. Creation is
            ' then skipped, but the method still goes on to the import.
            If Dt.Rows.Count = 0 Then
                bGo = True
            End If
            oDB.Dispose()
        Catch
            ' Any failure reading Employers, such as a missing table, is taken as a reason to
            ' build it.
            oDB.Dispose()
            bGo = True
        End Try
        If bGo Then
            Dim cmd As OleDbCommand
            Dim cnn As OleDbConnection
            Dim SQL As String
            SQL = "CREATE TABLE Employers"
            If Not bExists Then
            ' Schema changes run on their own OleDbConnection built from dbname, not through
            ' WDABase.
            cnn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbname & ";Jet OLEDB:database Password=DB_PASSWORD_PLACEHOLDER;")
            cnn.Open()
            ' If any CREATE or ALTER fails, the Finally still closes the connection. The exception
            ' then leaves the method before the import.
            Try

            cmd = New OleDbCommand(SQL, cnn)
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            ' ID is a COUNTER, which is an autonumber. The other columns follow, one command each,
            ' in this order.
            SQL = "Alter Table [Employers] ADD COLUMN [ID] COUNTER"
            cmd = New OleDbCommand(SQL, cnn)
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            SQL = "Alter Table [Employers] ADD COLUMN [Employer] nvarchar(50)"
            cmd = New OleDbCommand(SQL, cnn)
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            SQL = "Alter Table [Employers] ADD COLUMN [Contact] nvarchar(50)"
            cmd = New OleDbCommand(SQL, cnn)
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            SQL = "Alter Table [Employers] ADD COLUMN [Address1] nvarchar(50)"
            cmd = New OleDbCommand(SQL, cnn)
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            SQL = "Alter Table [Employers] ADD COLUMN [Address2] nvarchar(50)"
            cmd = New OleDbCommand(SQL, cnn)
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            SQL = "Alter Table [Employers] ADD COLUMN [Address3] nvarchar(50)"
            cmd = New OleDbCommand(SQL, cnn)
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            SQL = "Alter Table [Employers] ADD COLUMN [Address4] nvarchar(50)"
            cmd = New OleDbCommand(SQL, cnn)
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            SQL = "Alter Table [Employers] ADD COLUMN [Phone] nvarchar(30)"
            cmd = New OleDbCommand(SQL, cnn)
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            SQL = "Alter Table [Employers] ADD COLUMN [Cell] nvarchar(30)"
            cmd = New OleDbCommand(SQL, cnn)
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            SQL = "Alter Table [Employers] ADD COLUMN [Email] nvarchar(50)"
            cmd = New OleDbCommand(SQL, cnn)
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            SQL = "Alter Table [Employers] ADD COLUMN [Note] Memo"
            cmd = New OleDbCommand(SQL, cnn)
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            SQL = "Alter Table [Employers] ADD COLUMN [Address21] nvarchar(50)"
            cmd = New OleDbCommand(SQL, cnn)
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            SQL = "Alter Table [Employers] ADD COLUMN [Address22] nvarchar(50)"
            cmd = New OleDbCommand(SQL, cnn)
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            SQL = "Alter Table [Employers] ADD COLUMN [Address23] nvarchar(50)"
            cmd = New OleDbCommand(SQL, cnn)
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            SQL = "Alter Table [Employers] ADD COLUMN [Address24] nvarchar(50)"
            cmd = New OleDbCommand(SQL, cnn)
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            SQL = "Alter Table [Employers] ADD COLUMN [Website] nvarchar(80)"
            cmd = New OleDbCommand(SQL, cnn)
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            Finally
            cnn.Close()
            cnn.Dispose()
            End Try
            End If

            ' The value is stored in sGatewayPath, which is not local, so it stays set after this
            ' method. The import runs only when that value is neither empty nor "Not using
            ' Gateway".
            sGatewayPath = get_default("GatewayPath")
            If sGatewayPath = "" Or sGatewayPath = "Not using Gateway" Then Exit Sub
            Try
                import_employers()
            Catch
                ' A failed import shows a message, and any table created above is kept.
                MsgBox("Could not import employers from Gateway")
            End Try
        End If
    End Sub


End Module
