' Composes and simulates sending an email on its own, holding only the attachment list.
' Attachments must be added before SendMail to be listed. The text is built as the To line, an
' optional attachment block, a blank line, then the message.
Imports System.Collections.Generic

Public Class GoodEmailClass

    Private _attachments As List(Of String) = New List(Of String)()


    Public Sub AddAttachment(filePath As String, logger As LogMessage)
        _attachments.Add(filePath)
        logger.Invoke(String.Format("The attachment {0} has been added to the email.", filePath))
    End Sub

    Public Sub SendMail(Subject As String, message As String, email As String, logger As LogMessage)
        ' With no attachments the text is "To: x", two line breaks, then the message; one file
        ' inserts a blank line, "Attachments:" and its path before that.
        Dim msgHeader As String = "To: " & email & Environment.NewLine
        If _attachments.Count > 0 Then
            msgHeader &= Environment.NewLine & "Attachments:" & Environment.NewLine

            For Each attachment In _attachments
                msgHeader &= attachment & Environment.NewLine
            Next
        End If

        msgHeader &= Environment.NewLine & message

        Dim randomNr = New Random()
        ' One send in four throws. Unlike the shared version, the exception reaches the caller.
        If randomNr.Next(1, 5) = 1 Then Throw New Exception("The email could not be send because no internet connection was found.")

        MessageBox.Show(msgHeader, Subject, MessageBoxButtons.OK, MessageBoxIcon.Information)
        logger.Invoke("Email was sent.")
    End Sub
End Class
