' Keeps the later-year lists and free-text notes on the student form in step with the stored
' student record. Each list click handler hands the list's current items to the frmFISelection
' dialog and waits for it to close. It then rebuilds the list from the dialog's ListBox1 and
' writes a pipe-joined string into one slot of sDetails before asking WDABase to save that column
' with the family name. Each text box pairs a GotFocus handler, which stores the text in the
' shared sdatain, with a LostFocus handler that saves only when the text differs from that stored
' copy. Nothing is written unless the family name box holds non-blank text.
Partial Public Class frmFIStudents
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Edits the Values10 list through the selection dialog. Every list handler below follows the
    ''' same steps: copy out, show the dialog, copy back, join and save. Only the list, the sSource
    ''' label, the sDetails slot and the column name differ, so a change to one handler usually
    ''' belongs in all of them.
    ''' </summary>
    Private Sub lstValues10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstValues10.Click
        Dim i As Integer
        frmFISelection.sSource = "Values"
        ' The dialog's list is cleared first so that items left from an earlier use of the dialog
        ' do not mix with this list's items.
        frmFISelection.ListBox1.Items.Clear()
        For i = 0 To lstValues10.Items.Count - 1
            frmFISelection.ListBox1.Items.Add(lstValues10.Items.Item(i))
        Next i
        ' ShowDialog blocks until the dialog closes. Its return value is not checked, so the list
        ' is rebuilt from ListBox1 however the dialog was closed.
        frmFISelection.ShowDialog()
        ' The list is cleared and refilled rather than merged, so items removed in the dialog
        ' disappear here too, and the order matches the dialog's order.
        lstValues10.Items.Clear()
        For i = 0 To frmFISelection.ListBox1.Items.Count - 1
            lstValues10.Items.Add(frmFISelection.ListBox1.Items.Item(i))
        Next i
        ' Close and Dispose come only after the items have been read back, because ListBox1 is the
        ' only place the edited list exists once the dialog returns.
        frmFISelection.Close()
        frmFISelection.Dispose()
        ' With a blank or all-space family name, the edited list stays on screen but nothing is
        ' written to sDetails or saved.
        If Trim$(txtFamilyname.Text) <> "" Then
            'Save the line to the database
            Dim sIn As String = ""
            ' Each item is followed by a pipe, so items A and B give "A|B|" and an empty list
            ' gives an empty string, which is still stored and saved.
            For i = 0 To lstValues10.Items.Count - 1
                sIn = sIn & lstValues10.Items.Item(i) & "|"
            Next
            ' Slot 93 holds the Values10 string. save_student is given only the record and a
            ' column list, not the value, so the slot has to be filled before the call.
            sDetails(93) = sIn
            Dim wda As New WDABase
            ' Every save in this file names Family name together with the edited column.
            wda.save_student(lStudentrec, "[Family name],[Values10]")
            ' A new WDABase is created for each save and disposed straight after it, so no
            ' instance is kept between edits.
            wda.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Stores the text on entry into sdatain. Every text box handler here overwrites that one
    ''' variable, so LostFocus compares correctly only when GotFocus has just run for the same box.
    ''' </summary>
    Private Sub txtIdeas10_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIdeas10.GotFocus
        sdatain = txtIdeas10.Text
    End Sub
    Private Sub txtIdeas10_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIdeas10.LostFocus
        ' Saves only when the text changed since focus arrived. If the family name is blank the
        ' change is dropped. The next GotFocus then stores the edited text, so leaving the box
        ' again without a further edit does not save it.
        If txtIdeas10.Text <> sdatain Then
            'Save the line to the database
            If Trim$(txtFamilyname.Text) <> "" Then
                ' Slot 96 takes the raw text. Unlike the list slots, it gets no trimming and no
                ' pipe joining.
                sDetails(96) = txtIdeas10.Text
                Dim wda As New WDABase
                wda.save_student(lStudentrec, "[Family name],[Ideas10]")
                wda.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Interests11 list: the same dialog round trip as Values10, with the "Interests" label, slot
    ''' 97 and column Interests11.
    ''' </summary>
    Private Sub lstInterests11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstInterests11.Click
        Dim i As Integer
        frmFISelection.sSource = "Interests"
        frmFISelection.ListBox1.Items.Clear()
        For i = 0 To lstInterests11.Items.Count - 1
            frmFISelection.ListBox1.Items.Add(lstInterests11.Items.Item(i))
        Next i
        frmFISelection.ShowDialog()
        lstInterests11.Items.Clear()
        For i = 0 To frmFISelection.ListBox1.Items.Count - 1
            lstInterests11.Items.Add(frmFISelection.ListBox1.Items.Item(i))
        Next i
        frmFISelection.Close()
        frmFISelection.Dispose()
        If Trim$(txtFamilyname.Text) <> "" Then
            'Save the line to the database
            Dim sIn As String = ""
            For i = 0 To lstInterests11.Items.Count - 1
                sIn = sIn & lstInterests11.Items.Item(i) & "|"
            Next
            ' Slot 97 sits directly after Ideas10's slot 96; the year 11 lists then take
            ' consecutive slots 97 to 100.
            sDetails(97) = sIn
            Dim wda As New WDABase
            wda.save_student(lStudentrec, "[Family name],[Interests11]")
            wda.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Skills11 list: the "Skills" label, slot 98 and column Skills11.
    ''' </summary>
    Private Sub lstSkills11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstSkills11.Click
        Dim i As Integer
        frmFISelection.sSource = "Skills"
        frmFISelection.ListBox1.Items.Clear()
        For i = 0 To lstSkills11.Items.Count - 1
            frmFISelection.ListBox1.Items.Add(lstSkills11.Items.Item(i))
        Next i
        frmFISelection.ShowDialog()
        lstSkills11.Items.Clear()
        For i = 0 To frmFISelection.ListBox1.Items.Count - 1
            lstSkills11.Items.Add(frmFISelection.ListBox1.Items.Item(i))
        Next i
        frmFISelection.Close()
        frmFISelection.Dispose()
        If Trim$(txtFamilyname.Text) <> "" Then
            'Save the line to the database
            Dim sIn As String = ""
            For i = 0 To lstSkills11.Items.Count - 1
                sIn = sIn & lstSkills11.Items.Item(i) & "|"
            Next
            sDetails(98) = sIn
            Dim wda As New WDABase
            wda.save_student(lStudentrec, "[Family name],[Skills11]")
            wda.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Favsubs11 list: the "Favourite subjects" label and slot 99. The saved column is
    ''' Favsubjects11, whose name differs from the control's name.
    ''' </summary>
    Private Sub lstFavsubs11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstFavsubs11.Click
        Dim i As Integer
        frmFISelection.sSource = "Favourite subjects"
        frmFISelection.ListBox1.Items.Clear()
        For i = 0 To lstFavsubs11.Items.Count - 1
            frmFISelection.ListBox1.Items.Add(lstFavsubs11.Items.Item(i))
        Next i
        frmFISelection.ShowDialog()
        lstFavsubs11.Items.Clear()
        For i = 0 To frmFISelection.ListBox1.Items.Count - 1
            lstFavsubs11.Items.Add(frmFISelection.ListBox1.Items.Item(i))
        Next i
        frmFISelection.Close()
        frmFISelection.Dispose()
        If Trim$(txtFamilyname.Text) <> "" Then
            'Save the line to the database
            Dim sIn As String = ""

            ' Items are joined in list order with a trailing pipe after each, as in the other list
            ' handlers.
            For i = 0 To lstFavsubs11.Items.Count - 1
                sIn = sIn & lstFavsubs11.Items.Item(i) & "|"
            Next
            sDetails(99) = sIn
            Dim wda As New WDABase
            wda.save_student(lStudentrec, "[Family name],[Favsubjects11]")
            wda.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Bestsubs11 list: the "Best subjects" label and slot 100. The saved column is Bestsubjects11,
    ''' not the control's name.
    ''' </summary>
    Private Sub lstBestsubs11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstBestsubs11.Click
        Dim i As Integer
        frmFISelection.sSource = "Best subjects"
        frmFISelection.ListBox1.Items.Clear()
        For i = 0 To lstBestsubs11.Items.Count - 1
            frmFISelection.ListBox1.Items.Add(lstBestsubs11.Items.Item(i))
        Next i
        frmFISelection.ShowDialog()
        lstBestsubs11.Items.Clear()
        For i = 0 To frmFISelection.ListBox1.Items.Count - 1
            lstBestsubs11.Items.Add(frmFISelection.ListBox1.Items.Item(i))
        Next i
        frmFISelection.Close()
        frmFISelection.Dispose()
        If Trim$(txtFamilyname.Text) <> "" Then
            'Save the line to the database
            Dim sIn As String = ""
            For i = 0 To lstBestsubs11.Items.Count - 1
                sIn = sIn & lstBestsubs11.Items.Item(i) & "|"
            Next
            sDetails(100) = sIn
            Dim wda As New WDABase
            wda.save_student(lStudentrec, "[Family name],[Bestsubjects11]")
            wda.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Stores the Qualities11 text in the shared sdatain for the matching LostFocus comparison.
    ''' </summary>
    Private Sub txtQualities11_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQualities11.GotFocus
        sdatain = txtQualities11.Text
    End Sub
    ''' <summary>
    ''' Saves Qualities11 into slot 101 only when its text changed while the box had focus and the
    ''' family name is not blank.
    ''' </summary>
    Private Sub txtQualities11_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQualities11.LostFocus
        If txtQualities11.Text <> sdatain Then
            'Save the line to the database
            If Trim$(txtFamilyname.Text) <> "" Then
                sDetails(101) = txtQualities11.Text
                Dim wda As New WDABase
                wda.save_student(lStudentrec, "[Family name],[Qualities11]")
                wda.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Stores the Ideas11 text in sdatain. Any other box that gains focus in between replaces this
    ''' value.
    ''' </summary>
    Private Sub txtIdeas11_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIdeas11.GotFocus
        sdatain = txtIdeas11.Text
    End Sub
    ''' <summary>
    ''' Ideas11 goes to slot 105. The slots between 101 and 105 are not written by this file.
    ''' </summary>
    Private Sub txtIdeas11_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIdeas11.LostFocus
        If txtIdeas11.Text <> sdatain Then
            'Save the line to the database
            If Trim$(txtFamilyname.Text) <> "" Then
                sDetails(105) = txtIdeas11.Text
                Dim wda As New WDABase
                wda.save_student(lStudentrec, "[Family name],[Ideas11]")
                wda.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Interests12 list: the "Interests" label, slot 106 and column Interests12. Slots 106 to 109
    ''' hold the year 12 lists in the same order as the year 11 lists.
    ''' </summary>
    Private Sub lstInterests12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstInterests12.Click
        Dim i As Integer
        frmFISelection.sSource = "Interests"
        frmFISelection.ListBox1.Items.Clear()
        For i = 0 To lstInterests12.Items.Count - 1
            frmFISelection.ListBox1.Items.Add(lstInterests12.Items.Item(i))
        Next i
        frmFISelection.ShowDialog()
        lstInterests12.Items.Clear()
        For i = 0 To frmFISelection.ListBox1.Items.Count - 1
            lstInterests12.Items.Add(frmFISelection.ListBox1.Items.Item(i))
        Next i
        frmFISelection.Close()
        frmFISelection.Dispose()
        If Trim$(txtFamilyname.Text) <> "" Then
            'Save the line to the database
            Dim sIn As String = ""
            For i = 0 To lstInterests12.Items.Count - 1
                sIn = sIn & lstInterests12.Items.Item(i) & "|"
            Next
            sDetails(106) = sIn
            Dim wda As New WDABase
            wda.save_student(lStudentrec, "[Family name],[Interests12]")
            wda.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Skills12 list: the "Skills" label, slot 107 and column Skills12.
    ''' </summary>
    Private Sub lstSkills12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstSkills12.Click
        Dim i As Integer
        frmFISelection.sSource = "Skills"
        frmFISelection.ListBox1.Items.Clear()
        For i = 0 To lstSkills12.Items.Count - 1
            frmFISelection.ListBox1.Items.Add(lstSkills12.Items.Item(i))
        Next i
        frmFISelection.ShowDialog()
        lstSkills12.Items.Clear()
        For i = 0 To frmFISelection.ListBox1.Items.Count - 1
            lstSkills12.Items.Add(frmFISelection.ListBox1.Items.Item(i))
        Next i
        frmFISelection.Close()
        frmFISelection.Dispose()
        If Trim$(txtFamilyname.Text) <> "" Then
            'Save the line to the database
            Dim sIn As String = ""
            For i = 0 To lstSkills12.Items.Count - 1
                sIn = sIn & lstSkills12.Items.Item(i) & "|"
            Next
            sDetails(107) = sIn
            Dim wda As New WDABase
            wda.save_student(lStudentrec, "[Family name],[Skills12]")
            wda.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Favsubs12 list: the "Favourite subjects" label, slot 108 and column Favsubjects12.
    ''' </summary>
    Private Sub lstFavsubs12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstFavsubs12.Click
        Dim i As Integer
        frmFISelection.sSource = "Favourite subjects"
        frmFISelection.ListBox1.Items.Clear()
        For i = 0 To lstFavsubs12.Items.Count - 1
            frmFISelection.ListBox1.Items.Add(lstFavsubs12.Items.Item(i))
        Next i
        frmFISelection.ShowDialog()
        lstFavsubs12.Items.Clear()
        For i = 0 To frmFISelection.ListBox1.Items.Count - 1
            lstFavsubs12.Items.Add(frmFISelection.ListBox1.Items.Item(i))
        Next i
        frmFISelection.Close()
        frmFISelection.Dispose()
        If Trim$(txtFamilyname.Text) <> "" Then
            'Save the line to the database
            Dim sIn As String = ""

            For i = 0 To lstFavsubs12.Items.Count - 1
                sIn = sIn & lstFavsubs12.Items.Item(i) & "|"
            Next
            sDetails(108) = sIn
            Dim wda As New WDABase
            wda.save_student(lStudentrec, "[Family name],[Favsubjects12]")
            wda.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Bestsubs12 list: the "Best subjects" label, slot 109 and column Bestsubjects12.
    ''' </summary>
    Private Sub lstBestsubs12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstBestsubs12.Click
        Dim i As Integer
        frmFISelection.sSource = "Best subjects"
        frmFISelection.ListBox1.Items.Clear()
        For i = 0 To lstBestsubs12.Items.Count - 1
            frmFISelection.ListBox1.Items.Add(lstBestsubs12.Items.Item(i))
        Next i
        frmFISelection.ShowDialog()
        lstBestsubs12.Items.Clear()
        For i = 0 To frmFISelection.ListBox1.Items.Count - 1
            lstBestsubs12.Items.Add(frmFISelection.ListBox1.Items.Item(i))
        Next i
        frmFISelection.Close()
        frmFISelection.Dispose()
        If Trim$(txtFamilyname.Text) <> "" Then
            'Save the line to the database
            Dim sIn As String = ""
            For i = 0 To lstBestsubs12.Items.Count - 1
                sIn = sIn & lstBestsubs12.Items.Item(i) & "|"
            Next
            sDetails(109) = sIn
            Dim wda As New WDABase
            wda.save_student(lStudentrec, "[Family name],[Bestsubjects12]")
            wda.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Stores the Qualities12 text in sdatain for the comparison on leaving the box.
    ''' </summary>
    Private Sub txtQualities12_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQualities12.GotFocus
        sdatain = txtQualities12.Text
    End Sub
    ''' <summary>
    ''' Saves Qualities12 into slot 110 when it changed and the family name is not blank.
    ''' </summary>
    Private Sub txtQualities12_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQualities12.LostFocus
        If txtQualities12.Text <> sdatain Then
            'Save the line to the database
            If Trim$(txtFamilyname.Text) <> "" Then
                sDetails(110) = txtQualities12.Text
                Dim wda As New WDABase
                wda.save_student(lStudentrec, "[Family name],[Qualities12]")
                wda.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Values12 list: the same "Values" label as the Values10 handler, with slot 111 and column
    ''' Values12.
    ''' </summary>
    Private Sub lstValues12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstValues12.Click
        Dim i As Integer
        frmFISelection.sSource = "Values"
        frmFISelection.ListBox1.Items.Clear()
        For i = 0 To lstValues12.Items.Count - 1
            frmFISelection.ListBox1.Items.Add(lstValues12.Items.Item(i))
        Next i
        frmFISelection.ShowDialog()
        lstValues12.Items.Clear()
        For i = 0 To frmFISelection.ListBox1.Items.Count - 1
            lstValues12.Items.Add(frmFISelection.ListBox1.Items.Item(i))
        Next i
        frmFISelection.Close()
        frmFISelection.Dispose()
        If Trim$(txtFamilyname.Text) <> "" Then
            'Save the line to the database
            Dim sIn As String = ""
            For i = 0 To lstValues12.Items.Count - 1
                sIn = sIn & lstValues12.Items.Item(i) & "|"
            Next
            sDetails(111) = sIn
            Dim wda As New WDABase
            wda.save_student(lStudentrec, "[Family name],[Values12]")
            wda.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Stores the Ideas12 text in sdatain on entry.
    ''' </summary>
    Private Sub txtIdeas12_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIdeas12.GotFocus
        sdatain = txtIdeas12.Text
    End Sub
    ''' <summary>
    ''' Ideas12 goes to slot 114, leaving 112 and 113 unwritten here, with column Ideas12.
    ''' </summary>
    Private Sub txtIdeas12_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIdeas12.LostFocus
        If txtIdeas12.Text <> sdatain Then
            'Save the line to the database
            If Trim$(txtFamilyname.Text) <> "" Then
                sDetails(114) = txtIdeas12.Text
                Dim wda As New WDABase
                wda.save_student(lStudentrec, "[Family name],[Ideas12]")
                wda.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Interests13 list: the "Interests" label, slot 115 and column Interests13.
    ''' </summary>
    Private Sub lstInterests13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstInterests13.Click
        Dim i As Integer
        frmFISelection.sSource = "Interests"
        frmFISelection.ListBox1.Items.Clear()
        For i = 0 To lstInterests13.Items.Count - 1
            frmFISelection.ListBox1.Items.Add(lstInterests13.Items.Item(i))
        Next i
        frmFISelection.ShowDialog()
        lstInterests13.Items.Clear()
        For i = 0 To frmFISelection.ListBox1.Items.Count - 1
            lstInterests13.Items.Add(frmFISelection.ListBox1.Items.Item(i))
        Next i
        frmFISelection.Close()
        frmFISelection.Dispose()
        If Trim$(txtFamilyname.Text) <> "" Then
            'Save the line to the database
            Dim sIn As String = ""
            For i = 0 To lstInterests13.Items.Count - 1
                sIn = sIn & lstInterests13.Items.Item(i) & "|"
            Next
            sDetails(115) = sIn
            Dim wda As New WDABase
            wda.save_student(lStudentrec, "[Family name],[Interests13]")
            wda.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Interests14 list: writes slot 191, outside the 93 to 116 run used by every other handler
    ''' here. Keep this slot and the Interests14 column together if the slots are renumbered.
    ''' </summary>
    Private Sub lstInterests14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstInterests14.Click
        Dim i As Integer
        frmFISelection.sSource = "Interests"
        frmFISelection.ListBox1.Items.Clear()
        For i = 0 To lstInterests14.Items.Count - 1
            frmFISelection.ListBox1.Items.Add(lstInterests14.Items.Item(i))
        Next i
        frmFISelection.ShowDialog()
        lstInterests14.Items.Clear()
        For i = 0 To frmFISelection.ListBox1.Items.Count - 1
            lstInterests14.Items.Add(frmFISelection.ListBox1.Items.Item(i))
        Next i
        frmFISelection.Close()
        frmFISelection.Dispose()
        If Trim$(txtFamilyname.Text) <> "" Then
            'Save the line to the database
            Dim sIn As String = ""
            For i = 0 To lstInterests14.Items.Count - 1
                sIn = sIn & lstInterests14.Items.Item(i) & "|"
            Next
            ' The index here must match whatever reads Interests14 back into the list. It is the
            ' only slot in this file that is not near its neighbours.
            sDetails(191) = sIn
            Dim wda As New WDABase
            wda.save_student(lStudentrec, "[Family name],[Interests14]")
            wda.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Skills13 list: the "Skills" label, slot 116 and column Skills13. It follows Interests13's
    ''' slot 115, continuing the sequence that Interests14 breaks.
    ''' </summary>
    Private Sub lstSkills13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstSkills13.Click
        Dim i As Integer
        frmFISelection.sSource = "Skills"
        frmFISelection.ListBox1.Items.Clear()
        For i = 0 To lstSkills13.Items.Count - 1
            frmFISelection.ListBox1.Items.Add(lstSkills13.Items.Item(i))
        Next i
        frmFISelection.ShowDialog()
        lstSkills13.Items.Clear()
        For i = 0 To frmFISelection.ListBox1.Items.Count - 1
            lstSkills13.Items.Add(frmFISelection.ListBox1.Items.Item(i))
        Next i
        frmFISelection.Close()
        frmFISelection.Dispose()
        If Trim$(txtFamilyname.Text) <> "" Then
            'Save the line to the database
            Dim sIn As String = ""
            For i = 0 To lstSkills13.Items.Count - 1
                sIn = sIn & lstSkills13.Items.Item(i) & "|"
            Next
            sDetails(116) = sIn
            Dim wda As New WDABase
            wda.save_student(lStudentrec, "[Family name],[Skills13]")
            wda.Dispose()
        End If
    End Sub
End Class
