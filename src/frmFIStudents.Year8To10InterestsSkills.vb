' Lets the user edit one student's grade 8, 9 and 10 interests, skills, subjects, values,
' qualities and ideas, and saves each change as soon as it is made. Every list-box click runs the
' same round trip: it sets frmFISelection.sSource, copies the list's items into
' frmFISelection.ListBox1, shows that form modally, copies the items back, then closes and
' disposes the form. After that round trip, or after a changed text box loses focus, the value is
' written into a fixed slot of the shared sDetails array and save_student is called for
' lStudentrec with a two-column list naming that field. The GotFocus handlers and the LostFocus
' handlers share sdatain, which holds the text a box had when it was entered. Nothing is saved
' while txtFamilyname is blank or whitespace.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Public Class frmFIStudents
    Inherits System.Windows.Forms.Form

#Region "Grade8"
    ''' <summary>
    ''' The grade 8 skills list opens the selection form and saves the result into sDetails slot 71
    ''' and column [Skills8]. The other list handlers below follow these same steps and differ only
    ''' in the list, the sSource label, the slot and the column.
    ''' </summary>
    Private Sub lstSkills8_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstSkills8.Click
        Dim i As Integer
        Dim ssave As String
        ' sSource is set before the form is shown, so the selection form can tell which category
        ' it is editing; here it is "Skills".
        frmFISelection.sSource = "Skills"
        ' load list up to dialogue
        frmFISelection.ListBox1.Items.Clear()
        ' The list is cleared first, so the form starts with exactly the student's current items
        ' and nothing left over from an earlier category.
        For i = 0 To lstSkills8.Items.Count - 1
            frmFISelection.ListBox1.Items.Add(lstSkills8.Items(i))
        Next i
        ' show dialogue
        frmFISelection.ShowDialog()
        ' reload posted subjects
        lstSkills8.Items.Clear()
        ' The ShowDialog result is not checked, so whatever ListBox1 holds when the form closes
        ' replaces the list, even if the user cancelled.
        For i = 0 To frmFISelection.ListBox1.Items.Count - 1
            lstSkills8.Items.Add(frmFISelection.ListBox1.Items(i))
        Next i
        ' close dialogue
        frmFISelection.Close()
        ' The items are read back before Close and Dispose; reversing that order would read
        ' ListBox1 from a disposed form.
        frmFISelection.Dispose()
        ' update database with posted subjects
        If Trim(txtFamilyname.Text) <> "" Then
            ' The list on screen is updated even when no student is loaded; only the sDetails
            ' write and the database save are skipped.
            ssave = ""
            For i = 0 To lstSkills8.Items.Count - 1
                ' Each item is followed by "|", including the last one: items "Maths" and "Art"
                ' give "Maths|Art|", and an empty list gives an empty string. Items must not
                ' contain "|" themselves, or the stored string would not split back into the same
                ' items.
                ssave = ssave & lstSkills8.Items(i) & "|"
            Next i
            ' save_student receives no value argument, so the new text reaches it only through
            ' this sDetails slot, which must be set before the call.
            sDetails(71) = ssave
            Dim wDB As WDABase
            wDB = New WDABase
            ' The column list always starts with [Family name] and then names the single field
            ' that changed; the value for [Skills8] sits in slot 71.
            wDB.save_student(lStudentrec, "[Family name],[Skills8]")
            ' A new WDABase is created for each save and disposed straight after it. With no Try
            ' block, an exception from save_student leaves this handler before Dispose runs.
            wDB.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Grade 8 favourite subjects: same round trip as the skills list, labelled "Favourite
    ''' subjects" and saved into slot 72 and column [Favsubjects8].
    ''' </summary>
    Private Sub lstFavsubs8_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstFavsubs8.Click
        Dim i As Integer
        Dim ssave As String
        frmFISelection.sSource = "Favourite subjects"
        ' load list up to dialogue
        frmFISelection.ListBox1.Items.Clear()
        For i = 0 To lstFavsubs8.Items.Count - 1
            frmFISelection.ListBox1.Items.Add(lstFavsubs8.Items(i))
        Next i
        ' show dialogue
        frmFISelection.ShowDialog()
        ' reload posted subjects
        lstFavsubs8.Items.Clear()
        For i = 0 To frmFISelection.ListBox1.Items.Count - 1
            lstFavsubs8.Items.Add(frmFISelection.ListBox1.Items(i))
        Next i
        ' close dialogue
        frmFISelection.Close()
        frmFISelection.Dispose()
        ' update database with posted subjects
        If Trim(txtFamilyname.Text) <> "" Then
            ssave = ""
            For i = 0 To lstFavsubs8.Items.Count - 1
                ssave = ssave & lstFavsubs8.Items(i) & "|"
            Next i
            ' Slot 72 pairs with [Favsubjects8] in the save call below; the two must change
            ' together.
            sDetails(72) = ssave
            Dim wDB As WDABase
            wDB = New WDABase
            wDB.save_student(lStudentrec, "[Family name],[Favsubjects8]")
            wDB.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Same steps as lstSkills8_Click. Slot 73 goes with [Bestsubjects8].
    ''' </summary>
    Private Sub lstBestsubs8_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstBestsubs8.Click
        Dim i As Integer
        Dim ssave As String
        ' "Best subjects" is the label the selection form receives for this list.
        frmFISelection.sSource = "Best subjects"
        ' load list up to dialogue
        frmFISelection.ListBox1.Items.Clear()
        For i = 0 To lstBestsubs8.Items.Count - 1
            frmFISelection.ListBox1.Items.Add(lstBestsubs8.Items(i))
        Next i
        ' show dialogue
        frmFISelection.ShowDialog()
        ' reload posted subjects
        lstBestsubs8.Items.Clear()
        For i = 0 To frmFISelection.ListBox1.Items.Count - 1
            lstBestsubs8.Items.Add(frmFISelection.ListBox1.Items(i))
        Next i
        ' close dialogue
        frmFISelection.Close()
        frmFISelection.Dispose()
        ' update database with posted subjects
        If Trim(txtFamilyname.Text) <> "" Then
            ssave = ""
            For i = 0 To lstBestsubs8.Items.Count - 1
                ssave = ssave & lstBestsubs8.Items(i) & "|"
            Next i
            ' The joined string, for example "English|History|", is stored in slot 73 before
            ' [Bestsubjects8] is saved.
            sDetails(73) = ssave
            Dim wDB As WDABase
            wDB = New WDABase
            wDB.save_student(lStudentrec, "[Family name],[Bestsubjects8]")
            wDB.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Records the text on entry in sdatain, the one field all the text boxes share. LostFocus
    ''' compares against it, so this must run first for each box.
    ''' </summary>
    Private Sub txtQualities8_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtQualities8.GotFocus
        sdatain = txtQualities8.Text
    End Sub
    ''' <summary>
    ''' Grade 8 qualities: saves to slot 74 and [Qualities8] only when the text differs from what
    ''' sdatain held on entry. Typing and then restoring the original text skips the save.
    ''' </summary>
    Private Sub txtQualities8_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtQualities8.LostFocus
        ' process only if a change occured from original value
        If Not (txtQualities8.Text = sdatain) Then
            ' and a student is being viewed
            If Trim(txtFamilyname.Text) <> "" Then
                ' save qualities
                sDetails(74) = txtQualities8.Text
                ' The text box value is stored whole, with no "|" joining, because it is a single
                ' free-text field.
                Dim wDB As WDABase
                wDB = New WDABase
                wDB.save_student(lStudentrec, "[Family name],[Qualities8]")
                wDB.Dispose()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Grade 8 values list: same round trip as the other lists, labelled "Values" and saved into
    ''' slot 75 and column [Values8].
    ''' </summary>
    Private Sub lstValues8_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstValues8.Click
        Dim i As Integer
        Dim ssave As String
        frmFISelection.sSource = "Values"
        ' load list up to dialogue
        frmFISelection.ListBox1.Items.Clear()
        For i = 0 To lstValues8.Items.Count - 1
            frmFISelection.ListBox1.Items.Add(lstValues8.Items(i))
        Next i
        ' show dialogue
        frmFISelection.ShowDialog()
        ' reload posted subjects
        lstValues8.Items.Clear()
        For i = 0 To frmFISelection.ListBox1.Items.Count - 1
            lstValues8.Items.Add(frmFISelection.ListBox1.Items(i))
        Next i
        ' close dialogue
        frmFISelection.Close()
        frmFISelection.Dispose()
        ' update database with posted subjects
        If Trim(txtFamilyname.Text) <> "" Then
            ssave = ""
            For i = 0 To lstValues8.Items.Count - 1
                ssave = ssave & lstValues8.Items(i) & "|"
            Next i
            ' Slot 75 is the last list slot for grade 8; the ideas box below writes to slot 78,
            ' skipping 76 and 77.
            sDetails(75) = ssave
            Dim wDB As WDABase
            wDB = New WDABase
            wDB.save_student(lStudentrec, "[Family name],[Values8]")
            wDB.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Overwrites sdatain with the ideas text on entry, replacing whatever another box stored there
    ''' earlier.
    ''' </summary>
    Private Sub txtIdeas8_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtIdeas8.GotFocus
        sdatain = txtIdeas8.Text
    End Sub
    ''' <summary>
    ''' Grade 8 ideas: saved into slot 78 and [Ideas8] when the text changed since focus arrived and
    ''' a family name is present.
    ''' </summary>
    Private Sub txtIdeas8_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtIdeas8.LostFocus
        ' process only if a change occured from original value
        If Not (txtIdeas8.Text = sdatain) Then
            ' and a student is being viewed
            If Trim(txtFamilyname.Text) <> "" Then
                ' save ideas
                sDetails(78) = txtIdeas8.Text
                Dim wDB As WDABase
                wDB = New WDABase
                ' Only [Family name] and [Ideas8] are named, so other fields of the record are not
                ' part of this save.
                wDB.save_student(lStudentrec, "[Family name],[Ideas8]")
                wDB.Dispose()
            End If
        End If
    End Sub
