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

End Class
