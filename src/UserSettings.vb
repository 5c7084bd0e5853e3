''' <summary>
''' Exposes shared read-only email and SMS permission flags, both starting True and settable only
''' from this class or derived classes.
''' </summary>
Public Class UserSettings
    Protected Shared _canSendEmail As Boolean = True
    Protected Shared _canSendSms As Boolean = True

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
End Class
