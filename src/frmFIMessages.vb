''' <summary>
''' Lists the messages stored for the current lteacherID in a grid, lets the user open one in the
''' second tab, step through rows with Button3 and Button4, and delete or print it. iGrdrow holds
''' the selected grid row and is shared by the click, navigation, delete and print handlers. Every
''' deletion rebuilds the grid through display, so row numbers held from before a delete no longer
''' match.
''' </summary>
Public Class frmFIMessages
    Dim lMessid As Long
    Dim iGrdrow As Integer
    Public Sub display()
        Dim i As Integer

        Dim wdaMessages As New WDABase
        setup_grdmessages()
        wdaMessages.OpenConnection()
        ' Column 0 of the grid gets the first field, and delete_message later matches that value
        ' against [ID]. Column 5 takes field 5, so field 4 is never shown.
        wdaMessages.SQL = "Select * from [Messages] where [Teacher] = " & lteacherID
        wdaMessages.InitialiseCommand()
        wdaMessages.InitialiseDataAdapter()
        Dim dt_table As New DataTable
        wdaMessages.FillDataTable(dt_table)
        ' The grid was already reset to its header row by setup_grdmessages, so each message is
        ' appended below it. With three messages, Rows becomes 4 and the messages sit in rows 1 to
        ' 3.
        If dt_table.Rows.Count > 0 Then
            For i = 0 To dt_table.Rows.Count - 1
                grdMessages.Rows = grdMessages.Rows + 1
                grdMessages.Cell(grdMessages.Rows - 1, 0).Text = dt_table.Rows(i)(0)
                ' A ticked checkbox reads back as Text "1", which Button6_Click tests for.
                grdMessages.Cell(grdMessages.Rows - 1, 1).CellType = FlexCell.CellTypeEnum.CheckBox
                grdMessages.Cell(grdMessages.Rows - 1, 2).Text = dt_table.Rows(i)(1)
                grdMessages.Cell(grdMessages.Rows - 1, 3).Text = dt_table.Rows(i)(2)
                grdMessages.Cell(grdMessages.Rows - 1, 4).Text = dt_table.Rows(i)(3)
                grdMessages.Cell(grdMessages.Rows - 1, 5).Text = dt_table.Rows(i)(5)
            Next i
        End If
        dt_table.Dispose()
        wdaMessages.CloseConnection()
        wdaMessages.Dispose()
        ' Adding a row and removing it again leaves the row count unchanged.
        grdMessages.Rows = grdMessages.Rows + 1
        grdMessages.Rows = grdMessages.Rows - 1
    End Sub
    Private Sub frmFIMessages_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Panel2.Height = 38
    End Sub
    Private Sub setup_grdmessages()
        With grdMessages
            ' Clears the contents and settings of the whole grid. Setting Rows to 1 at the end
            ' then leaves only the header row for display to append to.
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Cols = 6
            ' Column 0 has zero width, so its value is hidden from the user but can still be read
            ' for deletes.
            .Column(0).Width = 0
            .Column(1).Width = 20
            .Column(2).Width = 130
            .Column(3).Width = 140
            .Column(4).Width = 30
            .Column(5).Width = 400
            .ExtendLastCol = True
            .Cell(0, 2).Text = "Date/time"
            .Cell(0, 3).Text = "Sender"
            .Cell(0, 4).Text = "Year"
            .Cell(0, 5).Text = "Message"
            .Rows = 1
        End With
    End Sub
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        TabControl1.SelectedIndex = 0
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Uses the row chosen by the last click or navigation step. Resetting iGrdrow to -1
        ' afterwards is needed because display has rebuilt the grid.
        delete_message(CLng(Val(grdMessages.Cell(iGrdrow, 0).Text)))
        iGrdrow = -1
        TabControl1.SelectedIndex = 0
    End Sub
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim i As Integer
        Dim lIds As New List(Of Long)
        ' Starts at 1 to skip the header row.
        For i = 1 To grdMessages.Rows - 1
            If grdMessages.Cell(i, 1).Text = "1" Then
                'tick for deletion
                lIds.Add(CLng(Val(grdMessages.Cell(i, 0).Text)))
            End If
        Next i
        ' IDs are collected first because each delete_message call rebuilds the grid through
        ' display. Reading ticks while deleting would hit a grid that has already been replaced.
        For Each lid As Long In lIds
            delete_message(lid)
        Next
    End Sub
    Private Sub delete_message(ByVal lid As Long)
        Dim wdaMessages As New WDABase
        wdaMessages.SQL = "Delete * from [Messages] where [ID] = " & lid
        wdaMessages.InitialiseCommand()
        wdaMessages.ExecuteStoredProcedure()
        wdaMessages.Dispose()
        ' Reloads the grid so the deleted row disappears from it.
        display()
    End Sub

    Private Sub grdMessages_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles grdMessages.Click
        Dim lcol As Integer
        lcol = grdMessages.MouseCol
        iGrdrow = grdMessages.MouseRow
        ' Only clicks past the checkbox column open a message, so ticking a box does not switch
        ' tabs. Row 0 is the header and is also ignored.
        If lcol > 1 Then
            If iGrdrow > 0 Then
                display_message(iGrdrow)
                TabControl1.SelectedIndex = 1
                Button3.Visible = True
                Button4.Visible = True
                ' Hides "previous" on the first data row and "next" on the last. For example, with
                ' Rows = 4, clicking row 3 hides Button4.
                If iGrdrow = 1 Then
                    Button3.Visible = False
                Else
                    If iGrdrow = grdMessages.Rows - 1 Then
                        Button4.Visible = False
                    End If
                End If

            End If
        End If
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Moves down one row. For example, with Rows = 4 and iGrdrow = 2, the step reaches 3,
        ' which equals Rows - 1, so Button4 is hidden.
        If iGrdrow < grdMessages.Rows - 1 Then
            iGrdrow = iGrdrow + 1
            display_message(iGrdrow)
            If iGrdrow = grdMessages.Rows - 1 Then
                Button4.Visible = False
            Else
                Button4.Visible = True
            End If
            Button3.Visible = True
        End If
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Moves up one row but never above row 1, the first data row.
        If iGrdrow > 1 Then
            iGrdrow = iGrdrow - 1
            display_message(iGrdrow)
            If iGrdrow = 1 Then
                Button3.Visible = False
            Else
                Button3.Visible = True
            End If
            Button4.Visible = True
        End If
    End Sub
    Private Sub display_message(ByVal irow As Integer)
        lblWho.Text = grdMessages.Cell(irow, 3).Text & "   Year : " & grdMessages.Cell(irow, 4).Text
        lblTimedate.Text = grdMessages.Cell(irow, 2).Text
        txtmessage.Text = grdMessages.Cell(irow, 5).Text
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        ' Printing is refused when the first 22 characters of sSitename equal the fixed text.
        If sLeft(sSitename, 22) = "Selbetor Demonstration" Then
            MsgBox("You may not print from the demonstration version" & Chr(13) & "Contact Selbetor Software for further information")
            Exit Sub
        End If
        Dim C1Doc As New C1.C1PrintDocument.C1PrintDocument
        Dim Sline As String
        ' Inches become the default unit, so the 0.5 header and footer heights mean half an inch
        ' each.
        C1Doc.DefaultUnit = C1.C1PrintDocument.UnitTypeEnum.Inch

        C1Doc.PageHeader.Height = 0.5
        C1Doc.PageFooter.Height = 0.5

        C1Doc.PageHeader.RenderText.Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
        C1Doc.PageHeader.RenderText.Text = sSitename & "        " & "Message from student"


        C1Doc.PageFooter.RenderText.Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
        C1Doc.PageFooter.RenderText.Style.TextAlignVert = C1.C1PrintDocument.AlignVertEnum.Center
        C1Doc.PageFooter.RenderText.Text = "Date of printing : " & Format(Today, "dd/MM/yyyy")

        ' Content may only be rendered between StartDoc and EndDoc. The document is printed after
        ' EndDoc has been called.
        C1Doc.StartDoc()

        Sline = "Message from : " & lblWho.Text
        C1Doc.RenderBlockText(Sline)

        ' Reads from the grid row in iGrdrow, so the printout shows the message last opened or
        ' navigated to.
        Sline = "Message sent : " & grdMessages.Cell(iGrdrow, 2).Text
        C1Doc.RenderBlockText(Sline)

        Sline = "Message : " & grdMessages.Cell(iGrdrow, 5).Text
        C1Doc.RenderBlockText(Sline)

        C1Doc.EndDoc()

        C1Doc.Print(True)
    End Sub
End Class
