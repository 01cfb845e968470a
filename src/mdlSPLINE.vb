''' <summary>
''' Fits a piecewise cubic spline through sample points and evaluates it. Func4Spline builds an
''' augmented linear system in a local matrix and hands it to SolveEquation, which reduces it in
''' place and writes the four coefficients of each segment into the shared Solx array. GetSPLINEy
''' only reads Solx, so Func4Spline must run first with the same X and Y arrays.
''' </summary>
Module mdlSPLINE
    Public Solx(500) As Single
    Public Sub Func4Spline(ByVal X() As Single, ByVal Y() As Single)
        ''solve spline curve fitting equation
        ''To matrix form
        Dim TT(200, 200) As Single 'math matrix
        Dim I As Integer
        Dim n1 As Integer
        ' Segments join X(0) through X(n1-1); with n1 = 4 there are 3 segments, 12 unknowns and
        ' right-hand side column 13.
        n1 = UBound(X)

        For I = 1 To n1 - 1
            TT(2 * I - 1, 1 + 4 * (I - 1)) = X(I - 1) ^ 3
            TT(2 * I - 1, 2 + 4 * (I - 1)) = X(I - 1) ^ 2
            TT(2 * I - 1, 3 + 4 * (I - 1)) = X(I - 1)
            TT(2 * I - 1, 4 + 4 * (I - 1)) = 1
            TT(2 * I - 1, 4 * n1 - 4 + 1) = Y(I - 1)
            TT(2 * I, 1 + 4 * (I - 1)) = X(I) ^ 3
            TT(2 * I, 2 + 4 * (I - 1)) = X(I) ^ 2
            TT(2 * I, 3 + 4 * (I - 1)) = X(I)
            TT(2 * I, 4 + 4 * (I - 1)) = 1
            TT(2 * I, 4 * n1 - 4 + 1) = Y(I)
        Next I
        For I = 1 To n1 - 2
            TT(2 * n1 - 2 + I, 1 + 4 * (I - 1)) = 3 * X(I) ^ 2
            TT(2 * n1 - 2 + I, 2 + 4 * (I - 1)) = 2 * X(I)
            TT(2 * n1 - 2 + I, 3 + 4 * (I - 1)) = 1
            TT(2 * n1 - 2 + I, 5 + 4 * (I - 1)) = -3 * X(I) ^ 2
            TT(2 * n1 - 2 + I, 6 + 4 * (I - 1)) = -2 * X(I)
            TT(2 * n1 - 2 + I, 7 + 4 * (I - 1)) = -1
        Next I
        ' The matching second-derivative rows keep curvature continuous at interior knots.
        For I = 1 To n1 - 2
            TT(3 * n1 - 4 + I, 1 + 4 * (I - 1)) = 6 * X(I)
            TT(3 * n1 - 4 + I, 2 + 4 * (I - 1)) = 2
            TT(3 * n1 - 4 + I, 3 + 4 * (I - 1)) = 0
            TT(3 * n1 - 4 + I, 5 + 4 * (I - 1)) = -6 * X(I)
            TT(3 * n1 - 4 + I, 6 + 4 * (I - 1)) = -2
            TT(3 * n1 - 4 + I, 7 + 4 * (I - 1)) = 0
        Next I
        ' The end slope at X(n1-1) is set to the chord slope of the last segment.
        TT(4 * n1 - 5, 4 * n1 - 7) = 3 * X(n1 - 1) ^ 2
        TT(4 * n1 - 5, 4 * n1 - 6) = 2 * X(n1 - 1)
        TT(4 * n1 - 5, 4 * n1 - 5) = 1
        ' Equal X values would divide by zero, so a tiny divisor stands in for the gap.
        If X(n1 - 1) <> X(n1 - 2) Then
            TT(4 * n1 - 5, 4 * n1 - 4 + 1) = (Y(n1 - 1) - Y(n1 - 2)) / (X(n1 - 1) - X(n1 - 2))
        Else
            TT(4 * n1 - 5, 4 * n1 - 4 + 1) = (Y(n1 - 1) - Y(n1 - 2)) / 1.0E-20
        End If

        ' The last row sets the start slope at X(0) to the chord slope of the first segment.
        TT(4 * n1 - 4, 1) = 3 * X(0) ^ 2
        TT(4 * n1 - 4, 2) = 2 * X(0)
        TT(4 * n1 - 4, 3) = 1
        If X(1) <> X(0) Then
            TT(4 * n1 - 4, 4 * n1 - 4 + 1) = (Y(1) - Y(0)) / (X(1) - X(0))
        Else
            TT(4 * n1 - 4, 4 * n1 - 4 + 1) = (Y(1) - Y(0)) / 1.0E-20
        End If


        Call SolveEquation(TT, 4 * n1 - 4)

    End Sub
    Public Function GetSPLINEy(ByVal X() As Single, ByVal Y() As Single, ByVal X1 As Single) As Single
        Dim I As Integer
        Dim N1 As Integer
        N1 = UBound(X)
        For I = 1 To N1 - 1
            ' A negative product means X1 lies strictly inside the segment; at a knot or outside
            ' the range nothing is assigned and the function returns 0.
            If ((X1 - X(I - 1)) * (X1 - X(I))) < 0 Then
                GetSPLINEy = Solx(4 * I - 3) * X1 ^ 3 + Solx(4 * I - 2) * X1 ^ 2 + Solx(4 * I - 1) * X1 + Solx(4 * I)
            End If
        Next
    End Function
    ''' <summary>
    ''' Gauss-Jordan elimination on the augmented matrix t, with rows 1 to n and right-hand side in
    ''' column n+1; Exit Sub leaves Solx unchanged when no nonzero pivot is found.
    ''' </summary>
    Private Sub SolveEquation(ByVal t(,) As Single, ByVal n As Integer)
        Dim N1 As Integer, I, J, K, L, RowOffset As Integer, M As Integer, Det As Single, PivotCol As Integer
        Dim S As Single
        ''SolvebyLinearEqution
        N1 = n - 1
        For J = 1 To N1
            ' A zero pivot is swapped with successively lower rows until a nonzero one arrives.
            While t(J, J) = 0 ''避免主元为零
                RowOffset = RowOffset + 1
                If RowOffset + 1 > n Then Exit Sub
                For I = 1 To n + 1
                    S = t(J, I)
                    t(J, I) = t(J + RowOffset, I)
                    t(J + RowOffset, I) = S
                Next I
                L = L + 1
            End While
            ''Dele with X(J+1)~X(n)
            RowOffset = 0
            For K = J + 1 To n
                ' Columns run downward so that t(K, J) is still unchanged while the columns to its
                ' right are updated.
                For M = n + 1 To 1 Step -1
                    t(K, M) = t(K, M) - t(K, J) * (t(J, M) / t(J, J))
                Next
            Next K
        Next J

        ''Clander
        Det = 1
        For I = 1 To n
            Det = Det * t(I, I)
        Next I
        RowOffset = 0
        For K = n To 2 Step -1
            While t(K, K) = 0 ''Avoid main element 0
                RowOffset = RowOffset + 1
                If RowOffset + K - 1 > n Then Exit Sub

                For I = 1 To n + 1
                    S = t(K, I)
                    t(K, I) = t(K - RowOffset, I)
                    t(K - RowOffset, I) = S
                Next I
            End While

            For J = 1 To K - 1
                For I = 1 To n + 1
                    ' Column K is skipped so the factor t(J, K)/t(K, K) stays valid for the later
                    ' columns, and it is zeroed afterwards.
                    If I = K Then
                        S = J
                        PivotCol = I
                    Else
                        t(J, I) = t(J, I) - t(K, I) * (t(J, K) / t(K, K))
                    End If
                Next I
                t(S, PivotCol) = 0
            Next J
        Next K
        ''End
        For J = 1 To n
            ' The matrix is now diagonal, so each unknown is its right-hand side divided by its
            ' pivot.
            Solx(J) = t(J, n + 1) / t(J, J)
        Next J
    End Sub

End Module
