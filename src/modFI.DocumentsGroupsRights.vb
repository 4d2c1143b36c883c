' Builds and fills a Jet database for work-experience paperwork and merges record data into its
' RTF templates. create_documents fills a Documents table with five RTF templates that contain
' \{Spec.col(n)\} and \{Spec.table(n)\} markers, and SplitandMerge later resolves those markers.
' add_group and add_sRight each run a probe query on Students and add the missing columns when
' that query fails. SplitandMerge writes its output to the module-level sRTFs array and iRtfcount
' counter, where each table marker entry follows a text entry, so callers read those after it
' returns. Every database routine here connects to the file named by dbname.
Option Strict Off
Option Explicit On

Imports FlexCell.Design
Imports C1.C1PrintDocument
Imports C1.C1Preview
Imports System.Data
Imports System.Data.OleDb
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.IO
Imports System.Windows.Forms

Partial Module modFI
    ''' <summary>
    ''' Fills the Documents table with five templates only when the table is missing or has no rows.
    ''' A table that already holds any row is left as it is, so calling this again after a
    ''' successful fill changes nothing.
    ''' </summary>
    Private Sub create_documents()
        Dim dba As WDABase
        Dim bCreate As Boolean = False
        Dim bExists As Boolean = False
        Dim sSQL As String
        Dim dt As System.Data.DataTable

        dba = New WDABase
        Try
            ' The probe query also checks whether the table exists: any failure here, such as a
            ' missing table, goes to the Catch and leaves bExists False.
            dba.OpenConnection()
            dba.SQL = "Select [ID] from [Documents]"
            dba.InitialiseCommand()
            dba.InitialiseDataAdapter()
            dt = New DataTable
            dba.FillDataTable(dt)
            ' Reaching this line means the table exists. If it is empty, bCreate is set without
            ' bExists, so the CREATE and ALTER statements below are skipped and only the rows are
            ' inserted.
            bExists = True
            If dt.Rows.Count = 0 Then
                bCreate = True
            End If
            dba.Dispose()
        Catch
            dba.Dispose()
            ' Any failure of the probe is treated as a missing table, so both the table and its
            ' rows are created below.
            bCreate = True
        End Try
        If bCreate Then
            Dim Acmd As OleDbCommand = Nothing
            Dim Acn As OleDbConnection
            'don't create if it already exists

            sSQL = "CREATE TABLE Documents"
            ' A separate OleDb connection to the same dbname file runs the DDL and the fill
            ' statements. The Finally block closes it whether or not a statement throws.
            Acn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbname & ";Jet OLEDB:database Password=YOUR_DB_PASSWORD;")
            Try
            Acn.Open()
            ' The table is created empty, and each column is then added by its own ALTER TABLE
            ' command. ID is an auto-numbered COUNTER column. The column lists in the Insert
            ' statements below must match these columns.
            If Not bExists Then
            Acmd = New OleDbCommand(sSQL, Acn)
            Acmd.ExecuteNonQuery()
            Acmd.Dispose()
            sSQL = "Alter Table [Documents] ADD COLUMN [ID] COUNTER"
            Acmd = New OleDbCommand(sSQL, Acn)
            Acmd.ExecuteNonQuery()
            Acmd.Dispose()
            sSQL = "Alter Table [Documents] ADD COLUMN [Title] nvarchar(50)"
            Acmd = New OleDbCommand(sSQL, Acn)
            Acmd.ExecuteNonQuery()
            Acmd.Dispose()
            sSQL = "Alter Table [Documents] ADD COLUMN [Type] nvarchar(12)"
            Acmd = New OleDbCommand(sSQL, Acn)
            Acmd.ExecuteNonQuery()
            Acmd.Dispose()
            sSQL = "Alter Table [Documents] ADD COLUMN [Contents] Memo"
            Acmd = New OleDbCommand(sSQL, Acn)
            Acmd.ExecuteNonQuery()
            Acmd.Dispose()
            sSQL = "Alter Table [Documents] ADD COLUMN [Logo] nvarchar(60)"
            Acmd = New OleDbCommand(sSQL, Acn)
            Acmd.ExecuteNonQuery()
            Acmd.Dispose()
            sSQL = "Alter Table [Documents] ADD COLUMN [Position] nvarchar(5)"
            Acmd = New OleDbCommand(sSQL, Acn)
            Acmd.ExecuteNonQuery()
            Acmd.Dispose()
            sSQL = "Alter Table [Documents] ADD COLUMN [Size] nvarchar(5)"
            Acmd = New OleDbCommand(sSQL, Acn)
            Acmd.ExecuteNonQuery()
            Acmd.Dispose()
            ' Format is an Integer column, and the filled rows set it to 0. Position and Size are
            ' text columns that receive '0' and '1'.
            sSQL = "Alter Table [Documents] ADD COLUMN [Format] Integer"
            Acmd = New OleDbCommand(sSQL, Acn)
            Acmd.ExecuteNonQuery()
            Acmd.Dispose()
            End If
            Dim sContents As String
            ' Each template row is inserted without Contents, and a matching Update then fills
            ' Contents by Title. That Update needs each title to be unique in the table, which
            ' holds here because the inserts only run when the table had no rows.
            sSQL = "Insert Into [Documents] ([Title], [Type], [Logo], [Position], [Size], [Format]) Values ('Employer Thankyou','Employer','','0','1',0)"
            Acmd = New OleDbCommand(sSQL, Acn)
            Acmd.ExecuteNonQuery()
            Acmd.Dispose()
            ' RTF body of the first template. Merge markers are written as \{ and \} (RTF-escaped
            ' braces) around Spec.table(n) or Spec.col(n). SplitandMerge searches for exactly
            ' those two-character sequences, so any new marker must use the same form and keep its
            ' number inside the parentheses.
            sContents = "{\rtf1\ansi\ansicpg1252\deff0\deflang1033{\fonttbl{\f0\fnil\fcharset0 Arial;}}" _
            & "\viewkind4\uc1\pard\fs20\par" _
            & "\{Spec.table(94)\} \par\par\par\par\par\par\par" _
            & " Your school name here\tab\tab\tab\tab\tab\tab Your school phone number here\par" _
            & " Your school address here\tab\tab\tab\tab\tab Your school email here\par\par\par\{Spec.col(92)\} \par\par\{Spec.col(401)\} \par\{Spec.col(403)\} \par\{Spec.col(404)\} \par\{Spec.col(405)\} \par\{Spec.col(406)\} \par\par" _
            & " Dear \{Spec.col(402)\} \par\par" _
            & " Thank you so much for your recent participation in our Work Experience programme.\par\par" _
            & " Your willingness to have a student visit your work place is truly appreciated. These visits give our students new insights and help them to make realistic decisions obour their career choices.  They frequently return to school with increased enthusiasm.\par\par" _
            & " Your assistance has been particularly valuable because there was a growing trend amongst tertiary training providers to insist that students have work experience in their chosen careers before being accepted on to courses.  It would be difficult to provide this without your cooperation.\par\par" _
            & " We look forward to working with you in the future.\par\par" _
            & "            Yours faithfully \par\par\par\par\par            Your name \par            Careers Administrator \par Your school name \par\par\par}"
            ' The RTF passes through twinapostrophes before it is placed inside the single-quoted
            ' SQL literal. A bare apostrophe in the text, such as the one in "school's" in the
            ' next template, would otherwise end the literal.
            sSQL = "Update [Documents] SET [Contents] = '" & twinapostrophes(sContents) & "' where [Title] = 'Employer Thankyou'"
            Acmd = New OleDbCommand(sSQL, Acn)
            Acmd.ExecuteNonQuery()
            Acmd.Dispose()
            ' Student-type template, using the same insert-then-update pattern. Its body contains
            ' apostrophes ("school's", "Student's") that go through the same twinapostrophes step.
            sSQL = "Insert Into [Documents] ([Title], [Type], [Logo], [Position], [Size], [Format]) Values ('Consent and Approval','Student','','0','1',0)"
            Acmd = New OleDbCommand(sSQL, Acn)
            Acmd.ExecuteNonQuery()
            Acmd.Dispose()
            ' Apart from the markers, this body uses RTF bullet paragraphs (\pntext with font f2,
            ' Symbol). The font table entries must stay in step with the \f numbers used in the
            ' text below.
            sContents = "{\rtf1\ansi\ansicpg1252\deff0\deflang1033{\fonttbl{\f0\fnil\fcharset0 Arial;}" _
            & "{\f1\fnil\fcharset0 Microsoft Sans Serif;}{\f2\fnil\fcharset2 Symbol;}}" _
            & "\viewkind4\uc1\pard\fs20\{Spec.table(94)\} \par\par\par\par\par\par" _
            & "\tab\tab\tab\b\f1\fs36 Parent Consent and Student Agreement\b0\f0\fs20\par\par" _
            & "_______________________________________________________________________________________________________\par\par" _
            & "\tab\tab\tab\tab\tab\b\f1\fs28 Parent / Caregiver Section\b0\f0\fs20\par\par" _
            & "\pard{\pntext\f2\'B7\tab}{\*\pn\pnlvlblt\pnf2\pnindent0{\pntxtb\'B7}}" _
            & "\f1\fs24 I / We give consent for \{Spec.col(102)\} \{Spec.col(101)\} to participate in the school's Work Experience Programme.\line\par" _
            & "{\pntext\f2\'B7\tab}I / We understand the conditions under which the programme operates. To the best of my / our knowlegde there is no medical reason why \{Spec.col(103)\}  should not participate. \line\par" _
            & "{\pntext\f2\'B7\tab}I / We understand that the provision of transport is my / our responsibility.\line\par" _
            & "{\pntext\f2\'B7\tab}The hours of attendance at the job will be arranged by agreement between the employer and the careers staff and will follow as closely as possible to normal pattern of work for the particular job.\par\pard\par\par" _
            & "            Student's name :  \tab\{Spec.col(102)\} \{Spec.col(101)\} \par\par" _
            & " Address :\tab\tab\{Spec.col(113)\} \tab\tab\tab\tab Phone :  \{Spec.col(118)\} \par\tab\tab\tab\{Spec.col(114)\} \par\tab\tab\tab\{Spec.col(115)\} \par\tab\tab\tab\{Spec.col(116)\} \par\par" _
            & " Emergency Contact :\tab\{Spec.col(206)\} \tab\tab\tab Phone : Hm \{Spec.col(122)\}  / Wk \{Spec.col(123)\}  \par\par" _
            & " Relationship :\tab\tab\{Spec.col(246)\} \tab\tab\tab Mobile : \{Spec.col(124)\} \tab\tab\par\par" _
            & " Doctor :\tab\tab _____________________________\tab     \tab Phone : ___________________\par\par" _
            & " Type of transport :  \tab _______________________________________________________________\par\par\par" _
            & " Signature of Parent : Guardian : __________________________________  Date :  _____________\par\par" _
            & "\f0\fs20 _______________________________________________________________________________________________________ \ " _
            & "par\par\tab\tab\tab\tab\tab\b\f1\fs28 Student Section\b0\f0\fs20\par\par" _
            & "\f1\fs24 You have been given a work placement in an industry of your choice. " _
            & "You are expected to attend all of the days that are set out in your details form. " _
            & "If you have appointments in this time that cannot be rescheduled you are to discuss this with your employer prior to the day of the appointment. " _
            & "Work experience is unpaid but is to be treated as paid employment, meaning that you will respect all equipment and safety rules. " _
            & "You will arrive ten minutes early and be ready to start at the scheduled time. " _
            & "If you have any issues in regard to your placement you are to phone ___ Your aname ___ (Careers Administrator) and I will discuss the issue with you and then with the employer if necessary.  You are not to stop going to your placement without phoong me first. I will be available at any time during your work experience week on phone  __ Your phone number ___\par\par" _
            & " I Understand that by signing below I am agreeing to :\par\par" _
            & "\pard{\pntext\f2\'B7\tab}{\*\pn\pnlvlblt\pnf2\pnindent0{\pntxtb\'B7}}Completing all documentation before starting my placement.\line\par" _
            & "{\pntext\f2\'B7\tab}While on Work Experience I am committee to conducting myself in a manner that will bring credit to the programme, my school and myself.\line\par" _
            & "{\pntext\f2\'B7\tab}If, for any reason, I cannot attend my placement, I will contact both the school and the employer before the work day begins.\line\par" _
            & "{\pntext\f2\'B7\tab}I must write a thankyou letter to my employer, which is to be handed to __  Name ___ for posting with a letter from the college after the placement ends.  If I fail to do this then I understand that I will be called to the careers room to complete the task in my own time.\par\pard\par\par" _
            & " Signature of Student :  _____________________________________   Date : _________________\par\par}"
            sSQL = "Update [Documents] SET [Contents] = '" & twinapostrophes(sContents) & "' where [Title] = 'Consent and Approval'"
            Acmd = New OleDbCommand(sSQL, Acn)
            Acmd.ExecuteNonQuery()
            Acmd.Dispose()
            ' The assessment form has \{Spec.table(201)\} and \{Spec.table(202)\} markers in the
            ' middle of the document. SplitandMerge turns these into separate table entries
            ' between text pieces.
            sSQL = "Insert Into [Documents] ([Title], [Type], [Logo], [Position], [Size], [Format]) Values ('Work Experience Assessment','Employer','','0','1',0)"
            Acmd = New OleDbCommand(sSQL, Acn)
            Acmd.ExecuteNonQuery()
            Acmd.Dispose()
            sContents = "{\rtf1\ansi\ansicpg1252\deff0\deflang1033{\fonttbl{\f0\fnil\fcharset0 Arial;}" _
            & "{\f1\fnil\fcharset0 Microsoft Sans Serif;}{\f2\fnil Arial;}}\viewkind4\uc1" _
            & "\pard\fs20\{Spec.table(94)\} \par\par\par\par\par\b\f1\fs36\tab\tab\tab Work Experience Assessment Form\par\b0\f0\fs20 ________________________________________________________________________________________\par\par" _
            & "\f1\fs24\tab\b Name of Student\b0  :\tab\{Spec.col(502)\}  \{Spec.col(501)\} \par\par" _
            & "\tab\b Employer\b0  : \tab\tab\tab\{Spec.col(401)\} \par\par" _
            & "\tab\b Start Date\b0  : \tab\tab\{Spec.col(706)\} \tab\tab\b End Date \b0 : \tab\{Spec.col(707)\} \par\tab\par" _
            & "\tab\b Hours per week\b0  :\tab\tab\{Spec.col(708)\} \tab\tab\tab\b Weeks\b0  : \tab\{Spec.col(709)\} \par\par" _
            & "\tab\b Times detail\b0  : \tab\tab\{Spec.col(710)\} \par\par " _
            & " \b Attendance\b0  :  Please note any days that your student was absent \par\par  " _
            & " _____________________________________________________________________\par\par\{Spec.table(201)\} \par\{Spec.table(202)\} \par " _
            & " \b\fs22 Types of work\b0  :  _______________________________________________________________\par\par " _
            & " _____________________________________________________________________________\par\par\b   Further comment\b0  :  ____________________________________________________________\par\par  _____________________________________________________________________________\par\par\par  \b Employer's Signature\b0  :  _____________________________________\b Date\b0  :  _____________\par\f0\fs20\par\tab\tab\tab\f2\par}"
            sSQL = "Update [Documents] SET [Contents] = '" & twinapostrophes(sContents) & "' where [Title] = 'Work Experience Assessment'"
            Acmd = New OleDbCommand(sSQL, Acn)
            Acmd.ExecuteNonQuery()
            Acmd.Dispose()
            ' The checklist uses the same kinds of col markers as the assessment form, plus a
            ' table(94) marker before the heading.
            sSQL = "Insert Into [Documents] ([Title], [Type], [Logo], [Position], [Size], [Format]) Values ('Work Experience Checklist','Employer','','0','1',0)"
            Acmd = New OleDbCommand(sSQL, Acn)
            Acmd.ExecuteNonQuery()
            Acmd.Dispose()
            sContents = "{\rtf1\ansi\ansicpg1252\deff0\deflang1033{\fonttbl{\f0\fnil\fcharset0 Arial;}" _
            & "{\f1\fnil\fcharset0 Microsoft Sans Serif;}}\viewkind4\uc1" _
            & "\pard\fs20\{Spec.table(94)\} \par\par\par\par\par\par\par\f1\fs24\tab\tab\tab\tab    \b\fs36 Work Experience Checklist\par\b0\fs24\tab\tab\tab\tab\tab\tab\tab\fs36 for\par" _
            & "\fs24\par\tab\tab\tab\tab   \tab   \{Spec.col(502)\} \{Spec.col(501)\} \par" _
            & " _________________________________________________________________________________\par\par\b   Employer\b0  :" _
            & " \{Spec.col(401)\} \par\par\b   Address\b0  : \tab\{Spec.col(403)\} \tab\tab\tab\par\tab\tab\{Spec.col(404)\} \tab\tab\tab\par\tab\tab\{Spec.col(405)\} \tab\tab\par\tab\tab\{Spec.col(406)\} \tab\tab\tab\par\par  \b Phone\b0  : \tab\{Spec.col(407)\} \tab\b Mobile\b0  : \tab\{Spec.col(408)\} \par" _
            & "\par  \b Contact\b0  : \tab\{Spec.col(402)\} \par\par  \b Start Date :\b0  \{Spec.col(706)\}     \b End Date \b0 : \{Spec.col(707)\}    \b Hours per week\b0  :" _
            & " \{Spec.col(708)\}   \b Weeks\b0  : \{Spec.col(709)\} \par\par  \b Times detail\b0  : \{Spec.col(710)\} \par\par  \b Note\b0  : \{Spec.col(410)\} \par\par  \b Attendance\b0  : \tab\tab Please contact the employer early if you are sick or cannot go to work. \par\tab\tab\tab\tab You MUST also contact ___ name ___  or school.\par\par  \b Courtesy\b0  : \tab\tab\tab Please remember to thank the employer and / or supervisor.\par\par" _
            & "  \b Letter of Thanks\b0  : \tab Within one week a letter of thanks must be written to the person in \par\tab\tab\tab\tab charge of your Work Experience.\par\par" _
            & "  \b Evaluation Form\b0  : \tab An evaluation form has been posted to your employer. Please ask for \par\tab\tab\tab\tab this when you've completed your work experience and return it to the \par\tab\tab\tab\tab careers room.\par\par" _
            & "  \b School Obligation\b0  \tab As part fo your Work Experience contract you must complete all school \par\tab\tab\tab\tab work you miss, or are going to miss, during your Work Experience placement.\par\par\par" _
            & "\tab In the case that any of the information you have been given is incorrect or you cannot \par\tab understand it and you need to sort it out urgently then you can call me on ___Phone number ___\par\par\par" _
            & "            Your name \par\par            Student Careers Administrator\par\par\par\f0\fs20\par}"
            sSQL = "Update [Documents] SET [Contents] = '" & twinapostrophes(sContents) & "' where [Title] = 'Work Experience Checklist'"
            Acmd = New OleDbCommand(sSQL, Acn)
            Acmd.ExecuteNonQuery()
            Acmd.Dispose()
            ' Last of the five templates filled here. After its Update, the Finally block releases
            ' the command and the connection.
            sSQL = "Insert Into [Documents] ([Title], [Type], [Logo], [Position], [Size], [Format]) Values ('Work Exp Personal Details','Employer','','0','1',0)"
            Acmd = New OleDbCommand(sSQL, Acn)
            Acmd.ExecuteNonQuery()
            Acmd.Dispose()
            sContents = "{\rtf1\ansi\ansicpg1252\deff0\deflang1033{\fonttbl{\f0\fnil\fcharset0 Microsoft Sans Serif;}{\f1\fnil Arial;}}\viewkind4\uc1\pard\f0\fs24\{Spec.table(94)\} \par\par\par\par\par\tab\tab\tab\tab\b\fs36 Work Experience Personal Details\b0\fs24\par________________________________________________________________________________\par\par\{Spec.col(401)\} \par\{Spec.col(403)\} \par\{Spec.col(404)\} \par\{Spec.col(405)\} \par\{Spec.col(406)\} \par\par" _
            & " Dear \{Spec.col(402)\} \par\par" _
            & " Thank you for participating in our school's Work Experience programme. " _
            & "We appreciate your interest and time given. As students will use this evaluation for career planning and may include it in their Curriculum Vitae, please give a realistic assessment. Could you please give the completed report form to the student on his/her last day. " _
            & "If you have any questions or need to contact me then please cal  __name__ on __ phone __.\par\par_________________________________________________________________________________\par\par" _
            & " I would / would not be willing to have another student in the future.\par\par\par" _
            & " Manager / Supervisor  : _______________________________________   Date : _________________\par\par_________________________________________________________________________________\par\par" _
            & "\tab\tab\tab\tab\tab\tab\b\fs36 Student Details\b0\fs24\par\par" _
            & " Name : \tab\{Spec.col(502)\} \{Spec.col(501)\} \par\par" _
            & " Address :\tab\{Spec.col(513)\} \par\tab\tab\{Spec.col(514)\} \par\tab\tab\{Spec.col(515)\} \par\tab\tab\{Spec.col(516)\} \par\par" _
            & " Phone\tab\tab\{Spec.col(518)\} \par" _
            & " Mobile\tab\tab\{Spec.col(519)\} \par\par" _
            & " Emergency\tab\{Spec.col(606)\} \par" _
            & " Relationship\tab\{Spec.col(646)\} \par" _
            & " Phone\tab\tab\{Spec.col(522)\} \par" _
            & " Mobile \tab\{Spec.col(524)\} \par\par" _
            & " Doctor  \tab\{Spec.col(648)\} \tab    Phone \{Spec.col(649)\} \par\par" _
            & " Medical Conditions  \{Spec.col(630)\} \f1\fs20\par}"
            sSQL = "Update [Documents] SET [Contents] = '" & twinapostrophes(sContents) & "' where [Title] = 'Work Exp Personal Details'"
            Acmd = New OleDbCommand(sSQL, Acn)
            Acmd.ExecuteNonQuery()
            Acmd.Dispose()
            Finally
            ' On the exception path, Acmd may hold a command that was created but not yet
            ' disposed. Disposing it here covers that case.
            If Acmd IsNot Nothing Then Acmd.Dispose()
            Acn.Close()
            Acn.Dispose()
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Adds the Group and StudentRight columns to Students when Group is missing. A probe SELECT on
    ''' Group runs first. If it succeeds the routine exits; if it raises, On Error sends control to
    ''' e1, which issues the ALTER TABLE statements.
    ''' </summary>
    Public Sub add_group()
        Dim Acmd As OleDbCommand
        Dim Acn As OleDbConnection
        Dim sSQL As String
        Dim i As Integer

        Acn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbname & ";Jet OLEDB:database Password=YOUR_DB_PASSWORD;")
        Acn.Open()
        ' Error trapping starts only after Open, so a failure to open the connection is raised to
        ' the caller and never reaches e1.
        On Error GoTo e1
        sSQL = "Select [Group] from [Students]"
        Acmd = New OleDbCommand(sSQL, Acn)
        ' The path taken depends only on whether this statement throws because the Group column
        ' does not exist.
        i = Acmd.ExecuteNonQuery()
        Acmd.Dispose()
        Acn.Close()
        Acn.Dispose()
        Exit Sub
