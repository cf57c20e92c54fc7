Imports Matrix

''' <summary>
''' The matrix rules SubARMA rests on, with its 1-based arrays: row 0 and column 0 hold zeros.
''' </summary>
Public Class MatrixClassTests
    Private Shared ReadOnly A(,) As Double = {{0, 0, 0, 0}, {0, 4, 2, 0.6}, {0, 2, 3, 0.4}, {0, 0.6, 0.4, 2}}

    Private Shared Sub Iguales(ByVal Esperado(,) As Double, ByVal Real(,) As Double)
        Assert.Equal(Esperado.GetUpperBound(0), Real.GetUpperBound(0))
        Assert.Equal(Esperado.GetUpperBound(1), Real.GetUpperBound(1))
        For i As Integer = 0 To Esperado.GetUpperBound(0)
            For j As Integer = 0 To Esperado.GetUpperBound(1)
                Assert.Equal(Esperado(i, j), Real(i, j), 9)
            Next
        Next
    End Sub

    <Fact>
    Public Sub PseudoInversa_DeUnaMatrizSingularConFilaYColumnaCero()
        Dim P(,) As Double = MatrixClass.PseudoInversePRO(A)
        Iguales(A, MatrixClass.Multiply(MatrixClass.Multiply(A, P), A))
        Iguales(P, MatrixClass.Multiply(MatrixClass.Multiply(P, A), P))
        ' On indices 1 to 3 it is the inverse, and row and column 0 stay zero.
        Iguales({{0, 0, 0, 0}, {0, 1, 0, 0}, {0, 0, 1, 0}, {0, 0, 0, 1}}, MatrixClass.Multiply(A, P))
    End Sub

    <Fact>
    Public Sub Cholesky_EsTriangularInferiorYReproduceLaMatriz()
        Dim L(,) As Double = MatrixClass.Cholesky(A)
        For i As Integer = 0 To 3
            For j As Integer = i + 1 To 3
                Assert.Equal(0, L(i, j))
            Next
        Next
        Iguales(A, MatrixClass.Multiply(L, MatrixClass.Transpose(L)))
    End Sub
End Class
