Imports MathNet.Numerics.LinearAlgebra

Namespace Global.Matrix
    ''' <summary>
    ''' Matrix operations for SubARMA on Double(,) arrays. SubARMA's arrays are 1-based, so row 0 and
    ''' column 0 hold zeros; every function keeps them zero and is exact on indices 1 to n.
    ''' </summary>
    Public Class MatrixClass
        Public Shared Function Multiply(ByVal A(,) As Double, ByVal B(,) As Double) As Double(,)
            Return CreateMatrix.DenseOfArray(A).Multiply(CreateMatrix.DenseOfArray(B)).ToArray()
        End Function

        Public Shared Function ScalarMultiply(ByVal k As Double, ByVal A(,) As Double) As Double(,)
            Return CreateMatrix.DenseOfArray(A).Multiply(k).ToArray()
        End Function

        Public Shared Function Add(ByVal A(,) As Double, ByVal B(,) As Double) As Double(,)
            Return CreateMatrix.DenseOfArray(A).Add(CreateMatrix.DenseOfArray(B)).ToArray()
        End Function

        Public Shared Function Transpose(ByVal A(,) As Double) As Double(,)
            Return CreateMatrix.DenseOfArray(A).Transpose().ToArray()
        End Function

        ''' <summary>
        ''' The lower triangular L with L·Lᵀ = A. A zero pivot, such as the unused row and column 0,
        ''' leaves its column of L zero instead of dividing by it.
        ''' </summary>
        Public Shared Function Cholesky(ByVal A(,) As Double) As Double(,)
            Dim n As Integer = A.GetUpperBound(0)
            Dim L(n, n) As Double
            For j As Integer = 0 To n
                Dim d As Double = A(j, j)
                For k As Integer = 0 To j - 1
                    d -= L(j, k) ^ 2
                Next
                If d > 0 Then
                    L(j, j) = Math.Sqrt(d)
                    For i As Integer = j + 1 To n
                        Dim s As Double = A(i, j)
                        For k As Integer = 0 To j - 1
                            s -= L(i, k) * L(j, k)
                        Next
                        L(i, j) = s / L(j, j)
                    Next
                End If
            Next
            Return L
        End Function

        ''' <summary>
        ''' The Moore–Penrose pseudo-inverse, which also serves a singular matrix.
        ''' </summary>
        Public Shared Function PseudoInversePRO(ByVal A(,) As Double) As Double(,)
            Return CreateMatrix.DenseOfArray(A).PseudoInverse().ToArray()
        End Function
    End Class
End Namespace
