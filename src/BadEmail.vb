Imports System.Collections.Generic

''' <summary>
''' Callers add attachment paths to a shared list, and SendMail then builds one text of the
''' recipient line, the attachment list and the message, and shows it in a message box. Any outcome,
''' including the random failure, goes to the LogMessage delegate instead of being thrown.
''' </summary>
Public Delegate Sub LogMessage(message as String)

Public Class BadEmailClass
    ''' <summary>
    ''' Shared: each mail lists every attachment added so far, by any caller; nothing removes them.
    ''' </summary>
    Public Shared Property Attachments As New List(Of String)

    Public Shared Sub AddAttachment(filePath As String, logger As LogMessage)
        Attachments.Add(filePath)
        logger.Invoke(String.Format("The attachment {0} has been added to the email.", filePath))
    End Sub

    Public Shared Sub SendMail(Subject As String, message As String, email As String, logger As LogMessage)
        Dim msgHeader As String = "To: " & email & Environment.NewLine
        ' The heading and blank line appear only when there is at least one path; with two paths,
        ' two lines follow the heading.
        If Attachments.Count > 0 Then
            msgHeader &= Environment.NewLine & "Attachments:" & Environment.NewLine

            For Each attachment In Attachments
                msgHeader &= attachment & Environment.NewLine
            Next
        End If

        msgHeader &= Environment.NewLine & message

        Try
            Dim randomNr = New Random()
            ' Next(1, 5) yields 1 to 4, so one send in four fails.
            If randomNr.Next(1, 5) = 1 Then Throw New Exception("An Error has occurred")

            MessageBox.Show(msgHeader, Subject, MessageBoxButtons.OK, MessageBoxIcon.Information)
            logger.Invoke("Email was sent.")
        Catch exception As Exception
            ' When the random check throws, the box never shows, and the caller sees only this
            ' logged text.
            logger.Invoke(exception.Message)
        End Try
    End Sub
End Class