' Both columns are added in one pass, so a Students table that lacks Group also gets StudentRight
' here.
e1:
        sSQL = "Alter Table [Students] ADD COLUMN [Group] nvarchar(8)"
        Acmd = New OleDbCommand(sSQL, Acn)
        Acmd.ExecuteNonQuery()
        Acmd.Dispose()
        sSQL = "Alter Table [Students] ADD COLUMN [StudentRight] nvarchar(1)"
        Acmd = New OleDbCommand(sSQL, Acn)
        Acmd.ExecuteNonQuery()
        Acmd.Dispose()

        Acn.Close()
        Acn.Dispose()
    End Sub
    ''' <summary>
    ''' Uses the same probe-then-alter pattern as add_group, but adds only StudentRight, whether or
    ''' not Group exists.
    ''' </summary>
    Public Sub add_sRight()
        Dim Acmd As OleDbCommand
        Dim Acn As OleDbConnection
        Dim sSQL As String
        Dim i As Integer

        Acn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbname & ";Jet OLEDB:database Password=YOUR_DB_PASSWORD;")
        Acn.Open()
        ' As in add_group, the trap is set after Open, so connection failures go to the caller.
        On Error GoTo e1
        sSQL = "Select [StudentRight] from [Students]"
        Acmd = New OleDbCommand(sSQL, Acn)
        i = Acmd.ExecuteNonQuery()
        Acmd.Dispose()
        Acn.Close()
        Acn.Dispose()
        Exit Sub
