''' <summary>
''' Each test drives a freshly shown frmAntiPatterns through Ui.Click and checks the message box the
''' click showed, the log text at that moment and the lines it appended to txtLog. Sends that can
''' fail go through ClickUntilSentAndFailed, which repeats a click until both outcomes have been
''' checked, and AssertSentOrFailed supplies those checks for jobs whose failure shows an error box.
''' BadEmailClass.Attachments and the GodClass and UserSettings permission flags are shared, so
''' tests that depend on them set them first or restore them in a Finally block.
''' </summary>
Public Class frmAntiPatternsTests
    Implements IDisposable

    ''' <summary>
    ''' Expected texts are built with Environment.NewLine, so they match only if the code under test
    ''' ends its lines the same way.
    ''' </summary>
    Private Shared ReadOnly NL As String = Environment.NewLine
    ''' <summary>
    ''' The log line that an invoice click adds for its attachment, used by both the bad and the
    ''' good invoice tests.
    ''' </summary>
    Private Shared ReadOnly InvoiceAdded As String = "-- The attachment C:\Reports\Invoice.rpt has been added to the email." & NL
    ''' <summary>
    ''' xUnit makes a new instance for each test, so every test gets its own window with an empty
    ''' log.
    ''' </summary>
    Private ReadOnly form As New frmAntiPatterns()

    Public Sub New()
        ' Shown before any click, so the buttons that Ui.Click presses sit on a visible window.
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Disposing takes this window out of Application.OpenForms, which StartTests expects to
        ' hold only the form that Main opens.
        form.Dispose()
    End Sub

    ''' <summary>
    ''' Sends fail at random, one in four: clicks until check has called one click "sent" and another "failed", at
    ''' most 60 times. check gets the click's message box, if any, and the lines that the click added to the log.
    ''' </summary>
    Private Sub ClickUntilSentAndFailed(button As Button, check As Func(Of ShownBox, String, String))
        Dim seen As New HashSet(Of String)
        For clicks = 1 To 60
            ' Taking the log first lets Substring(before.Length) return only what this click
            ' appended; this works only while the log only grows.
            Dim before = form.txtLog.Text
            ' At most one box per click is expected: Nothing means the job only logged, and two
            ' boxes make SingleOrDefault throw.
            Dim box = Ui.Click(form, button).SingleOrDefault()
            ' Any label other than "sent" or "failed", such as "first sent", counts towards
            ' neither outcome.
            seen.Add(check(box, form.txtLog.Text.Substring(before.Length)))
            ' Clicks returning sent, sent, failed stop at the third click.
            If seen.Contains("sent") AndAlso seen.Contains("failed") Then Return
        Next
        ' After 60 clicks with one outcome missing, the message names what was seen, for example
        ' "60 clicks saw only sent".
        Assert.Fail("60 clicks saw only " & String.Join(", ", seen))
    End Sub

    ''' <summary>
    ''' For the jobs that send through GoodEmailClass or GodClass: a sent mail shows a box with the caption whose text
    ''' holds text, and logs the attachments and "-- Email was sent."; a failed one shows an error box, and logs the
    ''' attachments and the error.
    ''' </summary>
    Private Sub AssertSentOrFailed(button As Button, caption As String, text As String, Optional attached As String = "")
        ' The exact text both of the error box and, after "-- ", of the log line that a failed
        ' send gives.
        Const NoConnection = "The email could not be send because no internet connection was found."
        ClickUntilSentAndFailed(button,
            Function(box, added)
                ' An error box is recognised by the window's own caption; every other box is
                ' checked as a sent mail.
                If box.Caption = form.Text Then
                    Assert.Equal(NoConnection, box.Text)
                    ' Attachments are logged before the error, so the appended text starts with
                    ' them.
                    Assert.Equal(attached & "-- " & NoConnection & NL, added)
                    Return "failed"
                End If
                Assert.Equal(caption, box.Caption)
                ' Contains, not Equal, so callers can pass only the part of the body they check.
                Assert.Contains(text, box.Text)
                Assert.Equal(attached & "-- Email was sent." & NL, added)
                Return "sent"
            End Function)
    End Sub

    <Fact>
    Public Sub MagicPushbuttonSendsTheTestEmail()
        ' Assert.Single fails when the click showed no box or several, and otherwise returns the
        ' one box.
        Dim box = Assert.Single(Ui.Click(form, form.btnSendTestEmail))
        Assert.Equal("Test", box.Caption)
        Assert.Equal("To: recipient@billing.example" & NL & NL & "This is a test email!", box.Text)
        ' The log is compared whole because the fresh window's log starts empty.
        Assert.Equal("-- Email was sent." & NL, form.txtLog.Text)
    End Sub

    <Fact>
    Public Sub CopyPasteLogsTheAttachmentBeforeTheBox()
        Dim box = Assert.Single(Ui.Click(form, form.btnSendTestEmailWithAttachment))
        ' box.Log is the log while the box was open, so the attachment line is written before the
        ' box appears; this job writes no space after the dashes.
        Assert.Equal("--The attachment C:\Reports\TestAttachment.txt has been added to the email." & NL, box.Log)
        Assert.Equal("Test with Attachment", box.Caption)
        Assert.Equal("To: recipient@billing.example" & NL & NL & "Attachment: C:\Reports\TestAttachment.txt" & NL & NL & "This is a test email with Attachment!", box.Text)
        ' The sent line follows the line already there while the box was open, so it is added only
        ' after the box was shown.
        Assert.Equal(box.Log & "--Email was sent." & NL, form.txtLog.Text)
    End Sub

    <Fact>
    Public Sub AbstractionsSendsTheSimpleMail()
        Dim box = Assert.Single(Ui.Click(form, form.btnSendTestEmail2))
        Assert.Equal("Test", box.Caption)
        Assert.Equal("To: recipient@billing.example" & NL & NL & "This is a test email!", box.Text)
        Assert.Equal("-- Email was sent." & NL, form.txtLog.Text)
    End Sub

    <Fact>
    Public Sub AbstractionsLogsTheAttachmentBeforeTheBox()
        Dim box = Assert.Single(Ui.Click(form, form.btnSendTestEmailWithAttachment2))
        Assert.Equal("-- The attachment C:\Reports\TestAttachment.txt has been added to the email." & NL, box.Log)
        Assert.Equal("Test", box.Caption)
        Assert.Equal("To: recipient@billing.example" & NL & NL & "Attachment: C:\Reports\TestAttachment.txt" & NL & NL & "This is a test email!", box.Text)
        Assert.Equal(box.Log & "-- Email was sent." & NL, form.txtLog.Text)
    End Sub

    <Fact>
    Public Sub BadInvoiceSharesAttachmentsAndOnlyLogsItsErrors()
        ' The list is shared and outlives each test, so it is emptied and the count of invoice
        ' lines starts at zero.
        BadEmailClass.Attachments.Clear()
        ' Every click counts, failed or not, because each adds one more Invoice.rpt to the kept
        ' list: a failure on click 1 and a success on click 2 show the file twice.
        Dim sends = 0
        ClickUntilSentAndFailed(form.btnSendInvoiceBad,
            Function(box, added)
                sends += 1
                ' A failed bad send shows no box and logs only the generic error after its
                ' attachment line.
                If box Is Nothing Then
                    Assert.Equal(InvoiceAdded & "-- An Error has occurred" & NL, added)
                    Return "failed"
                End If
                Assert.Equal("Invoice", box.Caption)
                Assert.Contains("Attachments:" & NL & String.Concat(Enumerable.Repeat("C:\Reports\Invoice.rpt" & NL, sends)) & NL & "Dear Customer,", box.Text)
                Assert.Equal(InvoiceAdded & "-- Email was sent." & NL, added)
                ' The first success is labelled "first sent", so the loop ends only on a later
                ' success, when the body lists the file at least twice.
                Return If(sends > 1, "sent", "first sent")
            End Function)
    End Sub

    <Fact>
    Public Sub BadReminderAddsItsAttachmentUnloggedAfterTheOthers()
        BadEmailClass.Attachments.Clear()
        ' Stands in for an earlier invoice click, so the reminder's own attachment must come after
        ' it.
        BadEmailClass.Attachments.Add("C:\Reports\Invoice.rpt")
        ClickUntilSentAndFailed(form.btnSendReminderBad,
            Function(box, added)
                If box Is Nothing Then
                    ' The reminder adds its attachment without a log line, so a failure appends
                    ' only the error.
                    Assert.Equal("-- An Error has occurred" & NL, added)
                    Return "failed"
                End If
                Assert.Equal("Reminder", box.Caption)
                ' Entries already in the shared list are listed before the reminder's own file.
                Assert.Contains("Attachments:" & NL & "C:\Reports\Invoice.rpt" & NL & "C:\Reports\Reminder.rpt" & NL, box.Text)
                Assert.Equal("-- Email was sent." & NL, added)
                Return "sent"
            End Function)
    End Sub

    <Fact>
    Public Sub GoodInvoiceSendsOnlyItsOwnAttachment()
        ' Exactly one attachment line on every click: unlike the bad invoice, nothing piles up
        ' across clicks.
        AssertSentOrFailed(form.btnSendInvoiceGood, "Invoice", "Attachments:" & NL & "C:\Reports\Invoice.rpt" & NL & NL & "Dear Customer,", InvoiceAdded)
    End Sub

    <Fact>
    Public Sub GoodReminderSendsOnlyItsOwnAttachment()
        AssertSentOrFailed(form.btnSendReminderGood, "Reminder", "Attachments:" & NL & "C:\Reports\Reminder.rpt" & NL & NL & "Dear Customer,",
                           "-- The attachment C:\Reports\Reminder.rpt has been added to the email." & NL)
    End Sub

    <Fact>
    Public Sub FunnyJokesAttachesThreeFilesInOrder()
        ' The three files are logged, and listed in the body, in the order they were added.
        AssertSentOrFailed(form.btnSendFunnyJokes, "Funny!",
                           "To: buddy@mail.example" & NL & NL & "Attachments:" & NL & "funnypic1.jpg" & NL & "funnypic2.jpg" & NL & "funnyvid.mov" & NL & NL & "Some funny stuff!!!",
                           String.Concat({"funnypic1.jpg", "funnypic2.jpg", "funnyvid.mov"}.Select(Function(file) "-- The attachment " & file & " has been added to the email." & NL)))
    End Sub

    <Fact>
    Public Sub GodObjectSendsMail()
        ' No attachment is passed, so a sent mail appends only the sent line.
        AssertSentOrFailed(form.btnSendGodMail, "God Object", "To: buddy@mail.example" & NL & NL & "The mail will arrive just like our mail in the GoodMailClass.")
    End Sub

    <Fact>
    Public Sub GodObjectSendsSms()
        Dim box = Assert.Single(Ui.Click(form, form.btnSendGodSms))
        ' The SMS box is captioned with the number and holds only the message; an SMS is sent on
        ' the first click, so no retries.
        Assert.Equal("0612345678", box.Caption)
        Assert.Equal("This is a text message!", box.Text)
        Assert.Equal("-- SMS was sent." & NL, form.txtLog.Text)
    End Sub

    <Fact>
    Public Sub MultipleClassesSendMail()
        AssertSentOrFailed(form.SendMultipleClassesMail, "Final email", "To: buddy@mail.example" & NL & NL & "This really is our final email!")
    End Sub

    <Fact>
    Public Sub MultipleClassesSendSms()
        Dim box = Assert.Single(Ui.Click(form, form.btnSendMultipleClassesSms))
        Assert.Equal("0612345678", box.Caption)
        Assert.Equal("This is a final text message!", box.Text)
        Assert.Equal("-- SMS was sent." & NL, form.txtLog.Text)
    End Sub

    <Fact>
    Public Sub MultipleClassesRefuseAWrongNumber()
        Dim box = Assert.Single(Ui.Click(form, form.btnWrongNumber))
        ' A refused number shows an error box with the window's caption, and the same text is
        ' logged after "-- ".
        Assert.Equal(form.Text, box.Caption)
        Assert.Equal("06123a5678 is not recognized as a valid telephone number.", box.Text)
        Assert.Equal("-- 06123a5678 is not recognized as a valid telephone number." & NL, form.txtLog.Text)
    End Sub

    <Fact>
    Public Sub ClearLogEmptiesTheLog()
        ' Puts a line in the log so that clearing has something to remove; clearing shows no box.
        Ui.Click(form, form.btnSendGodSms)
        Assert.Empty(Ui.Click(form, form.btnClearLog))
        Assert.Equal("", form.txtLog.Text)
    End Sub

    <Fact>
    Public Sub BracesInAMailAreShownAsGiven()
        ' Each text holds braces that String.Format would take as placeholders or reject, so the
        ' asserts show the texts reach the box unchanged.
        Const Address = "{me}@mail.example", Attachment = "C:\{1}.txt", Message = "Hello {0} }{"
        Dim logged As New List(Of String)
        ' The two instances hold their own attachments; BadEmailClass is used through shared
        ' members, so its list is emptied before its one attachment goes in.
        Dim good As New GoodEmailClass(), god As New GodClass()
        good.AddAttachment(Attachment, AddressOf logged.Add)
        god.AddAttachment(Attachment, AddressOf logged.Add)
        BadEmailClass.Attachments.Clear()
        BadEmailClass.AddAttachment(Attachment, AddressOf logged.Add)
        ' All three senders take the same four arguments, so one loop checks each the same way.
        For Each send In New Action(Of String, String, String, LogMessage)() {AddressOf good.SendMail, AddressOf god.SendMail, AddressOf BadEmailClass.SendMail}
            Dim boxes As New List(Of ShownBox)
            ' A failed send shows no box and is retried, up to 60 times; the filter swallows only
            ' the no-connection exception, so any other still fails the test.
            For tries = 1 To 60
                boxes = Ui.Run(
                    Sub()
                        Try
                            send("Hi", Message, Address, AddressOf logged.Add)
                        Catch failed As Exception When failed.Message.StartsWith("The email could not be send")
                        End Try
                    End Sub)
                If boxes.Any() Then Exit For
            Next
            ' If all 60 tries failed, boxes is empty and Assert.Single fails.
            Assert.Equal("To: " & Address & NL & NL & "Attachments:" & NL & Attachment & NL & NL & Message, Assert.Single(boxes).Text)
        Next
        ' The form's non-public instance method is reached by reflection and given the same texts
        ' as an argument array.
        Dim withAttachment = GetType(frmAntiPatterns).GetMethod("SendMailWithAttachment", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim box = Assert.Single(Ui.Run(Sub() withAttachment.Invoke(form, {"Hi", Message, Address, Attachment})))
        Assert.Equal("To: " & Address & NL & NL & "Attachment: " & Attachment & NL & NL & Message, box.Text)
    End Sub

    <Fact>
    Public Sub PhoneNumbersMustBeTenDigits()
        For Each send In New Action(Of String, String, LogMessage)() {AddressOf SmsClass.SendSms, AddressOf GodClass.SendSms}
            Dim logged As New List(Of String)
            Dim boxes = Ui.Run(
                Sub()
                    ' The valid number gives the only box; both wrong numbers, nine digits and ten
                    ' characters with a letter, must throw before any box shows.
                    send("0612345678", "Hello", AddressOf logged.Add)
                    For Each wrong In {"061234567", "06123a5678"}
                        ' xUnit's Assert.Throws(Of Exception) requires exactly the type Exception,
                        ' not a subclass.
                        Dim refused = Assert.Throws(Of Exception)(Sub() send(wrong, "Hello", AddressOf logged.Add))
                        Assert.Equal(wrong & " is not recognized as a valid telephone number.", refused.Message)
                    Next
                End Sub)
            Assert.Equal("0612345678", Assert.Single(boxes).Caption)
            ' Refusals call the log callback with nothing; it gets the bare text, without the "--
            ' " seen in the window's log.
            Assert.Equal({"SMS was sent."}, logged)
        Next
    End Sub

    <Fact>
    Public Sub DeniedSendsShowTheRefusalAndLogIt()
        ' The flags are shared, so Finally turns them all back on even when an assert fails and
        ' later tests can still send.
        Try
            GodSwitch.Allow(False)
            AssertRefused(form.btnSendGodMail, "email", "-- Email was denied.")
            AssertRefused(form.btnSendGodSms, "sms", "-- SMS was denied.")
            ' GodClass is allowed again, so in the second half only the UserSettings flags are
            ' off.
            GodSwitch.Allow(True)
            UserSwitch.Allow(False)
            AssertRefused(form.SendMultipleClassesMail, "email", "-- Email was denied.")
            AssertRefused(form.btnSendMultipleClassesSms, "sms", "-- SMS was denied.")
        Finally
            GodSwitch.Allow(True)
            UserSwitch.Allow(True)
        End Try
    End Sub

    Private Sub AssertRefused(button As Button, what As String, logLine As String)
        ' Only what this click appends is checked, because earlier refusals in the same test have
        ' already written to the log.
        Dim before = form.txtLog.Text
        Dim box = Assert.Single(Ui.Click(form, button))
        Assert.Equal(form.Text, box.Caption)
        Assert.Equal("You are not allowed to send an " & what & ".", box.Text)
        Assert.Equal(logLine & NL, form.txtLog.Text.Substring(before.Length))
    End Sub

    ''' <summary>Turns GodClass's shared permissions off or on, as a derived class may.</summary>
    Private Class GodSwitch
        Inherits GodClass

        ''' <summary>
        ''' Writes the base class's shared fields, so the change reaches every instance and later
        ''' tests until it is set back.
        ''' </summary>
        Public Shared Sub Allow(allowed As Boolean)
            _canSendEmail = allowed
            _canSendSms = allowed
        End Sub
    End Class

    ''' <summary>Turns UserSettings' shared permissions off or on, as a derived class may.</summary>
    Private Class UserSwitch
        Inherits UserSettings

        ''' <summary>
        ''' Like GodSwitch.Allow, but for the shared fields inherited from UserSettings.
        ''' </summary>
        Public Shared Sub Allow(allowed As Boolean)
            _canSendEmail = allowed
            _canSendSms = allowed
        End Sub
    End Class
End Class
