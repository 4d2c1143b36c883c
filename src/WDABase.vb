Option Strict Off
Option Explicit On
Imports System.Data.OleDb

''' <summary>
''' The program's data access. Each instance keeps one connection to the database that the global
''' dbname names when the connection is first needed (archive switching and test_structure change
''' dbname). Errors are not caught here, so they reach the caller's Catch.
''' </summary>
Public Class WDABase
    Implements IDisposable

    Private m_Connection As OleDbConnection
    Private m_Command As OleDbCommand
    Private m_Adapter As OleDbDataAdapter
    Private m_AdapterCommand As OleDbCommand
    Private m_bOpen As Boolean
    Private m_SQL As String = ""

    Public Sub New()
    End Sub

    Public Property SQL() As String
        Get
            Return m_SQL
        End Get
        Set(ByVal value As String)
            m_SQL = value
        End Set
    End Property

    Public ReadOnly Property Command() As OleDbCommand
        Get
            Return m_Command
        End Get
    End Property

    Private Function Connection() As OleDbConnection
        If m_Connection Is Nothing Then
            m_Connection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbname & ";Jet OLEDB:database Password=YOUR_DB_PASSWORD;")
        End If
        Return m_Connection
    End Function

    Public Sub OpenConnection()
        If Not m_bOpen Then
            Connection().Open()
            m_bOpen = True
        End If
    End Sub

    Public Sub CloseConnection()
        If m_bOpen Then
            m_bOpen = False
            m_Connection.Close()
        End If
    End Sub

    ' The command is bound to the connection, which may be opened before or after this call.
    Public Sub InitialiseCommand()
        m_Command = New OleDbCommand(m_SQL, Connection())
        m_Command.CommandType = CommandType.Text
    End Sub

    Public Sub InitialiseDataAdapter()
        m_Adapter = New OleDbDataAdapter(m_Command)
        m_AdapterCommand = m_Command
    End Sub

    Public Sub FillDataTable(ByVal RecordSet As DataTable)
        If m_Command Is Nothing Then InitialiseCommand()
        If m_Adapter Is Nothing OrElse m_AdapterCommand IsNot m_Command Then InitialiseDataAdapter()
        OpenConnection()
        m_Adapter.Fill(RecordSet)
    End Sub

    ' Runs the SQL as an action query, opening the connection itself.
    Public Sub ExecuteStoredProcedure()
        If m_Command Is Nothing Then InitialiseCommand()
        OpenConnection()
        m_Command.ExecuteNonQuery()
    End Sub

    Public Sub update(ByVal sSQL As String)
        m_SQL = sSQL
        InitialiseCommand()
        ExecuteStoredProcedure()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If m_Adapter IsNot Nothing Then
            m_Adapter.Dispose()
            m_Adapter = Nothing
        End If
        If m_Command IsNot Nothing Then
            m_Command.Dispose()
            m_Command = Nothing
        End If
        CloseConnection()
        If m_Connection IsNot Nothing Then
            m_Connection.Dispose()
            m_Connection = Nothing
        End If
    End Sub

    ' Runs m_SQL with the values bound to its ? marks in order.
    Private Sub run(ByVal ParamArray oValues() As Object)
        InitialiseCommand()
        For Each o As Object In oValues
            m_Command.Parameters.AddWithValue("?", o)
        Next
        OpenConnection()
        m_Command.ExecuteNonQuery()
    End Sub

    ' Writes the named columns: lRec below 0 inserts a row and returns its ID; otherwise the row
    ' whose sKey column equals oKey is updated and lRec comes back unchanged.
    Private Function write_row(ByVal sTable As String, ByVal lRec As Long, ByVal sNames As List(Of String), ByVal oValues As List(Of Object), ByVal sKey As String, ByVal oKey As Object) As Long
        If sNames.Count = 0 Then Return lRec
        If lRec < 0 Then
            m_SQL = "INSERT INTO [" & sTable & "] (" & String.Join(",", sNames.ToArray()) & ") VALUES (" & String.Join(",", Enumerable.Repeat("?", sNames.Count).ToArray()) & ")"
            run(oValues.ToArray())
            m_SQL = "Select Max([ID]) from [" & sTable & "]"
            InitialiseCommand()
            Dim dt As New DataTable
            FillDataTable(dt)
            Return CLng(Val("" & dt.Rows(0).Item(0)))
        End If
        m_SQL = "UPDATE [" & sTable & "] SET " & String.Join(" = ?,", sNames.ToArray()) & " = ? WHERE " & sKey & " = ?"
        oValues.Add(oKey)
        run(oValues.ToArray())
        Return lRec
    End Function

    ' "[A],[B]" gives A and B.
    Private Function field_names(ByVal sFields As String) As List(Of String)
        Dim lNames As New List(Of String)
        For Each s As String In Split(sFields, ",")
            s = Trim(Replace(Replace(s, "[", ""), "]", ""))
            If s <> "" Then lNames.Add(s)
        Next
        Return lNames
    End Function

    ' sDetails slot of a Students column, as frmFIStudents fills sDetails; -1 when unknown.
    Private Function student_slot(ByVal sName As String) As Integer
        Select Case LCase(sName)
            Case "first names" : Return 5
            Case "medical" : Return 48
            Case "changed data" : Return 183
            Case "experiences" : Return 184
            Case "photograph" : Return 185
            Case "nceacalc" : Return 186
            Case "cg1relat" : Return 187
            Case "cg2relat" : Return 188
            Case "doctor" : Return 189
            Case "docphone", "yr14opts" : Return 190
            Case "group" : Return 201
            Case "studentright" : Return 202
        End Select
        If sStudentfields(2) = "" Then load_student_fieldnames()
        For i As Integer = 1 To 202
            If LCase(Trim(sStudentfields(i))) = LCase(sName) Then Return i
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Writes the listed [Students] columns from sDetails ([Changed] is set to 1). lRec -999 inserts
    ''' a student and hands the new ID back, 0 updates the student whose [SMS Number] is sDetails(1),
    ''' any other value the student with that ID.
    ''' </summary>
    Public Sub save_student(ByRef lRec As Long, ByVal sFields As String)
        Dim sNames As New List(Of String)
        Dim oValues As New List(Of Object)
        For Each s As String In field_names(sFields)
            If LCase(s) = "changed" Then
                oValues.Add(1)
            ElseIf student_slot(s) >= 0 Then
                oValues.Add("" & sDetails(student_slot(s)))
            Else
                Continue For
            End If
            sNames.Add("[" & s & "]")
        Next
        If lRec = 0 Then
            write_row("Students", 0, sNames, oValues, "[SMS Number]", "" & sDetails(1))
        Else
            lRec = write_row("Students", lRec, sNames, oValues, "[ID]", lRec)
        End If
    End Sub

    Public Sub save_student_text_data(ByVal lRec As Long, ByVal sField As String, ByVal sValue As String)
        m_SQL = "UPDATE [Students] SET " & sField & " = ? WHERE [ID] = ?"
        run(sValue, lRec)
    End Sub

    ' Column iField (by position) of the student's row, "" when there is no such student.
    Public Function retrieve_student_data(ByVal lRec As Long, ByVal iField As Integer) As String
        m_SQL = "Select * from [Students] where [ID] = ?"
        InitialiseCommand()
        m_Command.Parameters.AddWithValue("?", lRec)
        Dim dt As New DataTable
        FillDataTable(dt)
        If dt.Rows.Count = 0 Then Return ""
        Return "" & dt.Rows(0).Item(iField)
    End Function

    Public Sub delete_student(ByVal lRec As Long)
        m_SQL = "DELETE FROM [Students] WHERE [ID] = ?"
        run(lRec)
    End Sub

    ''' <summary>
    ''' Writes sAppDetails to [Appointments] (slots 1-15: date, time, student, student ID, date made,
    ''' purpose, notified, before, before complete, details, after, after date, after complete, user,
    ''' class). An ID of 0 or less inserts every slot and hands the new ID back; otherwise the
    ''' listed columns, or all of them for "", are updated.
    ''' </summary>
    Public Sub save_appointment(ByRef lRec As Long, ByVal sField As String)
        Dim sCols() As String = {"", "Appointment_date", "Appointment_time", "Student", "Student_ID", "Date_made", "Purpose", "Notified", "Before", "Before_complete", "Details", "After", "After_date", "After_complete", "User", "Class"}
        Dim sNames As New List(Of String)
        Dim oValues As New List(Of Object)
        Dim lWanted As List(Of String) = field_names(sField)
        For i As Integer = 1 To 15
            If lRec <= 0 Or lWanted.Count = 0 Or lWanted.Exists(Function(s) LCase(s) = LCase(sCols(i))) Then
                Dim sv As String = "" & sAppDetails(i)
                Select Case i
                    Case 4
                        oValues.Add(CLng(Val(sv)))
                    Case 9, 13
                        oValues.Add(UCase(sv) = "TRUE" Or Val(sv) <> 0)
                    Case Else
                        oValues.Add(sv)
                End Select
                sNames.Add("[" & sCols(i) & "]")
            End If
        Next
        lRec = write_row("Appointments", If(lRec <= 0, -1, lRec), sNames, oValues, "[ID]", lRec)
    End Sub

    Public Sub delete_appointment(ByVal lRec As Long)
        m_SQL = "DELETE FROM [Appointments] WHERE [ID] = ?"
        run(lRec)
    End Sub

    ''' <summary>
    ''' Writes sDocDetails to [Documents] (slots 1-7: title, type, contents, logo, position, size,
    ''' format). An ID of 0 or less (-999) inserts every slot and hands the new ID back; otherwise
    ''' the listed columns, or all of them for "", are updated.
    ''' </summary>
    Public Sub save_document(ByRef lRec As Long, ByVal sField As String)
        Dim sCols() As String = {"", "Title", "Type", "Contents", "Logo", "Position", "Size", "Format"}
        Dim sNames As New List(Of String)
        Dim oValues As New List(Of Object)
        Dim lWanted As List(Of String) = field_names(sField)
        For i As Integer = 1 To 7
            If lRec <= 0 Or lWanted.Count = 0 Or lWanted.Exists(Function(s) LCase(s) = LCase(sCols(i))) Then
                If i = 7 Then
                    oValues.Add(CInt(Val("" & sDocDetails(i))))
                Else
                    oValues.Add("" & sDocDetails(i))
                End If
                sNames.Add("[" & sCols(i) & "]")
            End If
        Next
        lRec = write_row("Documents", If(lRec <= 0, -1, lRec), sNames, oValues, "[ID]", lRec)
    End Sub
End Class
