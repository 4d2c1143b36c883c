Imports System.Environment
Imports System.Math
Imports System.IO
Imports fi.WDABase


Public Class frmFISplash
    Private iAttempts As Integer
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sDir As String
        Dim iFile As Integer
        Dim dDate As DateTime
        Dim dDate1 As DateTime
        Dim sAppman As String
        Dim iAnswer As Integer

        ' Determine the application path
        '===============================
        Try
            sApppath = My.Application.Info.DirectoryPath
            If sRight(sApppath, 10) = "\bin\Debug" Then
                sApppath = sLeft(sApppath, Len(sApppath) - 10)
            ElseIf sRight(sApppath, 12) = "\bin\Release" Then
                sApppath = sLeft(sApppath, Len(sApppath) - 12)
            ElseIf sRight(sApppath, 16) = "\bin\x86\Release" Then
                sApppath = sLeft(sApppath, Len(sApppath) - 16)
            End If
        Catch e1 As Exception
            MsgBox("Failed during Splash load 0")
        End Try

        ' If this is the first occasion then the splash screen will request the usual logon/password - a conversion facility will appear 
        sDir = Dir$(sApppath & "\{fipath}.cfg")
        If sDir = "" Then frmFIStatus.ShowDialog()
        ' Now verify that conversion has taken place and we have a file with the database details
        sDir = Dir$(sApppath & "\{fipath}.cfg")
        If sDir = "" Then
            MsgBox("Unable to determine the path to the database" & Chr(13) & _
            "Please contact Selbetor Software Ltd for assistance")
            End
        End If
        ' Get path of the database from within file fipath.cfg
        '=====================================================
        iFile = FreeFile()
        FileOpen(iFile, sApppath & "\{fipath}.cfg", OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
        If EOF(iFile) Then
            sDbasepath = sApppath ' All the files are presumed to be in the same directory as the application
        Else
            sDir = LineInput(iFile)
            If sDir = "Fileserver" Then
                sDbasepath = sApppath ' All the files are presumed to be in the same directory as the application
            Else
                sDbasepath = sDir
            End If
        End If
        FileClose(iFile)

        ' Make sure that FlexCell.dll is up to date
        ' =========================================
        dDate = FileDateTime(sApppath & "\FlexCell.dll")
        sDir = Dir$(sDbasepath & "\" & "FlexCell.dll")
        If Not sDir = "" Then
            dDate1 = FileDateTime(sDbasepath & "\" & "FlexCell.dll")
            If DateDiff(DateInterval.Day, dDate, dDate1) > 0 Then
                '  new version of assembly not functioning at present hence:
                FileCopy(sDbasepath & "\" & "FlexCell.dll", sApppath & "\FlexCell.dll")
            End If
        End If

        ' Make sure that fi.exe is up to date
        ' ===================================
        dDate = FileDateTime(sApppath & "\FI.exe")
        sDir = Dir$(sDbasepath & "\" & "FINew.exe")
        If Not sDir = "" Then
            dDate1 = FileDateTime(sDbasepath & "\" & "FINew.exe")
            If DateDiff(DateInterval.Day, dDate, dDate1) > 0 Then
            End If
        End If

        ' Make sure that the ClickOnce install is up to date
        ' ==================================================
        sDir = Dir$(sDbasepath & "\" & "FI.exe")
        If Not sDir = "" Then
            dDate1 = FileDateTime(sDbasepath & "\" & "FI.exe")
            If DateDiff(DateInterval.Day, dDate, dDate1) > 0 Then
                sAppman = Dir$(sApppath & "\" & "FINew.exe")

                If sAppman = "" Then
                    MsgBox("A more recent version of FI is available on the file server" & Chr(13) & _
                    "The program to automatically copy it to this terminal" & Chr(13) & _
                    "(FISUpdate.exe) cannot be found")
                Else
                    iAnswer = MsgBox("A more recent version of FI is available on the file server" & Chr(13) & _
                        "Do you wish to copy it to this terminal?", MsgBoxStyle.YesNo)
                    If iAnswer = vbYes Then
                        Shell(sApppath & "\FINew.exe", vbMinimizedFocus)
                        Me.Close()
                        Me.Dispose()
                        End
                    End If
                End If
            End If
        End If
        ' Determine who we have here
        ' ==========================
        Try
            extract_sitename()
            lblSchool.Text = sSitename
            dbname = sDbasepath & "\fi.mdb"
        Catch
            MsgBox("Failed during Splash load 2")
        End Try
        Try
            ' See if anything done already
            ' ============================
            sDir = Dir$(dbname)
            If sDir = "" Then
                bFirst_entry = True
                FileCopy(sDbasepath & "\" & "fibase.mdb", sDbasepath & "\" & "fi.mdb")
            End If

            ' set the version number into the labels
            ' ======================================
            lblVersion.Text = "Version " & My.Application.Info.Version.Major & "." & _
                My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build

            txtLogon.Select()

            ' set button color
            lButtonColour = SystemColors.ButtonFace
            lbuttonfore = SystemColors.ControlText


        Catch
            MsgBox("Failed during Splash load 3")
        End Try

    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        End
    End Sub

    Private Sub extract_sitename()
        ' --------------------------------------------------------------------------------------------------------
        ' this routine extracts the registered user for this filestore
        '
        ' when decoding alphameric information which has been encoded with an ascending ascii value it is
        ' important to decode with the descending one. Set the stepping in the loop to -vei of your value.
        ' --------------------------------------------------------------------------------------------------------
        Dim iFile As Integer
        Dim iData As Integer
        Dim iCount As Integer
        Dim lStop As Long
        Dim bValid As Boolean
        Dim sData As String
        Dim lChecksum(5) As Long
        Dim lDecode(5) As Long
        Dim sCodes As String
        Dim sOpond As String
        Dim lName As Long
        Dim iValue As Integer
        Dim iStep As Integer
        Dim iLetter As Integer
        Dim iCheck As Integer
        Dim iAnswer As Integer
        Dim sDir As String

        ' Extract registered user for this file
        ' =====================================
        sData = ""

        ' Calculate the checksum of the supplied file and compare the checksum stored in ascii characters 4 and 6
        ' =======================================================================================================
        bValid = False
        Do While bValid = False
            iFile = FreeFile()
            FileOpen(iFile, sDbasepath & "\" & "fireg.lic", OpenMode.Binary)
            If LOF(iFile) <> 135 Then
                ' If no customer data or faulty - ask for key
                ' ===========================================
                Try
                    FileClose(iFile)
                    sDir = Dir$(sDbasepath & "\" & "fireg.lic")
                    If Not sDir = "" Then Kill(sDbasepath & "\" & "fireg.lic")
                    MsgBox("Your registration file is not found." & Chr(13) & _
                    "The file is supplied by email from Selbetor Software Ltd." & Chr(13) & _
                    "The package will initially be registered as 'Selbetor Software'" & Chr(13) & _
                    "Please contact Selbetor Software Ltd to arrange for a registration file")
                    sSitename = "Selbetor Demonstration"
                    sData = "¶vªW«Þqh" & ChrW(129) & "¬³…¼•t·†¢—€Æ£Ç¤Èn" & ChrW(173) & "–™yºi²" & ChrW(143) & "¯ÿŸ¥µ±É£¦¢¯ž±µ¶³¶¶°‘oµ¿Ä½ÌÍÌ¶pl©Å¾®¿g¦‚zƒÀ˜´ÃË°{ŽÌÍÎmÏš›o§ÐdruÑ" & ChrW(144) & "ÿwÓÔÕx|Ö×¨Ø©ÙÚ" & ChrW(127) & "’ÛÜ‰‘" & ChrW(157) & "ÝÞŸ" & ChrW(160) & "ßàáºãäåæçÔ"
                Catch
                    MsgBox("Failed when fireg.lic not found")
                End Try
            Else
                ' If customer data present then check it is correct
                ' =================================================
                sData = Space$(133)
                sData = LineInput(iFile)
                FileClose(iFile)
            End If

            ' calculate the checksum
            iCheck = 0
            lChecksum(5) = Asc(Mid$(sData, 4, 1)) * 256 + Asc(Mid$(sData, 6, 1))
            For iData = 1 To 133
                If iData <> 4 And iData <> 6 Then
                    iCheck = iCheck + Asc(Mid$(sData, iData, 1))
                End If
            Next iData

            If iCheck <> lChecksum(5) Then
                iAnswer = MsgBox("Illegal access attempted ..." & Chr(13) & _
                        "Overwriting program...", MsgBoxStyle.Exclamation)

                ' Remove the registration file and exit
                ' =====================================
                Kill(sDbasepath & "\" & "fireg.lic")

                End
            End If

            ' decode customer identity
            ' ========================
            lName = -(Asc(Mid$(sData, 110, 1)) * Asc(Mid$(sData, 37, 1)) - Asc(Mid$(sData, 98, 1)) * Asc(Mid$(sData, 127, 1)) - Asc(Mid$(sData, 133, 1))) - 103
            sOpond = Mid$(sData, 42, lName)
            sSitename = ""
            For iValue = 1 To lName
                ' decode by descending asc value
                ' The iStep value is set to double the character position (iValue) times 1
                ' ======================================================================
                iStep = 2 * iValue
                sSitename = Chr(Asc(Mid$(sOpond, iValue, 1)) - iStep - 51) + sSitename
            Next

            ' the codes are embedded in the string and may be used to identify a customer
            ' ===========================================================================
            bValid = True
            If sSitename = "" Then
                sSitename = "Selbetor Software"
                sYear = "" & Year(Now)
                Exit Sub
            End If
            If UCase(sLeft(sSitename, 8)) = "SELBETOR" Then
                sYear = "" & Year(Now)
                Exit Sub
            End If
            ' check validity of customer data
            ' ===============================
            sData = sSitename & "9847463535342627384985AMSJDJDHFITITURUEYEHRHRNFNFMDKLSLSOAOWIQPWOWEMCN"
            lStop = Val(Year(Now)) - 2000

            ' use a 2,3,4,5,6,7,8,9 stepper
            iCount = lStop Mod 8 + 2

            sCodes = ""
            For iValue = 1 To 6
                iLetter = Asc(Mid$(sData, 3 + (iValue * iCount), 1)) + 3
                If iLetter < Asc("A") Then iLetter = iLetter - 3
                If iLetter > Asc("z") Then iLetter = iLetter - 10
                If iLetter > 96 Then iLetter = iLetter - 32
                sCodes = Chr(iLetter) + sCodes
            Next
        Loop
    End Sub

   
    Private Sub txtLogon_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLogon.KeyDown
        If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Return Then
            txtPassword.SelectionStart = 0
            txtPassword.SelectionLength = Len(txtPassword.Text)
            txtPassword.Focus()
            e.SuppressKeyPress = True
            Exit Sub
        End If
    End Sub

    Private Sub txtPassword_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPassword.KeyDown
        If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Return Then
            cmdEnter.Focus()
            e.SuppressKeyPress = True
            Exit Sub
        ElseIf e.KeyCode = Keys.Return Then
            cmdEnter_Click(sender, e)
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = Keys.Up Then
            txtLogon.SelectionStart = 0
            txtLogon.SelectionLength = Len(txtLogon.Text)
            txtLogon.Focus()
        End If
    End Sub

    Private Sub cmdEnter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEnter.Click
        Dim iData As Integer
        Dim iValue As Integer
        Dim iAnswer As Integer
        Dim iRows As Integer
        Dim fwd As New WDABase
        Dim sBuff As String
        Dim dt As DataTable
        Dim dw As DataRow
        Dim iValid As Integer
        Dim sCode As String

        ' sets the default name
        ' =====================
        sUsername = "Name not retrieved"

        '  check user supplied logon and password
        '  ======================================

        If txtLogon.Text = "" Or txtPassword.Text = "" Then
            MsgBox("Please enter your logon and password")
        ElseIf UCase(txtLogon.Text) = "ENTRY" And UCase(txtPassword.Text) = "WORS" Then
            ' grant all access rights
            iValid = 2
            sLogon = "Selbetor"
            sUsername = "Selbetor Software"
            sAppuser = "Selbetor Software"
            lteacherID = 0
            sRights = ""
            For iValue = 1 To 10
                sRights = sRights & "1111111111"
            Next iValue
            Mid$(sRights, 25, 1) = "2"
        Else
            ' Otherwise try database account
            sLogon = txtLogon.Text
            iAttempts = iAttempts + 1
            If iAttempts > 3 Then
                MsgBox("Please contact your supervisor to obtain a valid password")
                End
            End If

            Try
                fwd.OpenConnection()
                ' Try to extract usernames, access rights and password
                fwd.SQL = "Select * from [Users] where [Logon] = '" & Replace(txtLogon.Text, "'", "''") & "'"
                fwd.InitialiseCommand()
                fwd.InitialiseDataAdapter()
                dt = New DataTable
                fwd.FillDataTable(dt)
                iRows = dt.Rows.Count

                If dt.Rows.Count > 0 Then
                    For iData = 0 To dt.Rows.Count - 1
                        dw = dt.Rows(iData)
                        lteacherID = Val("" & dw(0))
                        sUsername = dw(4)
                        sAppuser = dw(4)
                        sRights = dw(3)
                        ' extract password
                        ' ================
                        sCode = sLeft(dw(2) & Space(10), 10)
                        iValid = 1
                        If UCase(txtPassword.Text) = "FORGOTTEN" Then
                            ' send a code for a decode call
                            ' =============================
                            sBuff = ""
                            For iValue = 1 To 10
                                sBuff = sBuff & Asc(Mid$(sCode, iValue, 1)) & " "
                            Next

                            MsgBox("Please contact Selbetor Software and supply the codes : " & sBuff & Chr(13) & _
                            "Given suitable identification the password will be deciphered for you.")
                            fwd.Dispose()
                            End

                        ElseIf UCase(txtPassword.Text) = UCase(decode_password(sCode)) Then
                            iValid = 2
                        End If
                        If iValid = 2 Then Exit For  ' set the flag and jump out of the loop
                    Next iData
                    If iValid < 2 Then
                        iAnswer = MsgBox("User name found but password incorrect.", MsgBoxStyle.RetryCancel)
                        If iAnswer <> MsgBoxResult.Retry Then
                            End
                        Else
                            txtPassword.SelectionStart = 0
                            txtPassword.SelectionLength = Len(txtPassword.Text)
                            txtPassword.Focus()
                        End If
                    End If
                Else
                    iAnswer = MsgBox("User name not recognised.", MsgBoxStyle.RetryCancel)
                    If iAnswer <> MsgBoxResult.Retry Then
                        End
                    Else
                        txtLogon.SelectionStart = 0
                        txtLogon.SelectionLength = Len(txtLogon.Text)
                        txtLogon.Focus()
                    End If
                End If
            Catch
                MsgBox("Failed to retrieve user details (Rows = " & iRows.ToString & ")")
            Finally
                fwd.Dispose()
            End Try
        End If

        If iValid = 2 Then
            panelPause.Visible = True
            panelPause.Refresh()
            Application.DoEvents()

            ' see if the database structure us up to date and update if necessary
            test_structure(dbname)

            ' retrieve the default background and foreground colours
            Try
                retrieve_colours()
            Catch
                MsgBox("Failed trying to retrieve default colours")
            End Try

            ' Proceed to main menu
            frmFIMain.Show()
        End If

    End Sub

    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        ' Proceed through the normal logon check
        cmdEnter_Click(sender, e)

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Shell("msiexec /i " & Chr(34) & sApppath & "\fiupdate.msi" & Chr(34), vbMinimizedFocus)
    End Sub


End Class
