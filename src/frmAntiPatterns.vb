''' <summary>
''' A Windows form whose buttons each compose a mail or text message, show it in a message box and
''' record progress in the txtLog text box. The first two handlers build the text inline with
''' String.Format and write to the log themselves. The later handlers route through helper methods
''' that either format the message locally or hand it to BadEmailClass, GoodEmailClass, GodClass or
''' SmsClass, passing LogMessage as a callback. Permission checks come from GodClass or
''' UserSettings. Each send handler catches any exception and turns it into an error dialog plus a
''' log line.
''' </summary>
Public Class frmAntiPatterns

  Private Sub btnSendTestEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendTestEmail.Click
    Try
      ' Every {0} is filled with Environment.NewLine on the next line, so the dialog shows the To
      ' line, one blank line, then the body.
      Dim message As String = "To: recipient@billing.example{0}{0}This is a test email!"
      MessageBox.Show(String.Format(message, Environment.NewLine), "Test", MessageBoxButtons.OK, MessageBoxIcon.Information)
      ' This line is reached only after the dialog closes; if an earlier step throws, the Catch
      ' logs the exception text instead.
      txtLog.Text &= "-- Email was sent." & Environment.NewLine
    Catch ex As Exception
      MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
      txtLog.Text &= "-- " & ex.Message & Environment.NewLine
    End Try
  End Sub

  Private Sub btnSendTestEmailWithAttachment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendTestEmailWithAttachment.Click
    Try
      ' The attachment is appended before formatting, so it must hold no braces.
      Dim message As String = "To: recipient@billing.example{0}{0}Attachment: "
      Dim attachment As String = "C:\Reports\TestAttachment.txt"
      message &= attachment
      ' The path goes in as a Format argument here, so braces in it would do no harm in this log
      ' line, unlike in message.
      txtLog.Text &= String.Format("--The attachment {0} has been added to the email.{1}", attachment, Environment.NewLine)
      ' These placeholders are appended after the path, so the single Format call below replaces
      ' every {0}: To line, blank line, Attachment line, blank line, body.
      message &= "{0}{0}This is a test email with Attachment!"
      MessageBox.Show(String.Format(message, Environment.NewLine), "Test with Attachment", MessageBoxButtons.OK, MessageBoxIcon.Information)
      ' This handler's log prefix has no space, unlike the first handler and LogMessage, which
      ' both use "-- ".
      txtLog.Text &= "--Email was sent." & Environment.NewLine
    Catch ex As Exception
      MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
      txtLog.Text &= "--" & ex.Message & Environment.NewLine
    End Try
  End Sub


  Private Sub btnSendTestEmail2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSendTestEmail2.Click
    Try
      ' The dialog text matches the first handler, but formatting and logging happen inside
      ' SendSimpleMail.
      SendSimpleMail("Test", "This is a test email!", "recipient@billing.example")
    Catch ex As Exception
      MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
      LogMessage(ex.Message)
    End Try
  End Sub

  Private Sub btnSendTestEmailWithAttachment2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSendTestEmailWithAttachment2.Click
    Try
      SendMailWithAttachment("Test", "This is a test email!", "recipient@billing.example", "C:\Reports\TestAttachment.txt")
    Catch ex As Exception
      MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
      LogMessage(ex.Message)
    End Try
  End Sub

  ''' <summary>
  ''' Index 0 is the line break, 1 the address and 2 the body. For example, subject Test and body Hi
  ''' give a dialog captioned Test showing the To line, a blank line and Hi. The log entry is
  ''' written only after the dialog closes.
  ''' </summary>
  Private Sub SendSimpleMail(ByVal subject As String, ByVal message As String, ByVal email As String)
    Dim msg As String = "To: {1}{0}{0}{2}"
    MessageBox.Show(String.Format(msg, Environment.NewLine, email, message), subject, MessageBoxButtons.OK, MessageBoxIcon.Information)
    LogMessage("Email was sent.")
  End Sub

  Private Sub SendMailWithAttachment(ByVal subject As String, ByVal message As String, ByVal email As String, ByVal attachment As String)
    ' The email, attachment path and body go in as arguments, and their text is not parsed.
    Dim msg As String = "To: {1}{0}{0}Attachment: {3}"
    ' This is logged before the dialog is shown, so the log reads attachment added, then email
    ' sent.
    LogMessage(String.Format("The attachment {0} has been added to the email.", attachment))
    ' Index 2, the body, appears only in this appended part, while index 3 fills the Attachment
    ' line; all four arguments go into one Format call.
    msg &= "{0}{0}{2}"
    MessageBox.Show(String.Format(msg, Environment.NewLine, email, message, attachment), subject, MessageBoxButtons.OK, MessageBoxIcon.Information)
    LogMessage("Email was sent.")
  End Sub

