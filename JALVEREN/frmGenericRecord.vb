Public Class frmGenericRecord
    Friend CurrentID As Long
    ''' <summary>
    ''' Stays False unless set, so a dialog closed without setting it reports not cancelled.
    ''' </summary>
    Friend mvarCancelled As Boolean
    Friend mvarEnteredID As Long
    Friend Editing As Boolean

    Public ReadOnly Property Cancelled As Boolean
        Get
            Return mvarCancelled
        End Get
    End Property

    Public ReadOnly Property EnteredID As Long
        Get
            Return mvarEnteredID
        End Get
    End Property

    ''' <summary>
    ''' These dialogs end ShowDialog with Hide. Mono then closes the hidden form as UserClosing, and
    ''' enables the windows that ShowDialog disabled again only if that close goes through with a
    ''' DialogResult. That close is no user's: it skips the form's FormClosing handler (whose
    ''' ExitForm would drop a record just saved and report it cancelled). A close the handler turned
    ''' into a hide (ExitForm) also goes through, as Cancel.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
        If Visible OrElse e.CloseReason <> CloseReason.UserClosing OrElse Not Modal Then MyBase.OnFormClosing(e)
        If e.CloseReason = CloseReason.UserClosing AndAlso Modal AndAlso Not Visible Then
            e.Cancel = False
            DialogResult = DialogResult.Cancel
        End If
    End Sub

End Class
