''' <summary>
''' Sends a booking request for an event as a message to the staff member sTeacher (a
''' [Users].[User_name]); frmFIMessages shows it to that user.
''' </summary>
Public Class frmFIBooking
    Public sStudentpassed As String
    Public smessagepassed As String
    Public sYearpassed As String
    Public sTeacher As String
    Public sEvent As String
    Public sEventdate As String

    ''' <summary>
    ''' Fills the labels and the editable message from the public fields, so callers set those
    ''' fields first; when an event date is given, " on " and the date are added to the end of the
    ''' message.
    ''' </summary>
    Public Sub setup()
        lblTeacher.Text = sTeacher
        lblEvent.Text = sEvent & "   " & sEventdate
        txtMessage.Text = smessagepassed
        If sEventdate <> "" Then txtMessage.Text = txtMessage.Text & " on " & sEventdate
    End Sub

    ''' <summary>
    ''' Looks up the teacher's [Users] ID first, and only then inserts the message. Each step uses
    ''' its own WDABase, which is disposed once the step finishes.
    ''' </summary>
    Private Sub cmdSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSend.Click
        Dim lTeacher As Long
        Dim dNow As Date = Now
        Dim oDB As New WDABase
        oDB.OpenConnection()
        oDB.SQL = "Select [ID] from [Users] where [User_name] = ?"
        oDB.InitialiseCommand()
        ' Joining with "" turns a Nothing name into an empty string.
        oDB.Command.Parameters.AddWithValue("User_name", "" & sTeacher)
        oDB.InitialiseDataAdapter()
        Dim dt As New DataTable
        oDB.FillDataTable(dt)
        oDB.Dispose()
        ' With no matching user the form stays open, so the user can cancel.
        If dt.Rows.Count = 0 Then
            MsgBox("Unable to find the staff member " & sTeacher)
            Exit Sub
        End If
        ' When several users share the name, the first row returned is used.
        lTeacher = CLng(dt.Rows(0).Item(0))
        dt.Dispose()

        oDB = New WDABase
        oDB.OpenConnection()
        oDB.SQL = "INSERT INTO [Messages] ([Date],[Student],[Year],[Teacher],[Message]) VALUES (?,?,?,?,?)"
        ' OleDb binds the parameters below by position rather than name, so their order must match
        ' the column list.
        oDB.InitialiseCommand()
        ' Whole seconds: Jet refuses a date parameter that carries milliseconds.
        oDB.Command.Parameters.AddWithValue("Date", dNow.AddMilliseconds(-dNow.Millisecond))
        oDB.Command.Parameters.AddWithValue("Student", sLeft("" & sStudentpassed, 50))
        oDB.Command.Parameters.AddWithValue("Year", sLeft("" & sYearpassed, 2))
        oDB.Command.Parameters.AddWithValue("Teacher", lTeacher)
        oDB.Command.Parameters.AddWithValue("Message", txtMessage.Text)
        oDB.Command.ExecuteNonQuery()
        oDB.Dispose()
        ' Reached only when the insert does not throw.
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