e1:

        ' nvarchar(1) matches the width that add_group gives StudentRight, so the column is the
        ' same whichever routine creates it.
        sSQL = "Alter Table [Students] ADD COLUMN [StudentRight] nvarchar(1)"
        Acmd = New OleDbCommand(sSQL, Acn)
        Acmd.ExecuteNonQuery()
        Acmd.Dispose()

        Acn.Close()
        Acn.Dispose()
    End Sub
    ''' <summary>
    ''' Splits an RTF template at each \{Spec.table(n)\} marker and replaces each \{Spec.col(n)\}
    ''' marker with text from a fi.Spec set up with lRec, lEmprec and lExrec. Results go to
    ''' sRTFs(1..iRtfcount): text pieces, each followed by one marker entry ("Page break" for table
    ''' 999, otherwise the marker text such as "Spec.table(94)"), then any trailing text. The return
    ''' value is only the final piece, or the whole merged document when there is no table marker.
    ''' </summary>
    Public Function SplitandMerge(ByVal raw As String, ByVal lRec As Long, ByVal lEmprec As Long, ByVal lExrec As Long) As String
        Dim esize As Long
        Dim sp As Integer, sp1 As Integer, sp2 As Integer
        Dim bFormatting As Boolean
        Dim iPos As Integer
        Dim uLoop As Long

        Dim sFormatting As String
        Dim escape As String
        Dim start As Long, FMTstart As String

        Dim Spe As fi.Spec

        ' Resetting the shared counter and array here means each call discards the previous call's
        ' pieces. Index 0 is never filled; entries start at 1.
        iRtfcount = 0
        ReDim sRTFs(0)
        sFormatting = ""
        Spe = New fi.Spec
        ' The three IDs are set before any sOput call below, because every col marker is resolved
        ' through this single Spe instance.
        Spe.setID(lRec)
        Spe.setEmpID(lEmprec)
        Spe.setExID(lExrec)
        start = 1
        esize = Len(raw)
        ' FMTstart takes everything before the first \par and is used by Join when later pieces
        ' are built. In four of the filled templates, the first \par comes after the
        ' \{Spec.table(94)\} marker, so the header taken here includes that marker text.
        iPos = InStr(raw, "\par")
        If iPos > 0 Then
            FMTstart = sLeft(raw, iPos - 1)
        Else
            ' Fallback header for raw text that has no \par at all, so later pieces still get a
            ' font table and paragraph settings.
            FMTstart = "{\rtf1\ansi\deff0{\fonttbl{\f0\fnil\fcharset0 Microsoft Sans Serif;}}\viewkind4\uc1\pard\lang1033\f0\fs17 "
        End If
        ' sp points at each "\{" in turn. The search from sp+1 at the end of the loop moves it to
        ' the next one.
        sp = InStr(raw, "\{")
        Do While sp > 0
            ' If no "\}" follows, the "\{" is not treated as a marker and start is not moved. The
            ' unmatched text is then copied through along with the text that follows it.
            sp1 = InStr(sp + 1, raw, "\}")
            If sp1 > 0 Then
                esize = sp - 1
                ' Copies the raw text from start up to just before the "\{" into the piece being
                ' built. Example: with start = 1 and a marker at position 120, characters 1 to 119
                ' are appended.
                If bFormatting = False Then sFormatting = sFormatting & Mid(raw, start, esize - start + 1)
                'look for an Access field
                escape = Mid(raw, sp + 2, sp1 - sp - 2)
                'strip out any \ ' etc
                sp2 = 1
                ' Strips RTF control words from the marker text: each pass removes everything from
                ' a backslash through the next space, or to the end if no space follows. Example:
                ' "\b Spec.col(401)" is 16 characters, with its backslash at 1 and a space at 3,
                ' so the rightmost 16 - 3 = 13 characters are kept, giving "Spec.col(401)".
                Do While sp2 > 0
                    sp2 = InStr(sp2, escape, "\")
                    If sp2 > 0 Then
                        uLoop = InStr(sp2, escape, " ")
                        If uLoop = 0 Then uLoop = Len(escape)
                        escape = Left(escape, sp2 - 1) & Right(escape, Len(escape) - uLoop)
                    End If
                Loop
                ' A table marker ends the current piece. Both branches store the gathered text and
                ' then add one marker entry after it, so iRtfcount grows by two for each table
                ' marker.
                If Left(escape, 10) = "Spec.table" Then 'Loop back to the calling module and run through the other tables
                    If escape = "Spec.table(999)" Then 'its a new page
                        iRtfcount = iRtfcount + 1
                        ' The first piece already starts with raw's own header, so it only gets a
                        ' closing brace. Later pieces are built by Join from FMTstart and the
                        ' gathered text, then closed with "}". Example: in the Consent template
                        ' only the header comes before the first marker, so sRTFs(1) is that
                        ' header plus "}" and sRTFs(2) is "Spec.table(94)".
                        If iRtfcount = 1 Then
                            'first bit is a simple document embedded as an RTF file
                            ReDim Preserve sRTFs(iRtfcount)
                            sRTFs(iRtfcount) = sFormatting & "}"
                        Else
                            ReDim Preserve sRTFs(iRtfcount)
                            sRTFs(iRtfcount) = Join(FMTstart, sFormatting) & "}"
                        End If
                        sFormatting = ""
                        iRtfcount = iRtfcount + 1
                        ReDim Preserve sRTFs(iRtfcount)
                        ' Table 999 marks a page break: the entry after the text piece holds the
                        ' literal "Page break" instead of the marker text.
                        sRTFs(iRtfcount) = "Page break"
                    Else
                        'need to prepend the fmtstart
                        iRtfcount = iRtfcount + 1
                        If iRtfcount = 1 Then
                            'first bit is a simple document embedded as an RTF file
                            ReDim Preserve sRTFs(iRtfcount)
                            sRTFs(iRtfcount) = sFormatting & "}"
                        Else
                            ReDim Preserve sRTFs(iRtfcount)
                            sRTFs(iRtfcount) = Join(FMTstart, sFormatting) & "}"
                        End If
                        sFormatting = ""
                        iRtfcount = iRtfcount + 1
                        ReDim Preserve sRTFs(iRtfcount)
                        ' Any other table marker is stored as its stripped text, for example
                        ' "Spec.table(201)", for the caller to act on.
                        sRTFs(iRtfcount) = escape
                    End If
                Else
                    ' For column markers, the number inside the parentheses selects the value. A
                    ' marker without "(" is copied into the output as its own stripped text.
                    iPos = InStr(escape, "(")
                    Dim sTEXT As Object
                    If iPos > 0 Then
                        escape = Right(escape, Len(escape) - iPos)
                        ' Removes everything up to "(" and the last character, which is taken to
                        ' be ")", before Val. Example: "Spec.col(401)" becomes "401)", then
                        ' Val("401") = 401. Val returns 0 if the number part is not numeric.
                        uLoop = Val(Left(escape, Len(escape) - 1))
                        ' sTEXT is declared As Object, so the string calls below are late-bound
                        ' under Option Strict Off.
                        sTEXT = Spe.sOput(uLoop)
                        iPos = InStr(sTEXT, Chr(13))
                        ' Each carriage return at position 10 or later becomes ", ", which puts
                        ' multi-line values on one line. The loop stops at the first carriage
                        ' return found in positions 1 to 9 and leaves that one and any later ones
                        ' in place. Any character after a replaced carriage return, such as a line
                        ' feed, is kept.
                        Do While iPos > 9
                            sTEXT = Left(sTEXT, iPos - 1) & ", " & Right(sTEXT, Len(sTEXT) - iPos)
                            iPos = InStr(sTEXT, Chr(13))
                        Loop
                    Else
                        sTEXT = escape
                    End If
                    ' The resolved value is added to the current piece through Join. Text keeps
                    ' accumulating until the next table marker or the end of raw.
                    sFormatting = Join(sFormatting, sTEXT)

                End If
            End If
            ' Moves start past the two characters of "\}" so the marker itself is not copied. If
            ' there is no closing "\}", start stays where it was.
            If sp1 > 0 Then start = sp1 + 2
            ' Resets esize to the full length, so the copy after the loop takes everything to the
            ' end of raw.
            esize = Len(raw)
            sp = InStr(sp + 1, raw, "\{")
        Loop
        ' Appends the text after the last marker, up to the end of raw.
        sFormatting = sFormatting & Mid(raw, start, esize - start + 1)
        ' The trailing piece gets no added "}" because it already ends with raw's own closing
        ' brace.
        If sFormatting <> "" Then
            iRtfcount = iRtfcount + 1
            ReDim Preserve sRTFs(iRtfcount)
            ' If no marker changed anything, the text equals raw and is stored unchanged. When
            ' this is the only piece, it also keeps raw's own header rather than going through
            ' Join.
            If raw = sFormatting Then
                sRTFs(iRtfcount) = sFormatting
            Else
                If iRtfcount = 1 Then
                    sRTFs(iRtfcount) = sFormatting
                Else
                    sRTFs(iRtfcount) = Join(FMTstart, sFormatting)
                End If
            End If
        End If
        ' Only the last piece is returned. Callers whose templates use table markers must read
        ' sRTFs to get the earlier pieces.
        SplitandMerge = sFormatting
        Spe = Nothing

    End Function

End Module