#End Region
#Region "Grade 9"
    ''' <summary>
    ''' Grade 9 interests: the same round trip as the other lists, labelled "Interests" and saved
    ''' into slot 79 and [Interests9]. Grade 8 has no interests handler here, so grade 9 starts its
    ''' slots with this one.
    ''' </summary>
    Private Sub lstInterests9_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstInterests9.Click
        Dim i As Integer
        Dim ssave As String
        frmFISelection.sSource = "Interests"
        ' load list up to dialogue
        frmFISelection.ListBox1.Items.Clear()
        For i = 0 To lstInterests9.Items.Count - 1
            frmFISelection.ListBox1.Items.Add(lstInterests9.Items(i))
        Next i
        ' show dialogue
        frmFISelection.ShowDialog()
        ' reload posted subjects
        lstInterests9.Items.Clear()
        ' Whatever the selection form left in ListBox1 is copied back as the new list, in its
        ' current order.
        For i = 0 To frmFISelection.ListBox1.Items.Count - 1
            lstInterests9.Items.Add(frmFISelection.ListBox1.Items(i))
        Next i
        ' close dialogue
        frmFISelection.Close()
        frmFISelection.Dispose()
        ' update database with posted subjects
        If Trim(txtFamilyname.Text) <> "" Then
            ssave = ""
            For i = 0 To lstInterests9.Items.Count - 1
                ssave = ssave & lstInterests9.Items(i) & "|"
            Next i
            ' Slot 79 is the first grade 9 slot; grade 9 uses 79 to 84 for its lists and
            ' qualities, then 87 for ideas.
            sDetails(79) = ssave
            Dim wDB As WDABase
            wDB = New WDABase
            wDB.save_student(lStudentrec, "[Family name],[Interests9]")
            wDB.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Grade 9 skills: the same round trip under the "Skills" label, saved into slot 80 and
    ''' [Skills9]. It shares the label with grade 8 skills, so only the slot and the column tell the
    ''' grades apart.
    ''' </summary>
    Private Sub lstSkills9_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstSkills9.Click
        Dim i As Integer
        Dim ssave As String
        frmFISelection.sSource = "Skills"
        ' load list up to dialogue
        frmFISelection.ListBox1.Items.Clear()
        For i = 0 To lstSkills9.Items.Count - 1
            frmFISelection.ListBox1.Items.Add(lstSkills9.Items(i))
        Next i
        ' show dialogue
        frmFISelection.ShowDialog()
        ' reload posted subjects
        lstSkills9.Items.Clear()
        For i = 0 To frmFISelection.ListBox1.Items.Count - 1
            lstSkills9.Items.Add(frmFISelection.ListBox1.Items(i))
        Next i
        ' close dialogue
        frmFISelection.Close()
        frmFISelection.Dispose()
        ' update database with posted subjects
        If Trim(txtFamilyname.Text) <> "" Then
            ssave = ""
            For i = 0 To lstSkills9.Items.Count - 1
                ssave = ssave & lstSkills9.Items(i) & "|"
            Next i
            ' Example: items "Drawing" and "Coding" give "Drawing|Coding|" in slot 80.
            sDetails(80) = ssave
            Dim wDB As WDABase
            wDB = New WDABase
            wDB.save_student(lStudentrec, "[Family name],[Skills9]")
            wDB.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Grade 9 favourite subjects: saved into slot 81 and [Favsubjects9] after the selection form
    ''' closes.
    ''' </summary>
    Private Sub lstFavsubs9_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstFavsubs9.Click
        Dim i As Integer
        Dim ssave As String
        frmFISelection.sSource = "Favourite subjects"
        ' load list up to dialogue
        frmFISelection.ListBox1.Items.Clear()
        For i = 0 To lstFavsubs9.Items.Count - 1
            frmFISelection.ListBox1.Items.Add(lstFavsubs9.Items(i))
        Next i
        ' show dialogue
        frmFISelection.ShowDialog()
        ' reload posted subjects
        lstFavsubs9.Items.Clear()
        For i = 0 To frmFISelection.ListBox1.Items.Count - 1
            lstFavsubs9.Items.Add(frmFISelection.ListBox1.Items(i))
        Next i
        ' close dialogue
        frmFISelection.Close()
        frmFISelection.Dispose()
        ' update database with posted subjects
        If Trim(txtFamilyname.Text) <> "" Then
            ssave = ""
            For i = 0 To lstFavsubs9.Items.Count - 1
                ssave = ssave & lstFavsubs9.Items(i) & "|"
            Next i
            sDetails(81) = ssave
            Dim wDB As WDABase
            wDB = New WDABase
            wDB.save_student(lStudentrec, "[Family name],[Favsubjects9]")
            wDB.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Grade 9 best subjects: saved into slot 82 and [Bestsubjects9] after the selection form
    ''' closes.
    ''' </summary>
    Private Sub lstBestsubs9_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstBestsubs9.Click
        Dim i As Integer
        Dim ssave As String
        frmFISelection.sSource = "Best subjects"
        ' load list up to dialogue
        frmFISelection.ListBox1.Items.Clear()
        For i = 0 To lstBestsubs9.Items.Count - 1
            frmFISelection.ListBox1.Items.Add(lstBestsubs9.Items(i))
        Next i
        ' show dialogue
        frmFISelection.ShowDialog()
        ' reload posted subjects
        lstBestsubs9.Items.Clear()
        For i = 0 To frmFISelection.ListBox1.Items.Count - 1
            lstBestsubs9.Items.Add(frmFISelection.ListBox1.Items(i))
        Next i
        ' close dialogue
        frmFISelection.Close()
        frmFISelection.Dispose()
        ' update database with posted subjects
        If Trim(txtFamilyname.Text) <> "" Then
            ssave = ""
            For i = 0 To lstBestsubs9.Items.Count - 1
                ssave = ssave & lstBestsubs9.Items(i) & "|"
            Next i
            ' Slot 82 must stay paired with [Bestsubjects9] in the save call below it.
            sDetails(82) = ssave
            Dim wDB As WDABase
            wDB = New WDABase
            wDB.save_student(lStudentrec, "[Family name],[Bestsubjects9]")
            wDB.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Keeps the grade 9 qualities text on entry in sdatain for the change check when focus leaves.
    ''' </summary>
    Private Sub txtQualities9_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtQualities9.GotFocus
        sdatain = txtQualities9.Text
    End Sub
    ''' <summary>
    ''' Grade 9 qualities: saved into slot 83 and [Qualities9] only when the text changed and a
    ''' student is loaded.
    ''' </summary>
    Private Sub txtQualities9_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtQualities9.LostFocus
        ' process only if a change occured from original value
        If Not (txtQualities9.Text = sdatain) Then
            ' and a student is being viewed
            If Trim(txtFamilyname.Text) <> "" Then
                ' save qualities
                sDetails(83) = txtQualities9.Text
                Dim wDB As WDABase
                wDB = New WDABase
                wDB.save_student(lStudentrec, "[Family name],[Qualities9]")
                wDB.Dispose()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Grade 9 values list: labelled "Values" and saved into slot 84 and [Values9].
    ''' </summary>
    Private Sub lstValues9_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstValues9.Click
        Dim i As Integer
        Dim ssave As String
        frmFISelection.sSource = "Values"
        ' load list up to dialogue
        frmFISelection.ListBox1.Items.Clear()
        For i = 0 To lstValues9.Items.Count - 1
            frmFISelection.ListBox1.Items.Add(lstValues9.Items(i))
        Next i
        ' show dialogue
        frmFISelection.ShowDialog()
        ' reload posted subjects
        lstValues9.Items.Clear()
        For i = 0 To frmFISelection.ListBox1.Items.Count - 1
            lstValues9.Items.Add(frmFISelection.ListBox1.Items(i))
        Next i
        ' close dialogue
        frmFISelection.Close()
        frmFISelection.Dispose()
        ' update database with posted subjects
        If Trim(txtFamilyname.Text) <> "" Then
            ssave = ""
            For i = 0 To lstValues9.Items.Count - 1
                ssave = ssave & lstValues9.Items(i) & "|"
            Next i
            ' After slot 84 the grade 9 ideas box writes to slot 87, so slots 85 and 86 are not
            ' touched by this file.
            sDetails(84) = ssave
            Dim wDB As WDABase
            wDB = New WDABase
            wDB.save_student(lStudentrec, "[Family name],[Values9]")
            wDB.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Keeps the grade 9 ideas text on entry in sdatain for the comparison in LostFocus.
    ''' </summary>
    Private Sub txtIdeas9_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtIdeas9.GotFocus
        sdatain = txtIdeas9.Text
    End Sub
    ''' <summary>
    ''' Grade 9 ideas: saved into slot 87 and [Ideas9] when the text changed and a family name is
    ''' present.
    ''' </summary>
    Private Sub txtIdeas9_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtIdeas9.LostFocus
        ' process only if a change occured from original value
        If Not (txtIdeas9.Text = sdatain) Then
            ' and a student is being viewed
            If Trim(txtFamilyname.Text) <> "" Then
                ' save ideas
                sDetails(87) = txtIdeas9.Text
                Dim wDB As WDABase
                wDB = New WDABase
                wDB.save_student(lStudentrec, "[Family name],[Ideas9]")
                wDB.Dispose()
            End If
        End If
    End Sub
#End Region
#Region "Grade10"
    ''' <summary>
    ''' Grade 10 interests: labelled "Interests" and saved into slot 88 and [Interests10]. Grade 10
    ''' uses the consecutive slots 88 to 92.
    ''' </summary>
    Private Sub lstInterests10_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstInterests10.Click
        Dim i As Integer
        Dim ssave As String
        frmFISelection.sSource = "Interests"
        ' load list up to dialogue
        frmFISelection.ListBox1.Items.Clear()
        For i = 0 To lstInterests10.Items.Count - 1
            frmFISelection.ListBox1.Items.Add(lstInterests10.Items(i))
        Next i
        ' show dialogue
        frmFISelection.ShowDialog()
        ' reload posted subjects
        lstInterests10.Items.Clear()
        For i = 0 To frmFISelection.ListBox1.Items.Count - 1
            lstInterests10.Items.Add(frmFISelection.ListBox1.Items(i))
        Next i
        ' close dialogue
        frmFISelection.Close()
        frmFISelection.Dispose()
        ' update database with posted subjects
        If Trim(txtFamilyname.Text) <> "" Then
            ssave = ""
            For i = 0 To lstInterests10.Items.Count - 1
                ssave = ssave & lstInterests10.Items(i) & "|"
            Next i
            ' Example: a cleared list stores "" here and still triggers a save of [Interests10].
            sDetails(88) = ssave
            Dim wDB As WDABase
            wDB = New WDABase
            wDB.save_student(lStudentrec, "[Family name],[Interests10]")
            wDB.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Grade 10 skills: labelled "Skills" and saved into slot 89 and [Skills10].
    ''' </summary>
    Private Sub lstSkills10_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstSkills10.Click
        Dim i As Integer
        Dim ssave As String
        frmFISelection.sSource = "Skills"
        ' load list up to dialogue
        frmFISelection.ListBox1.Items.Clear()
        For i = 0 To lstSkills10.Items.Count - 1
            frmFISelection.ListBox1.Items.Add(lstSkills10.Items(i))
        Next i
        ' show dialogue
        frmFISelection.ShowDialog()
        ' reload posted subjects
        lstSkills10.Items.Clear()
        For i = 0 To frmFISelection.ListBox1.Items.Count - 1
            lstSkills10.Items.Add(frmFISelection.ListBox1.Items(i))
        Next i
        ' close dialogue
        frmFISelection.Close()
        frmFISelection.Dispose()
        ' update database with posted subjects
        If Trim(txtFamilyname.Text) <> "" Then
            ssave = ""
            For i = 0 To lstSkills10.Items.Count - 1
                ssave = ssave & lstSkills10.Items(i) & "|"
            Next i
            sDetails(89) = ssave
            Dim wDB As WDABase
            wDB = New WDABase
            wDB.save_student(lStudentrec, "[Family name],[Skills10]")
            wDB.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Grade 10 favourite subjects: saved into slot 90 and [Favsubjects10] after the selection form
    ''' closes.
    ''' </summary>
    Private Sub lstFavsubs10_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstFavsubs10.Click
        Dim i As Integer
        Dim ssave As String
        frmFISelection.sSource = "Favourite subjects"
        ' load list up to dialogue
        frmFISelection.ListBox1.Items.Clear()
        For i = 0 To lstFavsubs10.Items.Count - 1
            frmFISelection.ListBox1.Items.Add(lstFavsubs10.Items(i))
        Next i
        ' show dialogue
        frmFISelection.ShowDialog()
        ' reload posted subjects
        lstFavsubs10.Items.Clear()
        For i = 0 To frmFISelection.ListBox1.Items.Count - 1
            lstFavsubs10.Items.Add(frmFISelection.ListBox1.Items(i))
        Next i
        ' close dialogue
        frmFISelection.Close()
        frmFISelection.Dispose()
        ' update database with posted subjects
        If Trim(txtFamilyname.Text) <> "" Then
            ssave = ""
            For i = 0 To lstFavsubs10.Items.Count - 1
                ssave = ssave & lstFavsubs10.Items(i) & "|"
            Next i
            sDetails(90) = ssave
            Dim wDB As WDABase
            wDB = New WDABase
            wDB.save_student(lStudentrec, "[Family name],[Favsubjects10]")
            wDB.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Grade 10 best subjects: saved into slot 91 and [Bestsubjects10] after the selection form
    ''' closes.
    ''' </summary>
    Private Sub lstBestsubs10_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstBestsubs10.Click
        Dim i As Integer
        Dim ssave As String
        frmFISelection.sSource = "Best subjects"
        ' load list up to dialogue
        frmFISelection.ListBox1.Items.Clear()
        For i = 0 To lstBestsubs10.Items.Count - 1
            frmFISelection.ListBox1.Items.Add(lstBestsubs10.Items(i))
        Next i
        ' show dialogue
        frmFISelection.ShowDialog()
        ' reload posted subjects
        lstBestsubs10.Items.Clear()
        For i = 0 To frmFISelection.ListBox1.Items.Count - 1
            lstBestsubs10.Items.Add(frmFISelection.ListBox1.Items(i))
        Next i
        ' close dialogue
        frmFISelection.Close()
        frmFISelection.Dispose()
        ' update database with posted subjects
        If Trim(txtFamilyname.Text) <> "" Then
            ssave = ""
            For i = 0 To lstBestsubs10.Items.Count - 1
                ssave = ssave & lstBestsubs10.Items(i) & "|"
            Next i
            ' Slot 91 pairs with [Bestsubjects10]; if either one changes, the other must change
            ' with it.
            sDetails(91) = ssave
            Dim wDB As WDABase
            wDB = New WDABase
            wDB.save_student(lStudentrec, "[Family name],[Bestsubjects10]")
            wDB.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Keeps the grade 10 qualities text on entry in sdatain, the last box in this file to use the
    ''' shared field.
    ''' </summary>
    Private Sub txtQualities10_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtQualities10.GotFocus
        sdatain = txtQualities10.Text
    End Sub
    ''' <summary>
    ''' Grade 10 qualities: saved into slot 92 and [Qualities10] when the text changed and a student
    ''' is loaded. No grade 10 values or ideas handler appears here.
    ''' </summary>
    Private Sub txtQualities10_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtQualities10.LostFocus
        ' process only if a change occured from original value
        If Not (txtQualities10.Text = sdatain) Then
            ' and a student is being viewed
            If Trim(txtFamilyname.Text) <> "" Then
                ' save qualities
                sDetails(92) = txtQualities10.Text
                Dim wDB As WDABase
                wDB = New WDABase
                ' This is the only save for slot 92, and it happens on leaving the box, not on
                ' each keystroke.
                wDB.save_student(lStudentrec, "[Family name],[Qualities10]")
                wDB.Dispose()
            End If
        End If
    End Sub
#End Region
End Class
