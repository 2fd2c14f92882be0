''' <summary>
''' Asks for the experiment's details that go into every row of the stops export. The recording's
''' file name is shown in the title.
''' </summary>
Public Class Metadaten

    Public Sub New(ByVal fileName As String)
        InitializeComponent()
        Me.Text = fileName
    End Sub

    Public Function GetSubjectNumber() As Integer
        Return CInt(NumericUpDown1.Value)
    End Function

    Public Function GetDateOfExperiment() As String
        Return TextBox1.Text
    End Function

    Public Function GetTimeOfExperiment() As String
        Return TextBox2.Text
    End Function

    Public Function GetPadNumber() As Integer
        Return CInt(NumericUpDown2.Value)
    End Function

    Public Function GetTrialNumber() As Integer
        Return CInt(NumericUpDown3.Value)
    End Function

End Class
