''' <summary>
''' Turns a numeric column code into the text of one field from a student, employer or experience
''' record, querying the database on every call. The setters store the three record IDs that sOput
''' puts into its queries, so they must be set before codes that use them are asked for. The code's
''' range picks the table and its offset picks the column. Every result has its line breaks replaced
''' by \par before it is returned.
''' </summary>
Public Class Spec

    ''' <summary>
    ''' Students ID, used for codes below 400 and for 501 to 698.
    ''' </summary>
    Dim lrecid As Long
    ''' <summary>
    ''' Employers ID, used only for codes 401 to 498.
    ''' </summary>
    Dim lEmprec As Long
    ''' <summary>
    ''' Experiences ID, used only for codes 701 to 798.
    ''' </summary>
    Dim lExrec As Long
    Dim cTot As Single

    Public Sub setID(ByVal lrecordid As Long)
        lrecid = lrecordid
    End Sub

    Public Sub setEmpID(ByVal lrecordid As Long)
        lEmprec = lrecordid
    End Sub

    Public Sub setExID(ByVal lrecordid As Long)
        lExrec = lrecordid
    End Sub

    ''' <summary>
    ''' Code 92 gives today's date. Codes 501 to 698 read Students column code minus 500, 401 to 498
    ''' read Employers column code minus 400, and 701 to 798 read Experiences column code minus 700.
    ''' Other codes below 400 read Students column code minus 100, with the special cases below.
    ''' Codes 400, 499, 500, 699, 700, 799 and above, or a missing row, give an empty string.
    ''' </summary>
    Public Function sOput(ByVal lCol As Integer) As String

        'fills text
        Dim R As DataTable
        Dim oDB As WDABase
        Dim n As Integer
        Dim i As Integer
        Dim sTest As String
        Dim t As Integer
        Dim s As String

        sOput = ""

        'todays date
        If (lCol = 92) Then
            sOput = Format(Today, "dd MMM yyyy")
        ElseIf lCol < 400 Or lCol > 500 And lCol < 699 Then

            oDB = New WDABase
            oDB.OpenConnection()
            oDB.SQL = "Select * from [Students] WHERE [ID] = " & lrecid

            oDB.InitialiseCommand()
            oDB.InitialiseDataAdapter()

            R = New DataTable
            oDB.FillDataTable(R)

            If R.Rows.Count > 0 Then
                If (lCol >= 400) Then
                    If (lCol >= 501 And lCol <= 698) Then
                        sOput = "" & R.Rows(0).Item(lCol - 500)
                    End If
                Else
                    ' Cases are the code minus 100: Case 12 is code 112, 199 is 299, 201 to 209
                    ' are 301 to 309, and 151 is 251.
                    Select Case (lCol - 100)
                        Case 12
                            'do nothing - this is a header column for the data file.
                        Case 31 To 93, 131 To 139
                            'get outcomes -> the upload.
                            s = "" & R.Rows(0).Item(lCol - 100)

                            ' Bar-separated values are shown with / instead, replaced one bar at a
                            ' time, and one trailing / is dropped, so a|b| becomes a/b.
                            Do While InStr(s, "|") > 0
                                Mid(s, InStr(s, "|"), 1) = "/"
                            Loop

                            If sRight(s, 1) = "/" Then
                                s = sLeft(s, Len(s) - 1)
                            End If

                            sOput = s

                        Case 199
                            'calculate the age from the date of birth
                            s = "" & R.Rows(0).Item(9)
                            ' DateDiff by year counts only calendar-year changes, so if this
                            ' year's birthday has not come yet one is taken off; a value that is
                            ' not a date gives 0.
                            If IsDate(s) Then
                                n = DateDiff(DateInterval.Year, CDate(s), Today)
                                If CDate(s).AddYears(n) > Today Then n = n - 1
                            Else
                                n = 0
                            End If
                            sOput = n.ToString()

                        Case 201 To 209
                            'courses
                            'need to understand year
                            s = "" & R.Rows(0).Item(6)
                            ' Item 6 is the year level, and each year owns nine columns: year 7
                            ' maps codes 301 to 309 onto 31 to 39, year 8 onto 40 to 48, and so on
                            ' up to year 13 on 85 to 93, with year 14 on 131 to 139. For example,
                            ' code 303 in year 9 gives 303 - 252 = 51. Any other year reads column
                            ' 0 with no prefix.
                            Select Case s
                                Case "7"
                                    sOput = "Year 7"
                                    lCol = lCol - 270
                                Case "8"
                                    sOput = "Year 8"
                                    lCol = lCol - 261
                                Case "9"
                                    sOput = "Year 9"
                                    lCol = lCol - 252
                                Case "10"
                                    sOput = "Year 10"
                                    lCol = lCol - 243
                                Case "11"
                                    sOput = "Year 11"
                                    lCol = lCol - 234
                                Case "12"
                                    sOput = "Year 12"
                                    lCol = lCol - 225
                                Case "13"
                                    sOput = "Year 13"
                                    lCol = lCol - 216
                                Case "14"
                                    sOput = "Year 14"
                                    lCol = lCol - 170
                                Case Else
                                    lCol = 0
                            End Select

                            ' The label follows the position in the year's block: the first to
                            ' sixth columns get Interests through Values, the seventh and eighth
                            ' get none, and the ninth gets Destination; column 51 adds Favourite
                            ' subjects :.
                            Select Case lCol
                                Case 31, 40, 49, 58, 67, 76, 85, 131
                                    sOput = sOput & " Interests :"
                                Case 32, 41, 50, 59, 68, 77, 86, 132
                                    sOput = sOput & " Skills :"
                                Case 33, 42, 51, 60, 69, 78, 87, 133
                                    sOput = sOput & " Favourite subjects :"
                                Case 34, 43, 52, 61, 70, 79, 88, 134
                                    sOput = sOput & " Best subjects :"
                                Case 35, 44, 53, 62, 71, 80, 89, 135
                                    sOput = sOput & " Qualities :"
                                Case 36, 45, 54, 63, 72, 81, 90, 136
                                    sOput = sOput & " Values :"
                                Case 39, 48, 57, 66, 75, 84, 93, 139
                                    sOput = sOput & " Destination :"
                            End Select

                            s = "" & R.Rows(0).Item(lCol)
                            Do While InStr(s, "|") > 0
                                Mid(s, InStr(s, "|"), 1) = "/"
                            Loop

                            If sRight(s, 1) = "/" Then
                                s = sLeft(s, Len(s) - 1)
                            End If

                            sOput = sOput & " " & s
                        Case 151
                            ' Only the exact text 1 in column 151 gives No; anything else, empty
                            ' included, gives Yes.
                            If "" & R.Rows(0).Item(lCol - 100) = "1" Then
                                sOput = "No"
                            Else
                                sOput = "Yes"
                            End If
                        Case Else

                            sOput = "" & R.Rows(0).Item(lCol - 100)
                    End Select
                End If

            End If

            R.Dispose()
            oDB.Dispose()
        ElseIf lCol > 400 And lCol < 499 Then

            oDB = New WDABase
            oDB.OpenConnection()
            oDB.SQL = "Select * from [Employers] WHERE [ID] = " & lEmprec

            oDB.InitialiseCommand()
            oDB.InitialiseDataAdapter()

            R = New DataTable
            oDB.FillDataTable(R)

            If R.Rows.Count > 0 Then
                sOput = "" & R.Rows(0).Item(lCol - 400)
            End If

            R.Dispose()
            oDB.Dispose()
        ElseIf lCol > 700 And lCol < 799 Then

            oDB = New WDABase
            oDB.OpenConnection()
            oDB.SQL = "Select * from [Experiences] WHERE [ID] = " & lExrec

            oDB.InitialiseCommand()
            oDB.InitialiseDataAdapter()

            R = New DataTable
            oDB.FillDataTable(R)

            If R.Rows.Count > 0 Then
                sOput = "" & R.Rows(0).Item(lCol - 700)
            End If

            R.Dispose()
            oDB.Dispose()
        Else
            sOput = ""
        End If

        ' Each CR LF pair becomes the RTF paragraph word \par; the tail length Len - n - 1 skips
        ' both characters of the pair.
        n = InStr(sOput, vbCrLf)
        Do While n > 0
            sOput = sLeft(sOput, n - 1) & " \par " & sRight(sOput, Len(sOput) - n - 1)

            n = InStr(sOput, vbCrLf)
        Loop

        ' Lone CRs are then replaced the same way, skipping one character; a lone LF stays as it
        ' is.
        n = InStr(sOput, vbCr)
        Do While n > 0
            sOput = sLeft(sOput, n - 1) & " \par " & sRight(sOput, Len(sOput) - n)

            n = InStr(sOput, vbCr)
        Loop

    End Function

End Class
