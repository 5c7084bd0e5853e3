<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAntiPatterns
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtLog = New System.Windows.Forms.TextBox
        Me.btnSendInvoiceBad = New System.Windows.Forms.Button
        Me.btnSendReminderBad = New System.Windows.Forms.Button
        Me.tabControl = New System.Windows.Forms.TabControl
        Me.tabAbstractions = New System.Windows.Forms.TabPage
        Me.gbxAbstractions = New System.Windows.Forms.GroupBox
        Me.btnSendTestEmailWithAttachment2 = New System.Windows.Forms.Button
        Me.btnSendTestEmail2 = New System.Windows.Forms.Button
        Me.gbxCopyPaste = New System.Windows.Forms.GroupBox
        Me.btnSendTestEmailWithAttachment = New System.Windows.Forms.Button
        Me.gbxMagicPushButton = New System.Windows.Forms.GroupBox
        Me.btnSendTestEmail = New System.Windows.Forms.Button
        Me.tabObjectOrgy = New System.Windows.Forms.TabPage
        Me.gbxSendEmailGood = New System.Windows.Forms.GroupBox
        Me.btnSendFunnyJokes = New System.Windows.Forms.Button
        Me.btnSendReminderGood = New System.Windows.Forms.Button
        Me.btnSendInvoiceGood = New System.Windows.Forms.Button
        Me.gbxSendEmailBad = New System.Windows.Forms.GroupBox
        Me.tabGodObject = New System.Windows.Forms.TabPage
        Me.gbxMultipleClasses = New System.Windows.Forms.GroupBox
        Me.btnSendMultipleClassesSms = New System.Windows.Forms.Button
        Me.SendMultipleClassesMail = New System.Windows.Forms.Button
        Me.gbxGodObject = New System.Windows.Forms.GroupBox
        Me.btnSendGodSms = New System.Windows.Forms.Button
        Me.btnSendGodMail = New System.Windows.Forms.Button
        Me.btnClearLog = New System.Windows.Forms.Button
        Me.lblLog = New System.Windows.Forms.Label
        Me.lblErrorHiding = New System.Windows.Forms.Label
        Me.btnWrongNumber = New System.Windows.Forms.Button
        Me.tabControl.SuspendLayout()
        Me.tabAbstractions.SuspendLayout()
        Me.gbxAbstractions.SuspendLayout()
        Me.gbxCopyPaste.SuspendLayout()
        Me.gbxMagicPushButton.SuspendLayout()
        Me.tabObjectOrgy.SuspendLayout()
        Me.gbxSendEmailGood.SuspendLayout()
        Me.gbxSendEmailBad.SuspendLayout()
        Me.tabGodObject.SuspendLayout()
        Me.gbxMultipleClasses.SuspendLayout()
        Me.gbxGodObject.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtLog
        '
        Me.txtLog.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or ((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right))), System.Windows.Forms.AnchorStyles)
        Me.txtLog.Location = New System.Drawing.Point(371, 78)
        Me.txtLog.Multiline = True
        Me.txtLog.Name = "txtLog"
        Me.txtLog.ReadOnly = True
        Me.txtLog.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLog.Size = New System.Drawing.Size(263, 346)
        Me.txtLog.TabIndex = 0
        '
        'btnSendInvoiceBad
        '
        Me.btnSendInvoiceBad.Location = New System.Drawing.Point(6, 19)
        Me.btnSendInvoiceBad.Name = "btnSendInvoiceBad"
        Me.btnSendInvoiceBad.Size = New System.Drawing.Size(193, 33)
        Me.btnSendInvoiceBad.TabIndex = 1
        Me.btnSendInvoiceBad.Text = "Send Invoice"
        Me.btnSendInvoiceBad.UseVisualStyleBackColor = True
        '
        'btnSendReminderBad
        '
        Me.btnSendReminderBad.Location = New System.Drawing.Point(6, 58)
        Me.btnSendReminderBad.Name = "btnSendReminderBad"
        Me.btnSendReminderBad.Size = New System.Drawing.Size(193, 33)
        Me.btnSendReminderBad.TabIndex = 2
        Me.btnSendReminderBad.Text = "Send Reminder"
        Me.btnSendReminderBad.UseVisualStyleBackColor = True
        '
        'tabControl
        '
        Me.tabControl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tabControl.Controls.Add(Me.tabAbstractions)
        Me.tabControl.Controls.Add(Me.tabObjectOrgy)
        Me.tabControl.Controls.Add(Me.tabGodObject)
        Me.tabControl.Location = New System.Drawing.Point(12, 12)
        Me.tabControl.Name = "tabControl"
        Me.tabControl.SelectedIndex = 0
        Me.tabControl.Size = New System.Drawing.Size(225, 412)
        Me.tabControl.TabIndex = 3
        '
        'tabAbstractions
        '
        Me.tabAbstractions.Controls.Add(Me.gbxAbstractions)
        Me.tabAbstractions.Controls.Add(Me.gbxCopyPaste)
        Me.tabAbstractions.Controls.Add(Me.gbxMagicPushButton)
        Me.tabAbstractions.Location = New System.Drawing.Point(4, 22)
        Me.tabAbstractions.Name = "tabAbstractions"
        Me.tabAbstractions.Padding = New System.Windows.Forms.Padding(3)
        Me.tabAbstractions.Size = New System.Drawing.Size(217, 386)
        Me.tabAbstractions.TabIndex = 1
        Me.tabAbstractions.Text = "Abstractions"
        Me.tabAbstractions.UseVisualStyleBackColor = True
        '
        'gbxAbstractions
        '
        Me.gbxAbstractions.Controls.Add(Me.btnSendTestEmailWithAttachment2)
        Me.gbxAbstractions.Controls.Add(Me.btnSendTestEmail2)
        Me.gbxAbstractions.Location = New System.Drawing.Point(6, 183)
        Me.gbxAbstractions.Name = "gbxAbstractions"
        Me.gbxAbstractions.Size = New System.Drawing.Size(205, 200)
        Me.gbxAbstractions.TabIndex = 4
        Me.gbxAbstractions.TabStop = False
        Me.gbxAbstractions.Text = "Abstractions"
        '
        'btnSendTestEmailWithAttachment2
        '
        Me.btnSendTestEmailWithAttachment2.Location = New System.Drawing.Point(6, 58)
        Me.btnSendTestEmailWithAttachment2.Name = "btnSendTestEmailWithAttachment2"
        Me.btnSendTestEmailWithAttachment2.Size = New System.Drawing.Size(193, 33)
        Me.btnSendTestEmailWithAttachment2.TabIndex = 1
        Me.btnSendTestEmailWithAttachment2.Text = "Send Test Email with Attachment"
        Me.btnSendTestEmailWithAttachment2.UseVisualStyleBackColor = True
        '
        'btnSendTestEmail2
        '
        Me.btnSendTestEmail2.Location = New System.Drawing.Point(6, 19)
        Me.btnSendTestEmail2.Name = "btnSendTestEmail2"
        Me.btnSendTestEmail2.Size = New System.Drawing.Size(193, 33)
        Me.btnSendTestEmail2.TabIndex = 0
        Me.btnSendTestEmail2.Text = "Send Test Email"
        Me.btnSendTestEmail2.UseVisualStyleBackColor = True
        '
        'gbxCopyPaste
        '
        Me.gbxCopyPaste.Controls.Add(Me.btnSendTestEmailWithAttachment)
        Me.gbxCopyPaste.Location = New System.Drawing.Point(6, 93)
        Me.gbxCopyPaste.Name = "gbxCopyPaste"
        Me.gbxCopyPaste.Size = New System.Drawing.Size(205, 84)
        Me.gbxCopyPaste.TabIndex = 3
        Me.gbxCopyPaste.TabStop = False
        Me.gbxCopyPaste.Text = "Copy / Paste"
        '
        'btnSendTestEmailWithAttachment
        '
        Me.btnSendTestEmailWithAttachment.Location = New System.Drawing.Point(6, 19)
        Me.btnSendTestEmailWithAttachment.Name = "btnSendTestEmailWithAttachment"
        Me.btnSendTestEmailWithAttachment.Size = New System.Drawing.Size(193, 33)
        Me.btnSendTestEmailWithAttachment.TabIndex = 1
        Me.btnSendTestEmailWithAttachment.Text = "Send Test Email with Attachment"
        Me.btnSendTestEmailWithAttachment.UseVisualStyleBackColor = True
        '
        'gbxMagicPushButton
        '
        Me.gbxMagicPushButton.Controls.Add(Me.btnSendTestEmail)
        Me.gbxMagicPushButton.Location = New System.Drawing.Point(6, 6)
        Me.gbxMagicPushButton.Name = "gbxMagicPushButton"
        Me.gbxMagicPushButton.Size = New System.Drawing.Size(205, 81)
        Me.gbxMagicPushButton.TabIndex = 2
        Me.gbxMagicPushButton.TabStop = False
        Me.gbxMagicPushButton.Text = "Magic Pushbutton"
        '
        'btnSendTestEmail
        '
        Me.btnSendTestEmail.Location = New System.Drawing.Point(6, 19)
        Me.btnSendTestEmail.Name = "btnSendTestEmail"
        Me.btnSendTestEmail.Size = New System.Drawing.Size(193, 33)
        Me.btnSendTestEmail.TabIndex = 0
        Me.btnSendTestEmail.Text = "Send Test Email"
        Me.btnSendTestEmail.UseVisualStyleBackColor = True
        '
        'tabObjectOrgy
        '
        Me.tabObjectOrgy.Controls.Add(Me.gbxSendEmailGood)
        Me.tabObjectOrgy.Controls.Add(Me.gbxSendEmailBad)
        Me.tabObjectOrgy.Location = New System.Drawing.Point(4, 22)
        Me.tabObjectOrgy.Name = "tabObjectOrgy"
        Me.tabObjectOrgy.Padding = New System.Windows.Forms.Padding(3)
        Me.tabObjectOrgy.Size = New System.Drawing.Size(217, 386)
        Me.tabObjectOrgy.TabIndex = 0
        Me.tabObjectOrgy.Text = "Object Orgy"
        Me.tabObjectOrgy.UseVisualStyleBackColor = True
        '
        'gbxSendEmailGood
        '
        Me.gbxSendEmailGood.Controls.Add(Me.btnSendFunnyJokes)
        Me.gbxSendEmailGood.Controls.Add(Me.btnSendReminderGood)
        Me.gbxSendEmailGood.Controls.Add(Me.btnSendInvoiceGood)
        Me.gbxSendEmailGood.Location = New System.Drawing.Point(6, 183)
        Me.gbxSendEmailGood.Name = "gbxSendEmailGood"
        Me.gbxSendEmailGood.Size = New System.Drawing.Size(205, 200)
        Me.gbxSendEmailGood.TabIndex = 6
        Me.gbxSendEmailGood.TabStop = False
        Me.gbxSendEmailGood.Text = "Good Email Class"
        '
        'btnSendFunnyJokes
        '
        Me.btnSendFunnyJokes.Location = New System.Drawing.Point(6, 97)
        Me.btnSendFunnyJokes.Name = "btnSendFunnyJokes"
        Me.btnSendFunnyJokes.Size = New System.Drawing.Size(193, 33)
        Me.btnSendFunnyJokes.TabIndex = 4
        Me.btnSendFunnyJokes.Text = "Send Funny Jokes!"
        Me.btnSendFunnyJokes.UseVisualStyleBackColor = True
        '
        'btnSendReminderGood
        '
        Me.btnSendReminderGood.Location = New System.Drawing.Point(6, 58)
        Me.btnSendReminderGood.Name = "btnSendReminderGood"
        Me.btnSendReminderGood.Size = New System.Drawing.Size(193, 33)
        Me.btnSendReminderGood.TabIndex = 3
        Me.btnSendReminderGood.Text = "Send Reminder"
        Me.btnSendReminderGood.UseVisualStyleBackColor = True
        '
        'btnSendInvoiceGood
        '
        Me.btnSendInvoiceGood.Location = New System.Drawing.Point(6, 19)
        Me.btnSendInvoiceGood.Name = "btnSendInvoiceGood"
        Me.btnSendInvoiceGood.Size = New System.Drawing.Size(193, 33)
        Me.btnSendInvoiceGood.TabIndex = 2
        Me.btnSendInvoiceGood.Text = "Send Invoice"
        Me.btnSendInvoiceGood.UseVisualStyleBackColor = True
        '
        'gbxSendEmailBad
        '
        Me.gbxSendEmailBad.Controls.Add(Me.btnSendInvoiceBad)
        Me.gbxSendEmailBad.Controls.Add(Me.btnSendReminderBad)
        Me.gbxSendEmailBad.Location = New System.Drawing.Point(6, 6)
        Me.gbxSendEmailBad.Name = "gbxSendEmailBad"
        Me.gbxSendEmailBad.Size = New System.Drawing.Size(205, 171)
        Me.gbxSendEmailBad.TabIndex = 5
        Me.gbxSendEmailBad.TabStop = False
        Me.gbxSendEmailBad.Text = "Bad Email Class"
        '
        'tabGodObject
        '
        Me.tabGodObject.Controls.Add(Me.gbxMultipleClasses)
        Me.tabGodObject.Controls.Add(Me.gbxGodObject)
        Me.tabGodObject.Location = New System.Drawing.Point(4, 22)
        Me.tabGodObject.Name = "tabGodObject"
        Me.tabGodObject.Padding = New System.Windows.Forms.Padding(3)
        Me.tabGodObject.Size = New System.Drawing.Size(217, 386)
        Me.tabGodObject.TabIndex = 2
        Me.tabGodObject.Text = "God Object"
        Me.tabGodObject.UseVisualStyleBackColor = True
        '
        'gbxMultipleClasses
        '
        Me.gbxMultipleClasses.Controls.Add(Me.btnWrongNumber)
        Me.gbxMultipleClasses.Controls.Add(Me.btnSendMultipleClassesSms)
        Me.gbxMultipleClasses.Controls.Add(Me.SendMultipleClassesMail)
        Me.gbxMultipleClasses.Location = New System.Drawing.Point(6, 183)
        Me.gbxMultipleClasses.Name = "gbxMultipleClasses"
        Me.gbxMultipleClasses.Size = New System.Drawing.Size(205, 200)
        Me.gbxMultipleClasses.TabIndex = 1
        Me.gbxMultipleClasses.TabStop = False
        Me.gbxMultipleClasses.Text = "Multiple Classes"
        '
        'btnSendMultipleClassesSms
        '
        Me.btnSendMultipleClassesSms.Location = New System.Drawing.Point(6, 58)
        Me.btnSendMultipleClassesSms.Name = "btnSendMultipleClassesSms"
        Me.btnSendMultipleClassesSms.Size = New System.Drawing.Size(193, 33)
        Me.btnSendMultipleClassesSms.TabIndex = 4
        Me.btnSendMultipleClassesSms.Text = "Send SMS"
        Me.btnSendMultipleClassesSms.UseVisualStyleBackColor = True
        '
        'SendMultipleClassesMail
        '
        Me.SendMultipleClassesMail.Location = New System.Drawing.Point(6, 19)
        Me.SendMultipleClassesMail.Name = "SendMultipleClassesMail"
        Me.SendMultipleClassesMail.Size = New System.Drawing.Size(193, 33)
        Me.SendMultipleClassesMail.TabIndex = 3
        Me.SendMultipleClassesMail.Text = "Send Mail"
        Me.SendMultipleClassesMail.UseVisualStyleBackColor = True
        '
        'gbxGodObject
        '
        Me.gbxGodObject.Controls.Add(Me.btnSendGodSms)
        Me.gbxGodObject.Controls.Add(Me.btnSendGodMail)
        Me.gbxGodObject.Location = New System.Drawing.Point(6, 6)
        Me.gbxGodObject.Name = "gbxGodObject"
        Me.gbxGodObject.Size = New System.Drawing.Size(205, 171)
        Me.gbxGodObject.TabIndex = 0
        Me.gbxGodObject.TabStop = False
        Me.gbxGodObject.Text = "God Object"
        '
        'btnSendGodSms
        '
        Me.btnSendGodSms.Location = New System.Drawing.Point(6, 58)
        Me.btnSendGodSms.Name = "btnSendGodSms"
        Me.btnSendGodSms.Size = New System.Drawing.Size(193, 33)
        Me.btnSendGodSms.TabIndex = 3
        Me.btnSendGodSms.Text = "Send SMS"
        Me.btnSendGodSms.UseVisualStyleBackColor = True
        '
        'btnSendGodMail
        '
        Me.btnSendGodMail.Location = New System.Drawing.Point(6, 19)
        Me.btnSendGodMail.Name = "btnSendGodMail"
        Me.btnSendGodMail.Size = New System.Drawing.Size(193, 33)
        Me.btnSendGodMail.TabIndex = 2
        Me.btnSendGodMail.Text = "Send Mail"
        Me.btnSendGodMail.UseVisualStyleBackColor = True
        '
        'btnClearLog
        '
        Me.btnClearLog.Location = New System.Drawing.Point(243, 391)
        Me.btnClearLog.Name = "btnClearLog"
        Me.btnClearLog.Size = New System.Drawing.Size(122, 33)
        Me.btnClearLog.TabIndex = 4
        Me.btnClearLog.Text = "Clear Log"
        Me.btnClearLog.UseVisualStyleBackColor = True
        '
        'lblLog
        '
        Me.lblLog.AutoSize = True
        Me.lblLog.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLog.Location = New System.Drawing.Point(371, 59)
        Me.lblLog.Name = "lblLog"
        Me.lblLog.Size = New System.Drawing.Size(34, 16)
        Me.lblLog.TabIndex = 3
        Me.lblLog.Text = "Log:"
        '
        'lblErrorHiding
        '
        Me.lblErrorHiding.Location = New System.Drawing.Point(371, 12)
        Me.lblErrorHiding.Name = "lblErrorHiding"
        Me.lblErrorHiding.Size = New System.Drawing.Size(263, 38)
        Me.lblErrorHiding.TabIndex = 5
        Me.lblErrorHiding.Text = "The 'Bad Email Class' produces some neat Exceptions you will never know about if " & _
            "it was not for this log!"
        '
        'btnWrongNumber
        '
        Me.btnWrongNumber.Location = New System.Drawing.Point(6, 161)
        Me.btnWrongNumber.Name = "btnWrongNumber"
        Me.btnWrongNumber.Size = New System.Drawing.Size(193, 33)
        Me.btnWrongNumber.TabIndex = 5
        Me.btnWrongNumber.Text = "Send SMS to Wrong Number"
        Me.btnWrongNumber.UseVisualStyleBackColor = True
        '
        'frmAntiPatterns
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(646, 436)
        Me.Controls.Add(Me.lblErrorHiding)
        Me.Controls.Add(Me.tabControl)
        Me.Controls.Add(Me.txtLog)
        Me.Controls.Add(Me.btnClearLog)
        Me.Controls.Add(Me.lblLog)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmAntiPatterns"
        Me.Text = "Anti Patterns and the Solutions"
        Me.tabControl.ResumeLayout(False)
        Me.tabAbstractions.ResumeLayout(False)
        Me.gbxAbstractions.ResumeLayout(False)
        Me.gbxCopyPaste.ResumeLayout(False)
        Me.gbxMagicPushButton.ResumeLayout(False)
        Me.tabObjectOrgy.ResumeLayout(False)
        Me.gbxSendEmailGood.ResumeLayout(False)
        Me.gbxSendEmailBad.ResumeLayout(False)
        Me.tabGodObject.ResumeLayout(False)
        Me.gbxMultipleClasses.ResumeLayout(False)
        Me.gbxGodObject.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
  Friend WithEvents txtLog As System.Windows.Forms.TextBox
  Friend WithEvents btnSendInvoiceBad As System.Windows.Forms.Button
  Friend WithEvents btnSendReminderBad As System.Windows.Forms.Button
  Friend WithEvents tabControl As System.Windows.Forms.TabControl
  Friend WithEvents tabObjectOrgy As System.Windows.Forms.TabPage
  Friend WithEvents lblLog As System.Windows.Forms.Label
  Friend WithEvents tabAbstractions As System.Windows.Forms.TabPage
  Friend WithEvents btnClearLog As System.Windows.Forms.Button
  Friend WithEvents gbxSendEmailGood As System.Windows.Forms.GroupBox
  Friend WithEvents btnSendReminderGood As System.Windows.Forms.Button
  Friend WithEvents btnSendInvoiceGood As System.Windows.Forms.Button
  Friend WithEvents gbxSendEmailBad As System.Windows.Forms.GroupBox
  Friend WithEvents btnSendTestEmail As System.Windows.Forms.Button
  Friend WithEvents gbxCopyPaste As System.Windows.Forms.GroupBox
  Friend WithEvents btnSendTestEmailWithAttachment As System.Windows.Forms.Button
  Friend WithEvents gbxMagicPushButton As System.Windows.Forms.GroupBox
  Friend WithEvents lblErrorHiding As System.Windows.Forms.Label
  Friend WithEvents gbxAbstractions As System.Windows.Forms.GroupBox
  Friend WithEvents btnSendTestEmailWithAttachment2 As System.Windows.Forms.Button
  Friend WithEvents btnSendTestEmail2 As System.Windows.Forms.Button
  Friend WithEvents tabGodObject As System.Windows.Forms.TabPage
  Friend WithEvents btnSendFunnyJokes As System.Windows.Forms.Button
  Friend WithEvents gbxGodObject As System.Windows.Forms.GroupBox
  Friend WithEvents btnSendGodMail As System.Windows.Forms.Button
  Friend WithEvents btnSendGodSms As System.Windows.Forms.Button
  Friend WithEvents gbxMultipleClasses As System.Windows.Forms.GroupBox
  Friend WithEvents btnSendMultipleClassesSms As System.Windows.Forms.Button
  Friend WithEvents SendMultipleClassesMail As System.Windows.Forms.Button
  Friend WithEvents btnWrongNumber As System.Windows.Forms.Button

End Class
