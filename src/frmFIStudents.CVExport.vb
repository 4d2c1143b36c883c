' Exports a student's stored detail fields as a labelled plain-text CV file, saved to a path the
' user picks in a save dialog. The click handler walks the sDetails array from index 1 to 200 and
' skips blank entries. It turns each index it recognises into a heading plus its value and prints
' each block to the file. Fields that hold lists of records are parsed inline, or by splitter1,
' splitter2 and splitter3, which each return an indented multi-line block. Records are ended by
' "~" or Chr(241), and fields inside a record are separated by "|". The file is opened only after
' the dialog returns OK, and it is closed before the confirmation message is shown.
Imports System.IO
Imports System.Data.SqlClient
Imports System.Math
Imports System.Object

Imports C1.C1PrintDocument
Imports System.Globalization
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.Media

Partial Public Class frmFIStudents
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the default file name, asks for a path, then writes one block per recognised
    ''' non-blank sDetails entry, in index order. All output goes through the file number held in
    ''' ifile.
    ''' </summary>
    Private Sub cmdExport4CV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExport4CV.Click
        Dim ifile As Integer
        Dim p As Integer
        Dim temp As String
        Dim stemp As String
        Dim p1 As Integer
        Dim s, st As String
        Dim fn As String
        Dim cycle As String
        ifile = 0
        fn = ""

        ' The suggested name is the family name plus the first letter of the first names,
        ' lower-cased. For example, family name "O'Brien" and first names "Sam Lee" give
        ' "o'briens".
        temp = LCase(txtFamilyname.Text & Mid(txtFirstnames.Text, 1, 1))

        For p = 1 To Len(temp)
            ' Only the letters a to z survive, so "o'briens" becomes "obriens". If no letter
            ' survives, fn stays empty and the dialog suggests just ".txt".
            If InStr("abcdefghijklmnopqrstuvwxyz", Mid(temp, p, 1)) > 0 Then
                fn = fn & Mid(temp, p, 1)
            End If
        Next
        ifile = FreeFile()
        sfd1.Filter = "txt files|*.txt"
        sfd1.FileName = fn & ".txt"
        ' Cancelling returns here, before FileOpen, so no file is created or changed and no file
        ' number is left open.
        If sfd1.ShowDialog() <> DialogResult.OK Then Exit Sub

        ' Output mode starts the chosen file from empty, so an existing file at that path is
        ' replaced rather than appended to.
        FileOpen(ifile, sfd1.FileName, OpenMode.Output, OpenAccess.Write, OpenShare.Shared)

        ' Indices with no Case in the second Select leave stemp empty and write nothing. Indices 1
        ' to 200 are therefore read, but only the listed ones reach the file.
        For p = 1 To 200
            stemp = ""
            ' Blank or all-space entries jump straight to next_p, so they produce no heading at
            ' all.
            If Trim(sDetails(p)) = "" Then GoTo next_p
            temp = Trim(sDetails(p))
            stemp = ""
            Select Case p
                ' These indices hold single-value text or the events list, so any "|" in them is
                ' shown as a space. The achievements, goals, pathway and subject indices are left
                ' out of this list because their "|" characters separate fields and are parsed
                ' below.
                Case 52, 61 To 66, 69 To 75, 78 To 84, 87 To 93, 96 To 102, 105 To 111, 114 To 120, 123, 191 To 196, 199
                    p1 = InStr(temp, "|")
                    Do While p1 > 0
                        ' The Mid statement overwrites one character in place. The search is
                        ' repeated until no "|" remains, so "a|b|c" becomes "a b c".
                        Mid(temp, p1, 1) = " "
                        p1 = InStr(temp, "|")
                    Loop
            End Select
            ' Each index maps to a fixed heading. Year 7 to Year 13 use consecutive blocks of nine
            ' indices from 61 to 123, and Year 14 uses 191 to 199, in the same order: interests,
            ' skills, favourite subjects, best subjects, qualities, values, achievements, goals
            ' and ideas.
            Select Case p
                Case 2
                    stemp = "Family name : " & temp
                Case 5
                    stemp = "First names : " & temp & vbCrLf
                Case 61
                    stemp = "Year 7 Interests : " & temp
                Case 62
                    stemp = "Year 7 Skills : " & temp
                Case 63
                    stemp = "Year 7 Favourite subjects : " & temp
                Case 64
                    stemp = "Year 7 Best subjects : " & temp
                Case 65
                    stemp = "Year 7 Qualities : " & temp
                Case 66
                    stemp = "Year 7 Values : " & temp
                Case 67
                    ' Achievement and goal entries keep their raw separators, so the splitter
                    ' functions can break them into dated records under the heading line.
                    stemp = "Year 7 Achievements : " & vbCrLf & splitter1(temp)
                Case 68
                    stemp = "Year 7 Goals : " & vbCrLf & splitter2(temp)
                Case 69
                    stemp = "Year 7 Ideas : " & temp
                Case 70
                    stemp = "Year 8 Interests : " & temp
                Case 71
                    stemp = "Year 8 Skills : " & temp
                Case 72
                    stemp = "Year 8 Favourite subjects : " & temp
                Case 73
                    stemp = "Year 8 Best subjects : " & temp
                Case 74
                    stemp = "Year 8 Qualities : " & temp
                Case 75
                    stemp = "Year 8 Values : " & temp
                Case 76
                    stemp = "Year 8 Achievements : " & vbCrLf & splitter1(temp)
                Case 77
                    stemp = "Year 8 Goals : " & vbCrLf & splitter2(temp)
                Case 78
                    stemp = "Year 8 Ideas : " & temp
                Case 79
                    stemp = "Year 9 Interests : " & temp
                Case 80
                    stemp = "Year 9 Skills : " & temp
                Case 81
                    stemp = "Year 9 Favourite subjects : " & temp
                Case 82
                    stemp = "Year 9 Best subjects : " & temp
                Case 83
                    stemp = "Year 9 Qualities : " & temp
                Case 84
                    stemp = "Year 9 Values : " & temp
                Case 85
                    stemp = "Year 9 Achievements : " & vbCrLf & splitter1(temp)
                Case 86
                    stemp = "Year 9 Goals : " & vbCrLf & splitter2(temp)
                Case 87
                    stemp = "Year 9 Ideas : " & temp
                Case 88
                    stemp = "Year 10 Interests : " & temp
                Case 89
                    stemp = "Year 10 Skills : " & temp
                Case 90
                    stemp = "Year 10 Favourite subjects : " & temp
                Case 91
                    stemp = "Year 10 Best subjects : " & temp
                Case 92
                    stemp = "Year 10 Qualities : " & temp
                Case 93
                    stemp = "Year 10 Values : " & temp
                Case 94
                    stemp = "Year 10 Achievements : " & vbCrLf & splitter1(temp)
                Case 95
                    stemp = "Year 10 Goals : " & vbCrLf & splitter2(temp)
                Case 96
                    stemp = "Year 10 Ideas : " & temp
                Case 97
                    stemp = "Year 11 Interests : " & temp
                Case 98
                    stemp = "Year 11 Skills : " & temp
                Case 99
                    stemp = "Year 11 Favourite subjects : " & temp
                Case 100
                    stemp = "Year 11 Best subjects : " & temp
                Case 101
                    stemp = "Year 11 Qualities : " & temp
                Case 102
                    stemp = "Year 11 Values : " & temp
                Case 103
                    stemp = "Year 11 Achievements : " & vbCrLf & splitter1(temp)
                Case 104
                    stemp = "Year 11 Goals : " & vbCrLf & splitter2(temp)
                Case 105
                    stemp = "Year 11 Ideas : " & temp
                Case 106
                    stemp = "Year 12 Interests : " & temp
                Case 107
                    stemp = "Year 12 Skills : " & temp
                Case 108
                    stemp = "Year 12 Favourite subjects : " & temp
                Case 109
                    stemp = "Year 12 Best subjects : " & temp
                Case 110
                    stemp = "Year 12 Qualities : " & temp
                Case 111
                    stemp = "Year 12 Values : " & temp
                Case 112
                    stemp = "Year 12 Achievements : " & vbCrLf & splitter1(temp)
                Case 113
                    stemp = "Year 12 Goals : " & vbCrLf & splitter2(temp)
                Case 114
                    stemp = "Year 12 Ideas : " & temp
                Case 115
                    stemp = "Year 13 Interests : " & temp
                Case 116
                    stemp = "Year 13 Skills : " & temp
                Case 117
                    stemp = "Year 13 Favourite subjects : " & temp
                Case 118
                    stemp = "Year 13 Best subjects : " & temp
                Case 119
                    stemp = "Year 13 Qualities : " & temp
                Case 120
                    stemp = "Year 13 Values : " & temp
                Case 121
                    stemp = "Year 13 Achievements : " & vbCrLf & splitter1(temp)
                Case 122
                    stemp = "Year 13 Goals : " & vbCrLf & splitter2(temp)
                Case 123
                    stemp = "Year 13 Ideas : " & temp
                Case 191
                    stemp = "Year 14 Interests : " & temp
                Case 192
                    stemp = "Year 14 Skills : " & temp
                Case 193
                    stemp = "Year 14 Favourite subjects : " & temp
                Case 194
                    stemp = "Year 14 Best subjects : " & temp
                Case 195
                    stemp = "Year 14 Qualities : " & temp
                Case 196
                    stemp = "Year 14 Values : " & temp
                Case 197
                    stemp = "Year 14 Achievements : " & vbCrLf & splitter1(temp)
                Case 198
                    stemp = "Year 14 Goals : " & vbCrLf & splitter2(temp)
                Case 199
                    stemp = "Year 14 Ideas : " & temp
                Case 52
                    stemp = "Events attended : " & vbCrLf
                    ' Each item ended by "~" becomes its own line, indented three spaces. Text
                    ' after the last "~" is not printed. For example, "Expo~Open day~" gives two
                    ' indented lines: "Expo" and "Open day".
                    p1 = InStr(temp, "~")
                    Do While p1 > 0
                        stemp = stemp & "   " & sLeft(temp, p1 - 1) & vbCrLf
                        temp = sRight(temp, Len(temp) - p1)
                        p1 = InStr(temp, "~")
                    Loop
                Case 53
                    stemp = "Star courses : " & vbCrLf
                    p1 = InStr(temp, "~")
                    Do While p1 > 0
                        ' A "|" is appended so the last field of the record is also terminated and
                        ' gets picked up by the inner loop.
                        st = sLeft(temp, p1 - 1) & "|"
                        temp = sRight(temp, Len(temp) - p1)
                        p1 = InStr(st, "|")
                        ' cycle counts the fields of the current record. It is reset for each
                        ' record, and field n gets the nth label. Fields after the ninth are
                        ' dropped, and an empty field between two "|" still uses up its label.
                        cycle = 0
                        Do While p1 > 0
                            cycle = cycle + 1
                            Select Case cycle
                                Case 1
                                    ' The leading vbCrLf puts a blank line before each record, so
                                    ' consecutive course records are visually separated.
                                    stemp = stemp & vbCrLf & "   Calendar Year " & sLeft(st, p1 - 1) & vbCrLf
                                Case 2
                                    stemp = stemp & "   Scholastic Year " & sLeft(st, p1 - 1) & vbCrLf
                                Case 3
                                    stemp = stemp & "   Course " & sLeft(st, p1 - 1) & vbCrLf
                                Case 4
                                    stemp = stemp & "   Standards taken " & sLeft(st, p1 - 1) & vbCrLf
                                Case 5
                                    stemp = stemp & "   Units gained " & sLeft(st, p1 - 1) & vbCrLf
                                Case 6
                                    stemp = stemp & "   Credits taken " & sLeft(st, p1 - 1) & vbCrLf
                                Case 7
                                    stemp = stemp & "   Credits gained " & sLeft(st, p1 - 1) & vbCrLf
                                Case 8
                                    stemp = stemp & "   Other assessments taken " & sLeft(st, p1 - 1) & vbCrLf
                                Case 9
                                    stemp = stemp & "   Other assessments gained " & sLeft(st, p1 - 1) & vbCrLf
                            End Select
                            ' The consumed field and its "|" are removed, so the next InStr finds
                            ' the end of the following field.
                            st = sRight(st, Len(st) - p1)
                            p1 = InStr(st, "|")
                        Loop
                        'next record for the student
                        p1 = InStr(temp, "~")
                    Loop
                Case 54
                    stemp = "Gateway Placements and Courses : " & vbCrLf
                    ' A Chr(241) divides this entry into the placement records before it and the
                    ' course records after it, which are kept in s.
                    p1 = InStr(temp, Chr(241))
                    s = ""
                    If p1 > 0 Then
                        s = sRight(temp, Len(temp) - p1)
                        temp = sLeft(temp, p1 - 1)
                    Else
                        ' Without a Chr(241) the heading is cleared. Any placement records are
                        ' still appended below, so they are written with no heading line, and an
                        ' entry with no records writes nothing.
                        stemp = ""
                    End If
                    ' Placement records use eight fields, with Placement and Area in the third and
                    ' fourth positions instead of a course name.
                    p1 = InStr(temp, "~")
                    Do While p1 > 0
                        st = sLeft(temp, p1 - 1) & "|"
                        temp = sRight(temp, Len(temp) - p1)
                        p1 = InStr(st, "|")
                        cycle = 0
                        Do While p1 > 0
                            cycle = cycle + 1
                            Select Case cycle
                                Case 1
                                    stemp = stemp & vbCrLf & "   Calendar Year " & sLeft(st, p1 - 1) & vbCrLf
                                Case 2
                                    stemp = stemp & "   Scholastic Year " & sLeft(st, p1 - 1) & vbCrLf
                                Case 3
                                    stemp = stemp & "   Placement " & sLeft(st, p1 - 1) & vbCrLf
                                Case 4
                                    stemp = stemp & "   Area " & sLeft(st, p1 - 1) & vbCrLf
                                Case 5
                                    stemp = stemp & "   Standards taken " & sLeft(st, p1 - 1) & vbCrLf
                                Case 6
                                    stemp = stemp & "   Units gained " & sLeft(st, p1 - 1) & vbCrLf
                                Case 7
                                    stemp = stemp & "   Credits taken " & sLeft(st, p1 - 1) & vbCrLf
                                Case 8
                                    stemp = stemp & "   Credits gained " & sLeft(st, p1 - 1) & vbCrLf
                            End Select
                            st = sRight(st, Len(st) - p1)
                            p1 = InStr(st, "|")
                        Loop
                        'next record for the student
                        p1 = InStr(temp, "~")
                    Loop
                    'Process contents of variable s
                    If s <> "" Then
                        ' Course records after the Chr(241) use the same nine-field layout as
                        ' index 53 and are added under their own "Courses taken" subheading.
                        stemp = stemp & vbCrLf & "Courses taken : " & vbCrLf
                        temp = s
                        p1 = InStr(temp, "~")
                        Do While p1 > 0
                            st = sLeft(temp, p1 - 1) & "|"
                            temp = sRight(temp, Len(temp) - p1)
                            p1 = InStr(st, "|")
                            cycle = 0
                            Do While p1 > 0
                                cycle = cycle + 1
                                Select Case cycle
                                    Case 1
                                        stemp = stemp & vbCrLf & "   Calendar Year " & sLeft(st, p1 - 1) & vbCrLf
                                    Case 2
                                        stemp = stemp & "   Scholastic Year " & sLeft(st, p1 - 1) & vbCrLf
                                    Case 3
                                        stemp = stemp & "   Course " & sLeft(st, p1 - 1) & vbCrLf
                                    Case 4
                                        stemp = stemp & "   Standards taken " & sLeft(st, p1 - 1) & vbCrLf
                                    Case 5
                                        stemp = stemp & "   Units gained " & sLeft(st, p1 - 1) & vbCrLf
                                    Case 6
                                        stemp = stemp & "   Credits taken " & sLeft(st, p1 - 1) & vbCrLf
                                    Case 7
                                        stemp = stemp & "   Credits gained " & sLeft(st, p1 - 1) & vbCrLf
                                    Case 8
                                        stemp = stemp & "   Other assessments taken " & sLeft(st, p1 - 1) & vbCrLf
                                    Case 9
                                        stemp = stemp & "   Other assessments gained " & sLeft(st, p1 - 1) & vbCrLf
                                End Select
                                st = sRight(st, Len(st) - p1)
                                p1 = InStr(st, "|")
                            Loop
                            'next record for the student
                            p1 = InStr(temp, "~")
                        Loop
                    End If
                Case 55
                    ' Pathway records have six fields: calendar year, scholastic year, date from,
                    ' date to, employer and details.
                    stemp = "Other Pathways : " & vbCrLf
                    p1 = InStr(temp, "~")
                    Do While p1 > 0
                        st = sLeft(temp, p1 - 1) & "|"
                        temp = sRight(temp, Len(temp) - p1)
                        p1 = InStr(st, "|")
                        cycle = 0
                        Do While p1 > 0
                            cycle = cycle + 1
                            Select Case cycle
                                Case 1
                                    stemp = stemp & vbCrLf & "   Calendar Year " & sLeft(st, p1 - 1) & vbCrLf
                                Case 2
                                    stemp = stemp & "   Scholastic Year " & sLeft(st, p1 - 1) & vbCrLf
                                Case 3
                                    stemp = stemp & "   Date from " & sLeft(st, p1 - 1) & vbCrLf
                                Case 4
                                    stemp = stemp & "   Date to " & sLeft(st, p1 - 1) & vbCrLf
                                Case 5
                                    stemp = stemp & "   Employer " & sLeft(st, p1 - 1) & vbCrLf
                                Case 6
                                    stemp = stemp & "   Details " & sLeft(st, p1 - 1) & vbCrLf
                            End Select
                            st = sRight(st, Len(st) - p1)
                            p1 = InStr(st, "|")
                        Loop
                        'next record for the student
                        p1 = InStr(temp, "~")
                    Loop
                Case 161
                    ' Subject lists are parsed by splitter3, which prints only the part of each
                    ' record after its first "|".
                    stemp = "Year 8 Subjects : " & vbCrLf & splitter3(temp)
                Case 162
                    stemp = "Year 9 Subjects : " & vbCrLf & splitter3(temp)
                Case 163
                    stemp = "Year 10 Subjects : " & vbCrLf & splitter3(temp)
                Case 164
                    stemp = "Year 11 Subjects : " & vbCrLf & splitter3(temp)
                Case 165
                    stemp = "Year 12 Subjects : " & vbCrLf & splitter3(temp)
                Case 166
                    stemp = "Year 13 Subjects : " & vbCrLf & splitter3(temp)
                Case 190
                    stemp = "Year 14 Subjects : " & vbCrLf & splitter3(temp)
            End Select
            ' An empty stemp means either an unrecognised index or a case that cleared its heading
            ' and found no records.
            If stemp <> "" Then
                ' Print writes no line ending of its own, so the two vbCrLf end the block's last
                ' line and leave one blank line before the next block.
                Print(ifile, stemp & vbCrLf & vbCrLf)
            End If
next_p:
        Next

        ' The file is closed before the message box, so the file is complete on disk while the
        ' user reads the confirmation.
        FileClose(ifile)
        MsgBox("The file " & sfd1.FileName & " has been created and is ready for use." & vbCr & _
              vbCr & "Please note that a list of NZQA standards and results may be exported via the NZQA screen.")
    End Sub
    ''' <summary>
    ''' Formats achievement records for one year. Records end with Chr(241), and each has two
    ''' "|"-separated fields, date then achievement. For example, "2020|Won prize" &amp; Chr(241)
    ''' gives a blank line, "   Date 2020" and "   Achievement Won prize". Text after the last
    ''' Chr(241) is ignored, and input without one returns "".
    ''' </summary>
    Private Function splitter1(ByVal sinput As String) As String
        Dim p1 As Integer
        Dim st, s As String
        Dim cycle As String

        Dim stemp As String
        stemp = ""
        s = sinput
        'used for Achievements
        p1 = InStr(s, Chr(241))  'ienter is chr(241) ~ is chr(126)
        Do While p1 > 0
            ' The appended "|" terminates the record's last field, so the inner loop sees both
            ' fields.
            st = sLeft(s, p1 - 1) & "|"
            s = sRight(s, Len(s) - p1)
            p1 = InStr(st, "|")
            cycle = 0
            Do While p1 > 0
                cycle = cycle + 1
                ' Only the first two fields get labels; any further fields are consumed without
                ' output.
                Select Case cycle
                    Case 1
                        stemp = stemp & vbCrLf & "   Date " & sLeft(st, p1 - 1) & vbCrLf
                    Case 2
                        stemp = stemp & "   Achievement " & sLeft(st, p1 - 1) & vbCrLf
                End Select
                st = sRight(st, Len(st) - p1)
                p1 = InStr(st, "|")
            Loop
            ' The search moves on to the next Chr(241) in what remains of s after the record was
            ' removed.
            p1 = InStr(s, Chr(241))
        Loop
        splitter1 = stemp
    End Function
    ''' <summary>
    ''' Formats goal records in the same way as splitter1. Records end with Chr(241), and each has
    ''' up to five "|"-separated fields: date, goal, target date, date achieved and comment. Empty
    ''' fields still print their label with no value, and fields beyond five are skipped.
    ''' </summary>
    Private Function splitter2(ByVal sinput As String) As String
        Dim p1 As Integer
        Dim st, s As String
        Dim cycle As String
        Dim stemp As String
        stemp = ""
        s = sinput
        'used by Goals
        p1 = InStr(s, Chr(241))  'ienter is chr(241) ~ is chr(126)
        Do While p1 > 0
            st = sLeft(s, p1 - 1) & "|"
            s = sRight(s, Len(s) - p1)
            p1 = InStr(st, "|")
            cycle = 0
            Do While p1 > 0
                cycle = cycle + 1
                Select Case cycle
                    Case 1
                        stemp = stemp & vbCrLf & "   Date " & sLeft(st, p1 - 1) & vbCrLf
                    Case 2
                        stemp = stemp & "   Goal " & sLeft(st, p1 - 1) & vbCrLf
                    Case 3
                        stemp = stemp & "   Target date " & sLeft(st, p1 - 1) & vbCrLf
                    Case 4
                        stemp = stemp & "   Date achieved " & sLeft(st, p1 - 1) & vbCrLf
                    Case 5
                        stemp = stemp & "   Comment " & sLeft(st, p1 - 1) & vbCrLf
                End Select
                st = sRight(st, Len(st) - p1)
                p1 = InStr(st, "|")
            Loop
            p1 = InStr(s, Chr(241))
        Loop
        splitter2 = stemp
    End Function
    ''' <summary>
    ''' Builds the subject list for one year. Records end with "~", and only the text after a
    ''' record's first "|" is printed as "Subject : ...". For example, "1|Maths~2|English~" gives
    ''' two subject lines, Maths and English. A trailing record without "~" is ignored.
    ''' </summary>
    Private Function splitter3(ByVal sinput As String) As String
        Dim p1 As Integer
        Dim st As String
        Dim s As String
        Dim block As String
        'used for subjects
        block = ""
        s = sinput
        p1 = InStr(s, "~")

        Do While p1 > 0
            st = sLeft(s, p1 - 1)
            'extract subject info to st
            s = sRight(s, Len(s) - p1)
            ' Empty records, such as those made by "~~", are skipped without output.
            If st <> "" Then
                p1 = InStr(st, "|")
                ' A record with no "|" is skipped. A record with several "|" prints everything
                ' after the first one, including the later "|" characters.
                If p1 > 0 Then
                    ' subject = everything after the | (1) in st
                    block = block & vbCrLf & "   Subject : " & sRight(st, Len(st) - p1) & vbCrLf
                End If
            End If
            p1 = InStr(s, "~")
        Loop

        splitter3 = block
    End Function

End Class
