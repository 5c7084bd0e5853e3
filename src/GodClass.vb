' Bundles send permissions, an attachment list, email composition and SMS sending in one class.
' Attachments accumulate per instance and are listed in every later SendMail on that instance, as
' the list is never cleared. Sending is simulated with a message box, and each step reports
' through the logger delegate the caller passes in.
Imports System.Collections.Generic
Imports System.Text.RegularExpressions

Public Class GodClass
    Protected Shared _canSendSms As Boolean = True
    Protected Shared _canSendEmail As Boolean = True

    Private _attachments As List(Of String) = New List(Of String)()

    Public Shared ReadOnly Property CanSendEmail As Boolean
        Get
            Return _canSendEmail
        End Get
    End Property

    Public Shared ReadOnly Property CanSendSms As Boolean
        Get
            Return _canSendSms
        End Get
    End Property

    Public Sub AddAttachment(filePath As String, logger As LogMessage)
        _attachments.Add(filePath)
        logger.Invoke(String.Format("The attachment {0} has been added to the email.", filePath))
    End Sub

    Public Sub SendMail(Subject As String, message As String, email As String, logger As LogMessage)
        Dim msgHeader As String = "To: " & email & Environment.NewLine
        If _attachments.Count > 0 Then
            msgHeader &= Environment.NewLine & "Attachments:" & Environment.NewLine

            For Each attachment In _attachments
                msgHeader &= attachment & Environment.NewLine
            Next
        End If

        msgHeader &= Environment.NewLine & message

        Dim randomNr = New Random()
        ' Random.Next(1, 5) yields 1 to 4, so about one send in four throws before the dialog
        ' shows or the log entry is written.
        If randomNr.Next(1, 5) = 1 Then Throw New Exception("The email could not be send because no internet connection was found.")

        MessageBox.Show(msgHeader, Subject, MessageBoxButtons.OK, MessageBoxIcon.Information)
        logger.Invoke("Email was sent.")
    End Sub

    Public Shared Sub SendSms(phoneNumber As String, message As String, logger As LogMessage)
        ' The pattern allows only digits and the length check requires exactly ten, so 0123456789
        ' passes while 012-345-6789 or a nine-digit number throws.
        If Regex.IsMatch(phoneNumber, "^\d+$") AndAlso phoneNumber.Length = 10 Then
            MessageBox.Show(message, phoneNumber, MessageBoxButtons.OK, MessageBoxIcon.Information)
            logger.Invoke("SMS was sent.")
        Else Throw New Exception(phoneNumber & " is not recognized as a valid telephone number.")
        End If

    End Sub
End Class