#Region "Object Orgy"

  Private Sub btnSendInvoiceBad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendInvoiceBad.Click
    Try
      Dim content As String = "Dear Customer,{0}Please, PAY UP!!!{0}Regards,{0}Your Supplier"
      ' No object is created here. The attachment goes through members reached on the
      ' BadEmailClass name itself, the same ones the reminder handler uses, rather than a new
      ' object per click.
      BadEmailClass.AddAttachment("C:\Reports\Invoice.rpt", AddressOf LogMessage)
      BadEmailClass.SendMail("Invoice", String.Format(content, Environment.NewLine), "recipient@billing.example", AddressOf LogMessage)
    Catch exc As Exception
      MessageBox.Show(exc.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
      LogMessage(exc.Message)
    End Try
  End Sub

  Private Sub btnSendReminderBad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendReminderBad.Click
    Try
      Dim content As String = "Dear Customer,{0}You still have not shown us the money!{0}Regards,{0}Your Supplier"
      ' This adds straight to the Attachments collection, so AddAttachment and its LogMessage
      ' callback are not involved for this file.
      BadEmailClass.Attachments.Add("C:\Reports\Reminder.rpt")
      BadEmailClass.SendMail("Reminder", String.Format(content, Environment.NewLine), "recipient@billing.example", AddressOf LogMessage)
    Catch exc As Exception
      MessageBox.Show(exc.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
      LogMessage(exc.Message)
    End Try
  End Sub

  Private Sub btnSendInvoiceGood_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSendInvoiceGood.Click
    Try
      ' The body is formatted once up front and passed whole; the helper overload below builds its
      ' own email object.
      Dim content As String = String.Format("Dear Customer,{0}Please, PAY UP!!!{0}Regards,{0}Your Supplier", Environment.NewLine)
      SendMail("Invoice", content, "recipient@billing.example", "C:\Reports\Invoice.rpt")
    Catch exc As Exception
      MessageBox.Show(exc.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
      LogMessage(exc.Message)
    End Try
  End Sub

  Private Sub btnSendReminderGood_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSendReminderGood.Click
    Try
      Dim content As String = String.Format("Dear Customer,{0}You still have not shown us the money!{0}Regards,{0}Your Supplier", Environment.NewLine)
      SendMail("Reminder", content, "recipient@billing.example", "C:\Reports\Reminder.rpt")
    Catch exc As Exception
      MessageBox.Show(exc.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
      LogMessage(exc.Message)
    End Try
  End Sub

  Private Sub btnSendFunnyJokes_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSendFunnyJokes.Click
    Try
      ' Three file names fill the ParamArray, so the loop in SendMail calls AddAttachment three
      ' times, in this order, before sending.
      SendMail("Funny!", "Some funny stuff!!!", "buddy@mail.example", "funnypic1.jpg", "funnypic2.jpg", "funnyvid.mov")
    Catch exc As Exception
      MessageBox.Show(exc.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
      LogMessage(exc.Message)
    End Try
  End Sub

  Private Sub SendMail(ByVal subject As String, ByVal message As String, ByVal emailAddress As String)
    ' Passing Nothing picks the ParamArray overload with attachments set to Nothing rather than an
    ' empty array, which is why that overload tests for Nothing before looping.
    SendMail(subject, message, emailAddress, Nothing)
  End Sub

  ''' <summary>
  ''' A new GoodEmailClass is built on every call, so attachments are added to this call's own
  ''' instance, in contrast to the BadEmailClass handlers above.
  ''' </summary>
  Private Sub SendMail(ByVal subject As String, ByVal message As String, ByVal emailAddress As String, ByVal ParamArray attachments() As String)
    ' Create the Email
    Dim email As New GoodEmailClass()
    ' Add the attachments
    If attachments IsNot Nothing Then
      For Each attachment As String In attachments
        email.AddAttachment(attachment, AddressOf LogMessage)
      Next
    End If
    ' Send the email
    email.SendMail(subject, message, emailAddress, AddressOf LogMessage)
  End Sub

#End Region

#Region "God Object"

  Private Sub btnSendGodMail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendGodMail.Click
    Try
      Dim message As String = "The mail will arrive just like our mail in the GoodMailClass."
      SendGodMail("God Object", message, "buddy@mail.example")
    Catch exc As Exception
      MessageBox.Show(exc.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
      LogMessage(exc.Message)
    End Try
  End Sub

  Private Sub btnSendGodSms_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendGodSms.Click
    Try
      SendGodSms("0612345678", "This is a text message!")
    Catch exc As Exception
      MessageBox.Show(exc.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
      LogMessage(exc.Message)
    End Try
  End Sub

  Private Sub SendGodMail(ByVal subject As String, ByVal message As String, ByVal emailAddress As String)
    SendGodMail(subject, message, emailAddress, Nothing)
  End Sub

  Private Sub SendGodMail(ByVal subject As String, ByVal message As String, ByVal emailAddress As String, ByVal ParamArray attachments() As String)
    ' The instance is created before the permission check, and that check reads CanSendEmail
    ' through the type name rather than through god.
    Dim god As New GodClass()
    If GodClass.CanSendEmail Then
      ' Add the attachments
      If attachments IsNot Nothing Then
        For Each attachment As String In attachments
          god.AddAttachment(attachment, AddressOf LogMessage)
        Next
      End If
      ' Send the email
      god.SendMail(subject, message, emailAddress, AddressOf LogMessage)
    Else
      ' A denial is reported here and the method returns normally, so the caller's Catch does not
      ' run.
      MessageBox.Show("You are not allowed to send an email.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
      LogMessage("Email was denied.")
    End If
  End Sub

  Private Sub SendGodSms(ByVal phoneNumber As String, ByVal message As String)
    If GodClass.CanSendSms Then
      ' SMS goes through a shared member, while mail above needs an instance.
      GodClass.SendSms(phoneNumber, message, AddressOf LogMessage)
    Else
      ' As with mail, a denied SMS ends in a dialog and a log line, not an exception.
      MessageBox.Show("You are not allowed to send an sms.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
      LogMessage("SMS was denied.")
    End If
  End Sub

#End Region

#Region "Multiple Classes"

  Private Sub SendMultipleClassesMail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendMultipleClassesMail.Click
    Try
      Dim message As String = "This really is our final email!"
      ' We no longer have an alternative now that we have to control *who* is sending an email.
      SendAuthorizedMail("Final email", message, "buddy@mail.example")
    Catch exc As Exception
      MessageBox.Show(exc.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
      LogMessage(exc.Message)
    End Try
  End Sub
  Private Sub btnSendMultipleClassesSms_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendMultipleClassesSms.Click
    Try
      SendSms("0612345678", "This is a final text message!")
    Catch exc As Exception
      MessageBox.Show(exc.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
      LogMessage(exc.Message)
    End Try
  End Sub

  Private Sub btnWrongNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrongNumber.Click
    Try
      ' This number differs from the other SMS handler's by a letter. Whether it is rejected is up
      ' to SmsClass, and any exception it throws ends in the Catch below.
      SendSms("06123a5678", "This is not a valid telephone number!")
    Catch exc As Exception
      MessageBox.Show(exc.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
      LogMessage(exc.Message)
    End Try
  End Sub

  Private Sub SendAuthorizedMail(ByVal subject As String, ByVal message As String, ByVal emailAddress As String)
    SendAuthorizedMail(subject, message, emailAddress, Nothing)
  End Sub

  Private Sub SendAuthorizedMail(ByVal subject As String, ByVal message As String, ByVal emailAddress As String, ByVal ParamArray attachments() As String)
    ' Unlike SendGodMail, permission comes from UserSettings and is checked before any email
    ' object is created, so a denied request builds nothing.
    If UserSettings.CanSendEmail Then
      Dim email As New GoodEmailClass()
      ' Add the attachments
      If attachments IsNot Nothing Then
        For Each attachment As String In attachments
          email.AddAttachment(attachment, AddressOf LogMessage)
        Next
      End If
      ' Send the email
      email.SendMail(subject, message, emailAddress, AddressOf LogMessage)
    Else
      MessageBox.Show("You are not allowed to send an email.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
      LogMessage("Email was denied.")
    End If
  End Sub

  Private Sub SendSms(ByVal phoneNumber As String, ByVal message As String)
    ' The same permission pattern as SendAuthorizedMail: only an allowed request reaches SmsClass,
    ' with LogMessage as its callback.
    If UserSettings.CanSendSms Then
      SmsClass.SendSms(phoneNumber, message, AddressOf LogMessage)
    Else
      MessageBox.Show("You are not allowed to send an sms.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
      LogMessage("SMS was denied.")
    End If
  End Sub

#End Region

  Private Sub LogMessage(ByVal message As String)
    ' Each call reassigns txtLog.Text with the new entry appended, so every entry ends in a
    ' newline and appears below the previous one.
    txtLog.Text &= "-- " + message + Environment.NewLine
  End Sub

  Private Sub btnClearLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearLog.Click
    ' Only the text box is cleared; no sending state held by the helper classes is reset here.
    txtLog.Text = String.Empty
  End Sub

End Class
