Public Class SavitzkyGolayFilter

    ''' <summary>
    ''' Apply Savitzky-Golay smoothing to the input data.
    ''' </summary>
    ''' <param name="data">The input data</param>
    ''' <param name="windowSize">The size of the window (must be an odd positive integer)</param>
    ''' <param name="polyOrder">The order of the polynomial (must be less than windowSize)</param>
    ''' <param name="deriv">The order of derivative to compute (0 for smoothing)</param>
    ''' <returns>Smoothed data</returns>
    Public Shared Function SavitzkyGolay(ByVal data() As Double, ByVal windowSize As Integer, ByVal polyOrder As Integer, ByVal deriv As Integer) As Double()
        Dim length As Integer = data.Length
        Dim smoothed(length - 1) As Double

        If windowSize Mod 2 = 0 Or windowSize < 1 Or windowSize > length Then
            Throw New ArgumentException("Window size must be an odd positive integer and less than or equal to the data length.")
        End If

        If polyOrder >= windowSize Then
            Throw New ArgumentException("Polynomial order must be less than the window size.")
        End If

        ' Window of 2*halfWindowSize+1 points centred on each sample, e.g. windowSize 7 gives
        ' offsets -3..3.
        Dim halfWindowSize As Integer = (windowSize - 1) \ 2

        ' Calculate the coefficients for the Savitzky-Golay filter
        Dim coefficients() As Double = CalculateSGCoefficients(windowSize, polyOrder, deriv)

        ' Apply the filter to the data
        For i = 0 To length - 1
            smoothed(i) = 0
            For j = -halfWindowSize To halfWindowSize
                Dim dataIndex As Integer = i + j
                ' Near both ends the window is cut short: samples outside the data are skipped, so
                ' the leading and trailing halfWindowSize outputs use only part of the kernel.
                If dataIndex >= 0 AndAlso dataIndex < length Then
                    smoothed(i) += coefficients(j + halfWindowSize) * data(dataIndex)
                End If
            Next
        Next

        Return smoothed
    End Function

    ''' <summary>
    ''' Least-squares fit of a polynomial over offsets -half..half, evaluated at offset 0. For
    ''' windowSize 5, polyOrder 2, deriv 0 this gives (-3, 12, 17, 12, -3)/35. Derivatives are per
    ''' sample step, not per unit of time.
    ''' </summary>
    Private Shared Function CalculateSGCoefficients(ByVal windowSize As Integer, ByVal polyOrder As Integer, ByVal deriv As Integer) As Double()
        Dim halfWindowSize As Integer = (windowSize - 1) \ 2

        ' Create the design matrix A
        Dim A(windowSize - 1, polyOrder) As Double
        For i = -halfWindowSize To halfWindowSize
            For j = 0 To polyOrder
                ' Math.Pow(0, 0) is 1, so column 0 is all ones for the constant term.
                A(i + halfWindowSize, j) = Math.Pow(i, j)
            Next
        Next

        ' Create the transpose of A
        Dim ATranspose(polyOrder, windowSize - 1) As Double
        For i = 0 To windowSize - 1
            For j = 0 To polyOrder
                ATranspose(j, i) = A(i, j)
            Next
        Next

        ' Multiply ATranspose and A
        Dim ATA(polyOrder, polyOrder) As Double
        For i = 0 To polyOrder
            For j = 0 To polyOrder
                ATA(i, j) = 0
                For k = 0 To windowSize - 1
                    ATA(i, j) += ATranspose(i, k) * A(k, j)
                Next
            Next
        Next

        ' Invert ATA
        Dim ATAInverse(,) As Double = InvertMatrix(ATA)

        ' Multiply ATAInverse by ATranspose to get the coefficients matrix
        Dim coefficientsMatrix(windowSize - 1) As Double
        For i = 0 To windowSize - 1
            coefficientsMatrix(i) = 0
            For j = 0 To polyOrder
                ' Row deriv of (A^T A)^-1 A^T yields the fitted coefficient of x^deriv at the
                ' centre.
                coefficientsMatrix(i) += ATAInverse(deriv, j) * ATranspose(j, i)
            Next
            ' Multiply by the factorial of the derivative order
            coefficientsMatrix(i) *= Factorial(deriv)
        Next

        Return coefficientsMatrix
    End Function

    Private Shared Function Factorial(ByVal n As Integer) As Integer
        If n = 0 Then
            Return 1
        Else
            Return n * Factorial(n - 1)
        End If
    End Function

    ''' <summary>
    ''' Gauss-Jordan elimination without row swaps. Each diagonal element must be nonzero when
    ''' reached; the A^T A built above has positive pivots while polyOrder &lt; windowSize.
    ''' </summary>
    Private Shared Function InvertMatrix(ByVal matrix(,) As Double) As Double(,)
        Dim size As Integer = matrix.GetLength(0)
        Dim inverse(size - 1, size - 1) As Double
        Dim augmentedMatrix(size - 1, size - 1) As Double

        ' Copy the original matrix to the augmented matrix
        Array.Copy(matrix, augmentedMatrix, matrix.Length)

        ' Initialize the inverse matrix to the identity matrix
        For i = 0 To size - 1
            inverse(i, i) = 1
        Next

        ' Perform Gaussian elimination
        For i = 0 To size - 1
            ' Make the diagonal contain all 1's
            Dim diagElement As Double = augmentedMatrix(i, i)
            For j = 0 To size - 1
                ' Row i is scaled in both matrices, so inverse tracks the same row operations
                ' starting from the identity.
                augmentedMatrix(i, j) /= diagElement
                inverse(i, j) /= diagElement
            Next

            ' Make the other elements in the column contain 0's
            For j = 0 To size - 1
                If i <> j Then
                    Dim factor As Double = augmentedMatrix(j, i)
                    For k = 0 To size - 1
                        augmentedMatrix(j, k) -= factor * augmentedMatrix(i, k)
                        inverse(j, k) -= factor * inverse(i, k)
                    Next
                End If
            Next
        Next

        Return inverse
    End Function

End Class
