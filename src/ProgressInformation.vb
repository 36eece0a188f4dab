''' <summary>
''' Packs one progress update: a message plus the current step and the total step count. The merge
''' creates one per input file from the file's zero-based position and the file count, and the
''' progress handler copies these into the progress bar properties.
''' </summary>
Public Class ProgressInformation

    Private _message As String
    Private _progress As Integer
    Private _maxProgress As Integer

    Public ReadOnly Property Message
        Get
            Return _message
        End Get
    End Property
    Public ReadOnly Property Progress As Integer
        Get
            Return _progress
        End Get
    End Property

    Public ReadOnly Property MaxProgress As Integer
        Get
            Return _maxProgress
        End Get
    End Property
    Public Sub New(ByVal theMessage As String, ByVal theProgress As Integer, ByVal theMaxProgress As Integer)
        _message = theMessage
        _progress = theProgress
        _maxProgress = theMaxProgress
    End Sub
End Class
