' Lets the user write a plain-text email, optionally with one attached file, and send it over SMTP
' port 25 to a main recipient and to each address in the BCC box. On load the form reads the
' provider host and sender address from stored defaults and closes if either is blank, then fills
' the recipient combo from a pipe-delimited list of earlier addresses. Sending saves that list
' back, checks the inputs, sends the main message, then sends a separate copy to each BCC address
' with the same SMTP client and sender. One error flag decides whether a success message appears
' before the form closes.
Option Strict Off
Option Explicit On
Imports System.Net.Mail
Public Class frmFISendemail
    ''' <summary>
    ''' SMTP host read in the Load handler and used by cmdSend_Click to build the client.
    ''' </summary>
    Dim sProvider As String
    Dim sSchoolemail As String
    Private Sub cmdSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSend.Click
        Dim bError As Boolean
        Dim iCount As Integer
        Dim iPosn As Integer
        Dim sTo As String
        Dim sEmail As String = ""
        Dim iCount1 As Integer = 0
        Dim sAddressSeparator, sEmailAddresses As String
        Dim mailMessage As System.Net.Mail.MailMessage
        Dim mailAddressFrom As System.Net.Mail.MailAddress
        Dim mailClient As System.Net.Mail.SmtpClient
        Dim mailAttachment As System.Net.Mail.Attachment
        ''--- Check to see if the email address is in the list of mailto addresses, and if not
        ''--- add it
        For iCount = iCount1 To cmbMailto.Items.Count - 1
            sEmail = sEmail & cmbMailto.Items(iCount).ToString & "|"
        Next
        ' Wrapping both sides in pipes matches whole entries only: with list "a@x|b@x|" and text
        ' "b@x" the search finds "|b@x|", while text "x" finds nothing and would be added.
        If cmbMailto.Text <> "" AndAlso InStr("|" & sEmail, "|" & cmbMailto.Text & "|") = 0 Then
            sEmail = sEmail & cmbMailto.Text & "|"
        End If
        ' The list is saved before validation, so a typed address is remembered even if the send
        ' is then refused.
        save_default("Mail_to_addresses", sEmail)
        ''--- Some checking validations
        If sLeft(sSitename, 22) = "Selbetor Demonstration" Then
            MsgBox("You may not send emails from the demonstration version" & Chr(13) _
                & "Contact Selbetor Software for further information")
            Exit Sub
        End If
        If txtMessage.Text = "" Then
            MsgBox("No message specified")
            Exit Sub
        End If
        If cmbMailto.Text = "" Then
            MsgBox("No 'To' address specified")
            Exit Sub
        End If
        If txtSubject.Text = "" Then
            MsgBox("No subject specified")
            Exit Sub
        End If
        ''--- Define the mailClient, which points to the provider
        mailClient = New SmtpClient(sProvider, 25)
        mailClient.Host = sProvider

        ''--- Define from address
        mailAddressFrom = New MailAddress(sSchoolemail, sSitename)

        ''--- Define the message
        bError = False
        Try
            mailMessage = New System.Net.Mail.MailMessage(sSchoolemail, cmbMailto.Text)
            mailMessage.Body = txtMessage.Text
            mailMessage.Subject = txtSubject.Text
            ''--- Add the attachment if one is defined
            If txtAttachment.Text <> "" Then
                mailAttachment = New Attachment(txtAttachment.Text)
                mailMessage.Attachments.Add(mailAttachment)
            End If
            mailMessage.From = mailAddressFrom

            ''--- Send the email
            mailClient.Send(mailMessage)
        Catch
            MsgBox("For some reason the email failed to be sent")
            bError = True
        End Try

        ' Disposing releases the message and any attachment's file whether or not Send succeeded.
        If mailMessage IsNot Nothing Then mailMessage.Dispose()

        ''--- Check if there were any email addresses in the BCC list
        If txtBcc.Text <> "" Then
            sEmailAddresses = txtBcc.Text
            ' A semicolon anywhere makes it the separator; otherwise commas are used, so a mixed
            ' list is split only on semicolons.
            If InStr(sEmailAddresses, ";") > 0 Then
                sAddressSeparator = ";"
            Else
                sAddressSeparator = ","
            End If
            ' A trailing separator lets the loop also take the last address: "a@x,b@x" becomes
            ' "a@x,b@x," and yields a@x, then b@x.
            If sRight(sEmailAddresses, 1) <> sAddressSeparator Then
                sEmailAddresses = sEmailAddresses & sAddressSeparator
            End If


            iPosn = InStr(sEmailAddresses, sAddressSeparator)

            While iPosn > 0
                sTo = sLeft(sEmailAddresses, iPosn - 1)
                sEmailAddresses = sRight(sEmailAddresses, Len(sEmailAddresses) - iPosn)
                ' Empty entries, as from doubled separators, are skipped.
                If sTo <> "" Then
                    Try
                        ' Each BCC address gets its own message with only that address as
                        ' recipient, so no copy shows the other addresses.
                        mailMessage = New System.Net.Mail.MailMessage(sSchoolemail, sTo)

                        mailMessage.Body = txtMessage.Text
                        mailMessage.Subject = txtSubject.Text
                        If txtAttachment.Text <> "" Then
                            mailAttachment = New Attachment(txtAttachment.Text)
                            mailMessage.Attachments.Add(mailAttachment)
                        End If
                        mailMessage.From = mailAddressFrom


                        ' This flag is kept across recipients, so the final "Email sent" only
                        ' appears when every send succeeded.
                        mailClient.Send(mailMessage)
                    Catch
                        MsgBox("For some reason the email failed to be sent")
                        bError = True
                    End Try

                    If mailMessage IsNot Nothing Then mailMessage.Dispose()
                End If
                iPosn = InStr(sEmailAddresses, sAddressSeparator)

            End While
        End If

        mailClient.Dispose()

        ' The flag stays set if the main send or any BCC send failed.
        If bError = False Then
            MsgBox("Email sent")
        End If
        ' The form closes whether or not any send failed.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub frmFISendemail_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ''--- Check to see if the school has got email details specified
        sProvider = get_default("Provider")
        If sProvider = "" Then
            MsgBox("You have not yet specified your school's email provider" & Chr(13) _
                    & "This can be done via Configuration / Sending emails")
            Me.Close()
            ' Exit Sub after Close keeps the address list from loading on a form that is closing.
            Exit Sub
        End If
        sSchoolemail = get_default("School email address")
        If sSchoolemail = "" Then
            MsgBox("You have not yet specified your school's email address" & Chr(13) _
                    & "This can be done via Configuration / Sending emails")
            Me.Close()
            Exit Sub
        End If

        ''--- Get the default 'to' screens
        load_mailto_addresses()
    End Sub

    ''' <summary>
    ''' Clicking the box opens the file dialog; the text changes only when the dialog leaves a
    ''' non-empty file name.
    ''' </summary>
    Private Sub txtAttachment_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAttachment.Click
        sfd1.CheckFileExists = False
        sfd1.ShowDialog()
        If sfd1.FileName <> "" Then
            txtAttachment.Text = sfd1.FileName
        End If
    End Sub

    ''' <summary>
    ''' Entering the box by keyboard opens the same dialog as a click.
    ''' </summary>
    Private Sub txtAttachment_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAttachment.Enter
        sfd1.CheckFileExists = False
        sfd1.ShowDialog()
        If sfd1.FileName <> "" Then
            txtAttachment.Text = sfd1.FileName
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the combo items from the stored pipe-delimited list, adding the current text if it
    ''' is not already a whole entry; "a@x|b@x|" gives items a@x and b@x, and any text after the
    ''' last pipe is dropped.
    ''' </summary>
    Private Sub load_mailto_addresses()
        Dim sText As String
        Dim iPosn As Integer
        Dim sEmail As String
        ''--- Get the default whom screens
        sText = cmbMailto.Text
        sEmail = get_default("Mail_to_addresses")
        If sText <> "" AndAlso InStr("|" & sEmail, "|" & sText & "|") = 0 Then
            sEmail = sEmail & sText & "|"
        End If
        With cmbMailto
            .Items.Clear()
            iPosn = InStr(sEmail, "|")
            While iPosn > 0
                .Items.Add(sLeft(sEmail, iPosn - 1))
                sEmail = sRight(sEmail, Len(sEmail) - iPosn)
                iPosn = InStr(sEmail, "|")
            End While
        End With
        ' The text typed before the items were cleared is put back.
        cmbMailto.Text = sText
    End Sub

    Private Sub Label6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label6.Click

    End Sub
End Class
