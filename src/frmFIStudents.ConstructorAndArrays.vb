Partial Public Class frmFIStudents
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

#End Region

    ''' <summary>
    ''' VB array bounds are inclusive, so this holds 3 rows by 51 columns: the first index picks the
    ''' role, the second the field slot from 0 to 50.
    ''' </summary>
    Dim sSensitive(2, 50) As String   ' a = 0 holds value to decrypt; a = 1 holds to where; a = 2 holds its original value.  The reason for the third entry is that the field may get changed back to its original value.
    ''' <summary>
    ''' Holds 401 entries of 3 columns each. The entry is the first index here, the reverse of the
    ''' layout in sSensitive.
    ''' </summary>
    Dim sLinks(400, 2) As String
    ' the array is used to hold values to locate a student.  If a value is present then there is a select done and the value is determined from the result set.  The select value could vary.

    Private Sub frmFIStudents_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Menu Then
            ' e.Handled is left unset, so the key still reaches any other handler after the beep.
            Beep()
        End If
    End Sub
End Class
