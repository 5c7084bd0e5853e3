' Validates a phone number and shows the SMS in a message box titled with the number; an invalid
' number throws before anything is shown or logged.
Imports System.Text.RegularExpressions

Public Class SmsClass
    Public Shared Sub SendSms(phoneNumber As String, message As String, logger As LogMessage)
        If Regex.IsMatch(phoneNumber, "^\d+$") AndAlso phoneNumber.Length = 10 Then
            MessageBox.Show(message, phoneNumber, MessageBoxButtons.OK, MessageBoxIcon.Information)
            logger.Invoke("SMS was sent.")
        Else Throw New Exception(phoneNumber & " is not recognized as a valid telephone number.")
        End If

    End Sub
End Class
