''' <summary>
''' Composes an appointment reminder email to a student, sends it over SMTP, and lets the user keep
''' a personal closing text for later reminders. The caller fills the public fields before the form
''' loads. Load builds the body from the date, time and purpose, then appends the closing text saved
''' for sUsername or a stock sentence. Save stores whatever follows the purpose line. Send mails the
''' body from sSchoolemail and closes the form.
''' </summary>
Public Class frmFIEmail
    Public sSchoolemail As String
    Public sStudentemail As String
    Public sProvider As String
    Public sStudentprefname As String
    Public sAppdate As String
    Public sApptime As String
    Public sPurpose As String

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()

    End Sub

    Private Sub frmFIEmail_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim sText As String
        ' The body is built only on load, so the public fields must be set before the form is
        ' shown; the user can edit rtb1 freely before sending.
        rtb1.Text = "This message is to remind you of an appointment with the Careers Advisor " & vbCr & vbCr
        rtb1.Text = rtb1.Text & "Appointment date : " & sAppdate & vbCr & vbCr
        rtb1.Text = rtb1.Text & "Appointment time : " & sApptime & vbCr & vbCr
        rtb1.Text = rtb1.Text & "Purpose : " & sPurpose & vbCr & vbCr
        ' Closing text is stored per user under "Email message " plus the user name, the same key
        ' that cmdSave_Click writes.
        sText = get_default("Email message " & sUsername)
        If sText = "" Then
            rtb1.Text = rtb1.Text & "Please let me know if you have any difficulty in keeping this appointment." & vbCr & vbCr
        Else
            rtb1.Text = rtb1.Text & sText
        End If

    End Sub

    Private Sub cmdSend_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSend.Click
        ' sProvider is the SMTP host and port 25 is fixed; no credentials or encryption are set
        ' here.
        Dim mySmtpClient As New System.Net.Mail.SmtpClient(sProvider, 25)
        mySmtpClient.Host = sProvider
        Dim myMessage As System.Net.Mail.MailMessage = Nothing

        Try
            ' add from,to mailaddresses
            Dim myFrom As New System.Net.Mail.MailAddress(sSchoolemail, sSitename)
            Dim myTo As New System.Net.Mail.MailAddress(sStudentemail, sStudentprefname)

            ' construct the message
            myMessage = New System.Net.Mail.MailMessage(sSchoolemail, sStudentemail)
            myMessage.Body = rtb1.Text
            myMessage.Subject = "Appointment message from " & sUsername
            ' From is replaced by an address that carries sSitename as its display name, so the
            ' recipient sees that name.
            myMessage.From = myFrom

            ' send the message
            mySmtpClient.Send(myMessage)
        Catch
            ' A failure, a malformed address included, only shows a message, and the form closes
            ' either way.
            MsgBox("For some reason the email failed to be sent") 'notify user
        Finally
            If myMessage IsNot Nothing Then myMessage.Dispose()
            mySmtpClient.Dispose()
        End Try

        Me.Close()

    End Sub

    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
        Dim sText As String
        Dim sDate As String
        Dim pPtr As String

        sText = rtb1.Text
        sDate = "Purpose : " & sPurpose
        ' InStr is one-based, and the length taken skips the purpose line plus the two line-break
        ' characters after it. Example: the purpose line is at position 1 with length 11 and is
        ' followed by two breaks and "Bye", so 16 - 1 - 11 - 1 leaves 3 characters, which gives
        ' "Bye".
        pPtr = InStr(sText, sDate)
        ' If the purpose line has been edited out of the text, nothing is saved.
        If pPtr > 0 Then
            sText = sRight(sText, Len(sText) - pPtr - Len(sDate) - 1)
            save_default("Email message " & sUsername, sText)

        End If

    End Sub
End Class
