''' <summary>
''' Carries one merge job from the caller into the background worker. It holds the job name that the
''' DoWork handler selects on, the ordered PDF files to merge, the full destination path, and
''' whether to open the result afterwards. Values are fixed by the four-argument constructor; the
''' empty constructor leaves the strings and collection Nothing and the flag False.
''' </summary>
Public Class BackgroundWorkerArgument

    Private _functionName As String
    Private _data As Collections.ObjectModel.Collection(Of PDFStapler.PDFFile)
    Private _destFile As String
    Private _openFileAfter As Boolean

    Public ReadOnly Property FunctionName As String
        Get
            Return _functionName
        End Get
    End Property
    Public ReadOnly Property Data As Collections.ObjectModel.Collection(Of PDFStapler.PDFFile)
        Get
            Return _data
        End Get
    End Property
    Public ReadOnly Property DestFile As String
        Get
            Return _destFile
        End Get
    End Property

    Public ReadOnly Property OpenFileAfter As Boolean
        Get
            Return _openFileAfter
        End Get
    End Property


    Public Sub New()

    End Sub
    Public Sub New(ByVal theFunctionName As String, ByVal theData As Collections.ObjectModel.Collection(Of PDFStapler.PDFFile), _
                   ByVal theDestinationFile As String, ByVal OpenFileAfterMerge As Boolean)

        _data = theData
        _functionName = theFunctionName
        _destFile = theDestinationFile
        _openFileAfter = OpenFileAfterMerge

    End Sub

End Class
