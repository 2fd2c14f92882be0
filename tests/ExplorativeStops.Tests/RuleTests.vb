Imports StopViewer_V2

''' <summary>
''' The rules under the Viewer's plots and stops: its filters and Sensor's offsets.
''' </summary>
Public Class RuleTests

    <Fact>
    Public Sub DevfilterGivesTheSlopeTimes100AwayFromTheEdges()
        ' The ramp rises 0.01 per sample, so its slope times 100 is 1.0, and the flat line's slope
        ' is 0.
        Dim ramp = Enumerable.Range(0, 200).Select(Function(i) i * 0.01).ToArray()
        Dim flat = Enumerable.Repeat(0.7, 200).ToArray()
        Using f As New Form1()
            Dim rising = f.Devfilter(ramp)
            Dim steady = f.Devfilter(flat)
            ' Only indices 31 to 168 are checked, so 31 samples at each end of the 200 are left
            ' untested.
            For i = 31 To 168
                Assert.Equal(1.0, rising(i), 9)
                Assert.Equal(0.0, steady(i), 9)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub SensorTakesItsOffsetsOffBeforeTheMagnitudeAndTheFilter()
        ' With the offsets taken off, x is 3, y is 4 and z is 0, so the magnitude is sqrt(9 + 16)
        ' = 5.
        Dim s As New Sensor() With {.Xoff = 1, .Yoff = 2, .Zoff = -1}
        s.SetX = Enumerable.Repeat(4.0, 3000).ToArray()
        s.SetY = Enumerable.Repeat(6.0, 3000).ToArray()
        s.SetZ = Enumerable.Repeat(-1.0, 3000).ToArray()
        s.DoFilter()

        Assert.Equal(5.0, s.GetValue(0), 9)
        ' The high-pass passes the step onto the offset-free value, then the constant dies away.
        Assert.Equal(0.9958613114270723 * 5, s.GetFilteredValue(0), 9)
        ' After 3000 samples of the same input, the filtered value has fallen to within 1e-6 of
        ' zero.
        Assert.Equal(0.0, s.GetFilteredValue(2999), 6)
    End Sub

    <Fact>
    Public Sub TpFilterSettlesToAboutAConstantInput()
        Dim tp As New TpFilter()
        Dim y As Double
        ' Only the last of 400 outputs for a constant 2.0 is checked, within 0.01 either way.
        For i = 1 To 400
            y = tp.filter(2.0)
        Next
        Assert.InRange(y, 1.99, 2.01)
    End Sub

    <Fact>
    Public Sub SavitzkyGolayKeepsAQuadraticAndRefusesABadWindow()
        Dim data = Enumerable.Range(0, 40).Select(Function(t) 0.5 * t * t - 3 * t + 2).ToArray()
        Dim smoothed = SavitzkyGolayFilter.SavitzkyGolay(data, 5, 2, 0)
        ' A 5-point window reaches 2 samples to each side, so indices 2 to 37 of the 40 are
        ' compared, and a degree-2 fit returns a quadratic unchanged.
        For i = 2 To 37
            Assert.Equal(data(i), smoothed(i), 9)
        Next
        ' An even window of 4, and a degree of 5 that is not below the window of 5, must both
        ' throw.
        Assert.Throws(Of ArgumentException)(Function() SavitzkyGolayFilter.SavitzkyGolay(data, 4, 2, 0))
        Assert.Throws(Of ArgumentException)(Function() SavitzkyGolayFilter.SavitzkyGolay(data, 5, 5, 0))
    End Sub
End Class
