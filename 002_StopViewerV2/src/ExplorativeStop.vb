''' <summary>
''' One explorative stop: the sample indices where it starts and stops.
''' </summary>
Public Class ExplorativeStop
    Private mStartIndex As Integer
    Private mStopIndex As Integer

    Public Sub New(ByVal startIndex As Integer, ByVal stopIndex As Integer)
        mStartIndex = startIndex
        mStopIndex = stopIndex
    End Sub

    Public ReadOnly Property StartIndex As Integer
        Get
            Return mStartIndex
        End Get
    End Property

    Public ReadOnly Property StopIndex As Integer
        Get
            Return mStopIndex
        End Get
    End Property

End Class
