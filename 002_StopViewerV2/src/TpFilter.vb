''' <summary>
''' Eighth-order recursive filter applied one sample per call: it shifts eight past inputs and
''' outputs back, stores the new input at index 0 and sums Acoef taps minus BCoef feedback; BCoef(0)
''' is never read.
''' </summary>
Public Class TpFilter
    Private Acoef() As Double = {2.402605457091591E-05, 0.00019220843656732727, 0.0006727295279856454, 0.0013454590559712908, 0.0016818238199641136, 0.0013454590559712908, 0.0006727295279856454, 0.00019220843656732727, 2.402605457091591E-05}
    Private BCoef() As Double = {1.0, -4.7845148949958105, 10.445041065534669, -13.45771989024156, 11.129331039163981, -6.025260397297655, 2.0792738030118785, -0.4172171569897824, 0.03720010070484527}
    Private NCoef As Integer = 8
    ''' <summary>
    ''' NCoef is initialised first, so both histories get nine slots, 0 to 8.
    ''' </summary>
    Private x(NCoef) As Double
    Private y(NCoef) As Double
    Public Function filter(ByVal input As Double) As Double
        For xx As Integer = NCoef To 1 Step -1
            x(xx) = x(xx - 1)
            y(xx) = y(xx - 1)
        Next
        x(0) = input
        y(0) = Acoef(0) * x(0)
        For xx As Integer = 1 To NCoef
            y(0) += Acoef(xx) * x(xx) - BCoef(xx) * y(xx)
        Next
        Return y(0)
    End Function


End Class
