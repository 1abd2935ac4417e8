''' <summary>
''' Smooths a series of doubles with a symmetric, integer-weighted moving window. The constructor
''' fills a table of eleven weight rows; that table is written nowhere else, so it must be built
''' before filtering. SavgolFilter picks one row from the requested Degree and convolves every point
''' that has a full window. It then copies the first and last smoothed values outward over the
''' margins.
''' </summary>
Public Class Filter

    ' Savitsky-Golay smoothing function
    ' Integer array last element is the Divisor
    ' Resultant array is divided by divisor after smoothing

    Dim CoefLen As Integer = 13
    ''' <summary>
    ''' Row r holds the centre weight at column 0 and the weight for offset k on either side at
    ''' column k, zero past the half width r + 2; column 13 (CoefLen) is the divisor. Each row's
    ''' centre plus twice its side weights equals its divisor, e.g. row 0: 17 + 2·12 + 2·(−3) = 35.
    ''' </summary>
    Dim coef(10, 13) As Integer
    Public Sub New()

        coef(0, 0) = 17 : coef(0, 1) = 12 : coef(0, 2) = -3 : coef(0, 3) = 0 : coef(0, 4) = 0
        coef(0, 5) = 0 : coef(0, 6) = 0 : coef(0, 7) = 0 : coef(0, 8) = 0 : coef(0, 9) = 0
        coef(0, 10) = 0 : coef(0, 11) = 0 : coef(0, 12) = 0 : coef(0, 13) = 35

        coef(1, 0) = 7 : coef(1, 1) = 6 : coef(1, 2) = 3 : coef(1, 3) = -2 : coef(1, 4) = 0
        coef(1, 5) = 0 : coef(1, 6) = 0 : coef(1, 7) = 0 : coef(1, 8) = 0 : coef(1, 9) = 0
        coef(1, 10) = 0 : coef(1, 11) = 0 : coef(1, 12) = 0 : coef(1, 13) = 21

        coef(2, 0) = 59 : coef(2, 1) = 54 : coef(2, 2) = 39 : coef(2, 3) = 14 : coef(2, 4) = -21
        coef(2, 5) = 0 : coef(2, 6) = 0 : coef(2, 7) = 0 : coef(2, 8) = 0 : coef(2, 9) = 0
        coef(2, 10) = 0 : coef(2, 11) = 0 : coef(2, 12) = 0 : coef(2, 13) = 231

        coef(3, 0) = 89 : coef(3, 1) = 84 : coef(3, 2) = 69 : coef(3, 3) = 44 : coef(3, 4) = 9
        coef(3, 5) = -36 : coef(3, 6) = 0 : coef(3, 7) = 0 : coef(3, 8) = 0 : coef(3, 9) = 0
        coef(3, 10) = 0 : coef(3, 11) = 0 : coef(3, 12) = 0 : coef(3, 13) = 429

        coef(4, 0) = 25 : coef(4, 1) = 24 : coef(4, 2) = 21 : coef(4, 3) = 16 : coef(4, 4) = 9
        coef(4, 5) = 0 : coef(4, 6) = -11 : coef(4, 7) = 0 : coef(4, 8) = 0 : coef(4, 9) = 0
        coef(4, 10) = 0 : coef(4, 11) = 0 : coef(4, 12) = 0 : coef(4, 13) = 143

        coef(5, 0) = 167 : coef(5, 1) = 162 : coef(5, 2) = 147 : coef(5, 3) = 122 : coef(5, 4) = 87
        coef(5, 5) = 42 : coef(5, 6) = -13 : coef(5, 7) = -78 : coef(5, 8) = 0 : coef(5, 9) = 0
        coef(5, 10) = 0 : coef(5, 11) = 0 : coef(5, 12) = 0 : coef(5, 13) = 1105

        coef(6, 0) = 43 : coef(6, 1) = 42 : coef(6, 2) = 39 : coef(6, 3) = 34 : coef(6, 4) = 27
        coef(6, 5) = 18 : coef(6, 6) = 7 : coef(6, 7) = -6 : coef(6, 8) = -21 : coef(6, 9) = 0
        coef(6, 10) = 0 : coef(6, 11) = 0 : coef(6, 12) = 0 : coef(6, 13) = 323

        coef(7, 0) = 269 : coef(7, 1) = 264 : coef(7, 2) = 249 : coef(7, 3) = 224 : coef(7, 4) = 189
        coef(7, 5) = 144 : coef(7, 6) = 89 : coef(7, 7) = 24 : coef(7, 8) = -51 : coef(7, 9) = -136
        coef(7, 10) = 0 : coef(7, 11) = 0 : coef(7, 12) = 0 : coef(7, 13) = 2261

        coef(8, 0) = 329 : coef(8, 1) = 324 : coef(8, 2) = 309 : coef(8, 3) = 284 : coef(8, 4) = 249
        coef(8, 5) = 204 : coef(8, 6) = 149 : coef(8, 7) = 84 : coef(8, 8) = 9 : coef(8, 9) = -76
        coef(8, 10) = -171 : coef(8, 11) = 0 : coef(8, 12) = 0 : coef(8, 13) = 3059

        coef(9, 0) = 79 : coef(9, 1) = 78 : coef(9, 2) = 75 : coef(9, 3) = 70 : coef(9, 4) = 63
        coef(9, 5) = 54 : coef(9, 6) = 43 : coef(9, 7) = 30 : coef(9, 8) = 15 : coef(9, 9) = -2
        coef(9, 10) = -21 : coef(9, 11) = -42 : coef(9, 12) = 0 : coef(9, 13) = 805

        coef(10, 0) = 467 : coef(10, 1) = 462 : coef(10, 2) = 447 : coef(10, 3) = 422 : coef(10, 4) = 387
        coef(10, 5) = 342 : coef(10, 6) = 287 : coef(10, 7) = 222 : coef(10, 8) = 147 : coef(10, 9) = 62
        coef(10, 10) = -33 : coef(10, 11) = -138 : coef(10, 12) = -253 : coef(10, 13) = 5175
    End Sub
    ''' <summary>
    ''' Returns a new array of the same length and leaves DataIn unchanged. Degree is the window
    ''' width in points and is clamped to 5..25; only 0 skips smoothing.
    ''' </summary>
    Public Function SavgolFilter(ByVal DataIn() As Double, ByVal Degree As Integer) As Double()

        Dim DataOut(DataIn.Length - 1) As Double

        Dim m, c, p, l, indxCoefDeg, divisor As Integer
        Dim sum As Double
        ' The copy means both return paths hand back a separate array rather than DataIn itself.
        If Degree = 0 Then   '0 degree so return same array
            Array.Copy(DataIn, DataOut, DataIn.Length)
            Return DataOut
        End If

        ' Negative degrees and degrees 1 to 4 all become 5.
        If Degree < 5 Then Degree = 5
        If Degree > 25 Then Degree = 25
        ' Degree 5 gives (3\2) − 1 = 0 and 25 gives (23\2) − 1 = 10; 6 and 7 both map to row 1,
        ' matching c = 3.
        indxCoefDeg = (Degree - 2) \ 2 - 1 ' calculate index for coef array
        m = CInt((Degree + 1) / 2)   'calculate margin points
        ' Half width of the row's window, 2 for Degree 5 and 12 for Degree 25; an even Degree
        ' takes the next odd window, so 6 gives 3.
        c = Degree \ 2
        ' The divisor equals the sum of all window weights, so a constant input keeps its level.
        divisor = coef(indxCoefDeg, CoefLen)
        ' Only points with c neighbours on both sides are computed here; the c points at each end
        ' are filled afterwards.
        For p = c To DataIn.Length - c - 1
            sum = 0
            sum += DataIn(p) * coef(indxCoefDeg, 0)
            ' Mirror-image samples share one weight, so each step adds both. Degree 5 on 1,2,3,4,5
            ' at p = 2 gives 17·3 + 12·(2+4) − 3·(1+5) = 105, and 105/35 = 3.
            For l = 1 To c
                sum += DataIn(-l + p) * coef(indxCoefDeg, l)
                sum += DataIn(l + p) * coef(indxCoefDeg, l)
            Next
            DataOut(p) = sum / divisor
        Next


        ' Indices 0 through c take the first computed value, DataOut(c), so the start is flat
        ' instead of left at zero.
        For p = 0 To c
            DataOut(p) = DataOut(c)     ' repeat corrected points at start 

        Next

        ' The tail works the same way: from Length − c − 1, the last computed index, to the end,
        ' every element takes that value.
        For p = DataIn.Length - c - 1 To DataIn.Length - 1
            DataOut(p) = DataOut(DataIn.Length - c - 1)  ' repeat last corrected point to end
        Next


        Return DataOut


    End Function
End Class
