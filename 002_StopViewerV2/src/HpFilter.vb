''' <summary>
''' Second-order recursive filter run one sample per call; two past inputs and outputs persist
''' between calls, so each instance should serve one continuous signal.
''' </summary>
Public Class HpFilter
    Private b() As Double = {0.9958613114270723, -1.9917226228541447, 0.9958613114270723}
    Private a() As Double = {1, -1.9911142922024005, 0.991153595869678}
    Private x(2) As Double
    Private y(2) As Double
    Public Function filter(ByVal input As Double) As Double
        For xx As Integer = 1 To 0 Step -1
            x(xx + 1) = x(xx)
            y(xx + 1) = y(xx)
        Next
        x(0) = input
        y(0) = b(0) * x(0)
        For xx As Integer = 1 To 2
            y(0) += b(xx) * x(xx) - a(xx) * y(xx)
        Next
        Return y(0)
    End Function

End Class
