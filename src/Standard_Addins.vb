' Fits a least-squares polynomial to points added one at a time, and declares Win32 GDI and user32
' entry points with raster-operation codes for screen copying. AddPoint accumulates power sums of
' x and y. Solve is deferred until Evaluate or Coefficient asks for a value. It builds the
' normal-equation matrix from those sums with popmat and solves it with gaussconx, which fills
' coeffs. Changing Degree or calling Reset wipes the sums, so the degree must be set before any
' points are added.
Option Strict Off
Option Explicit On
Public Class PolynomialRegressor
    '===============================Class to handle regressions===============================
    'Inputs are x and y coordinates upto the order of regress_deg(originally specified)
    'Output is the respective coefficients stored in a vector (zero based i.e a0, a1...) which are 
    ' used to calculate the desired y values. 

    Private Const MAXCOEFF As Integer = 12 'Largest allowed degree of regress_Degree
    Dim regress_Degree As Integer
    Dim coeffsReady As Boolean
    ''' <summary>
    ''' Power sums of x: a(k) holds the sum of x^k for k up to twice the degree, and a(0) doubles as
    ''' the point count.
    ''' </summary>
    Dim a(2 * MAXCOEFF) As Double
    ''' <summary>
    ''' B(k) holds the sum of y*x^k, the right-hand side of the normal equations.
    ''' </summary>
    Dim B(MAXCOEFF) As Double
    ''' <summary>
    ''' Augmented matrix: columns 0..N hold the system and column N+1 holds the right-hand side.
    ''' </summary>
    Dim a_mat(MAXCOEFF, MAXCOEFF + 1) As Double
    Dim coeffs(MAXCOEFF) As Double
    Dim sumX As Double
    Dim sumY As Double
    Dim sumXY As Double
    Dim sumY_2 As Double
    Dim sumX_2 As Double
    Dim numPts As Integer
    Dim rSquared_ As Double
    Public Sub New()
        MyBase.New()
        Call Reset()
        regress_Degree = 2 'Default to quadratic regression model
    End Sub
    Private Sub gaussconx(ByVal N As Integer)
        Dim i, j, K As Integer
        Dim s, max As Double
        max = N + 1

        ' Partial pivoting: find the row at or below j with the largest magnitude in column j and
        ' swap it up. With degree 1 and points (0,1),(1,3), the rows are [2,1|4] and [1,1|3], and
        ' row 0 is already the pivot.
        For j = 0 To N
            i = j
            s = System.Math.Abs(a_mat(i, j))
            For K = j + 1 To N
                If s < System.Math.Abs(a_mat(K, j)) Then
                    i = K
                    s = System.Math.Abs(a_mat(i, j))
                End If
            Next
            If j < i Then
                For K = j To max
                    s = a_mat(j, K)
                    a_mat(j, K) = a_mat(i, K)
                    a_mat(i, K) = s
                Next
            End If

            For K = j + 1 To N
                ' A zero pivot skips elimination for this column instead of dividing by zero. In
                ' the example, s=0.5, which turns row 1 into [0,0.5|1].
                If a_mat(j, j) <> 0 Then
                    s = a_mat(K, j) / a_mat(j, j)
                    a_mat(K, j) = 0
                    For i = j + 1 To max
                        a_mat(K, i) = a_mat(K, i) - a_mat(j, i) * s
                    Next
                End If
            Next
        Next
        '' subs for back

        For K = N To 0 Step -1
            ' Back substitution from the last row upward. In the example, coeffs(1)=1/0.5=2 and
            ' coeffs(0)=(4-1*2)/2=1, giving y=1+2x.
            s = a_mat(K, max)
            For j = K + 1 To N
                s = s - a_mat(K, j) * coeffs(j)
            Next
            ' With a zero diagonal, coeffs(K) keeps whatever value it held before.
            If a_mat(K, K) <> 0 Then coeffs(K) = s / a_mat(K, K)
        Next
        coeffsReady = True
    End Sub

    Private Sub popmat(ByVal N As Integer)
        Dim i, j As Integer
        For i = 0 To N
            For j = 0 To N
                ' Hankel layout: entry (i,j) is the sum of x^(i+j), so the whole matrix comes from
                ' the a vector alone.
                a_mat(i, j) = a(i + j)
            Next
            a_mat(i, N + 1) = B(i)
        Next
    End Sub
    ''' <summary>
    ''' Rewrites only the right-hand column for a smaller N and leaves the rest of a_mat as
    ''' gaussconx left it.
    ''' </summary>
    Private Sub popmatEx(ByVal N As Integer)
        Dim j As Integer
        For j = 0 To N
            a_mat(j, N + 1) = B(j)
        Next
    End Sub
    Private Sub Solve()
        Dim SR As Integer
        SR = regress_Degree
        ' The fit degree is capped at one less than the point count, so two points with degree 2
        ' give a straight line. With no points, SR is -1 and nothing is solved.
        If SampleCount <= SR Then SR = SampleCount - 1
        If SR < 0 Then Exit Sub
        popmat(SR)

        On Error Resume Next

        gaussconx((SR))

        ' After an error, the loop drops the working degree while it stays above 1, but it does
        ' not call gaussconx again.
        While (Err.Number <> 0) And (1 < SR)
            Err.Clear()
            coeffs(0) = 0
            SR = SR - 1
            popmatEx(SR)
        End While
        On Error GoTo 0
    End Sub
    Public Sub Reset()
        Dim i As Integer
        coeffsReady = False
        For i = 0 To MAXCOEFF
            a(i) = 0.0
            ' Together with the line above, this clears indices 0..2*MAXCOEFF, which covers every
            ' power sum AddPoint can touch.
            a(i + MAXCOEFF) = 0.0
            B(i) = 0.0
            coeffs(i) = 0
        Next i
        sumX = 0.0
        sumY = 0.0
        sumXY = 0.0
        sumY_2 = 0.0
        sumX_2 = 0.0
        numPts = 0
        rSquared_ = 0.0
    End Sub
    Default Public Property Coefficient(ByVal index As Integer) As Double
        Get
            If Not coeffsReady Then Solve()
            Dim ind, res As Integer
            ' A negative index is treated as its absolute value. An index above the effective
            ' degree returns 0 rather than a stale coefficient.
            ind = System.Math.Abs(index)
            res = regress_Degree
            If SampleCount <= res Then res = SampleCount - 1
            If res < ind Then
                Coefficient = 0
            Else
                Coefficient = coeffs(ind)
            End If
        End Get

        Set(ByVal Value As Double)
            'Nothing here
        End Set
    End Property
    Public Property Degree() As Integer
        Get
            Degree = regress_Degree
        End Get

        Set(ByVal Value As Integer)
            ' An out-of-range value raises error 6000. A valid value calls Reset first, so
            ' changing the degree discards every point added so far.
            If Value < 0 Or (MAXCOEFF < Value) Then
                Err.Raise(6000, "RegressionObject", Value & " is an invalid property value! Use 0<= Degree <= " & MAXCOEFF)
            Else
                Call Reset()
                regress_Degree = Value
            End If
        End Set
    End Property


    Public Property SampleCount() As Integer
        Get
            ' The point count is read back from a(0), which AddPoint increments once per point.
            SampleCount = CType(a(0), Integer)
        End Get
        Set(ByVal Value As Integer)
            'Nothing here
        End Set
    End Property

    Public Sub AddPoint(ByVal x As Double, ByVal y As Double)
        Dim i, stop_ As Integer
        Dim xn As Double
        coeffsReady = False
        stop_ = 2 * regress_Degree
        xn = 1
        ' Every call invalidates the solved coefficients, so the next Evaluate or Coefficient read
        ' solves again.
        a(0) = a(0) + 1
        B(0) = B(0) + y
        sumX = sumX + x
        sumY = sumY + y
        sumXY = sumXY + x * y
        sumY_2 = sumY_2 + x * x
        sumX_2 = sumX_2 + y * y
        numPts = numPts + 1
        ' Up to the degree, each x power feeds both a and B. Above it, up to 2*degree, only a is
        ' needed.
        For i = 1 To regress_Degree
            xn = xn * x
            a(i) = a(i) + xn
            B(i) = B(i) + y * xn
        Next i
        For i = regress_Degree + 1 To stop_
            xn = xn * x
            a(i) = a(i) + xn
        Next i
    End Sub
    Public Function Evaluate(ByVal xVal As Double) As Double
        If Not coeffsReady Then Solve()
        Dim yVal As Double
        Dim i, res As Integer
        Dim ndgr, cv As Double
        With Me
            ' Pearson correlation squared between x and y. Here sumY_2 holds the sum of x*x and
            ' sumX_2 the sum of y*y, as AddPoint fills them, so the formula pairs them correctly.
            ' The result describes a straight-line relation regardless of the fitted degree.
            ndgr = numPts * sumXY - sumX * sumY
            cv = System.Math.Sqrt((numPts * sumY_2 - sumX ^ 2) * (numPts * sumX_2 - sumY ^ 2))
            ' With zero spread in the data, r squared is reported as 1.
            If cv = 0 Then
                rSquared_ = 1
            Else
                rSquared_ = System.Math.Pow(ndgr / cv, 2)
            End If
        End With
        yVal = 0.0
        res = regress_Degree
        If SampleCount <= res Then res = SampleCount - 1

        ' Sums coeffs(i)*x^i only up to the capped degree, matching the terms Solve produced.
        For i = 0 To res
            yVal = yVal + coeffs(i) * xVal ^ i
        Next i
        Evaluate = yVal
    End Function
    ''' <summary>
    ''' Updated only inside Evaluate, so this reads 0 after Reset until Evaluate has been called.
    ''' </summary>
    Public Function GetRSquared() As Double
        GetRSquared = rSquared_
    End Function

    Public Function FormatEquation() As String
        'Outputs regression equation as a string 
        Dim s As String
        Dim res, i As Integer
        res = regress_Degree
        If SampleCount <= res Then res = SampleCount - 1
        ' Does not call Solve, so the text reflects coeffs as last solved. The constant and x
        ' terms are always printed, even when the capped degree is 0.
        s = Format(coeffs(0), "#####0.0000000") & " + " & Format(coeffs(1), "#####0.0000000") & "x"
        For i = 2 To res
            s = s & " + " & Format(coeffs(i), "#####0.0000000") & "x^" & Format(i, "")
        Next i
        FormatEquation = s
    End Function
End Class
Friend Module GdiNative
    ''' <summary>
    ''' Raw Win32 calls for copying pixels between device contexts. Handles returned by the create
    ''' and get calls are released through DeleteObject, DeleteDC and ReleaseDC.
    ''' </summary>
    Declare Auto Function BitBlt Lib "gdi32.DLL" ( _
        ByVal hDestDC As IntPtr, _
        ByVal x As Integer, _
        ByVal y As Integer, _
        ByVal nWidth As Integer, _
        ByVal nHeight As Integer, _
        ByVal hSrcDC As IntPtr, _
        ByVal xSrc As Integer, _
        ByVal ySrc As Integer, _
        ByVal dwRop As Integer) As Boolean

    Declare Auto Function GetDesktopWindow Lib "user32.DLL" ( _
        ) As IntPtr

    Declare Auto Function GetWindowDC Lib "user32.DLL" ( _
        ByVal hWnd As IntPtr) As IntPtr

    Declare Auto Function CreateCompatibleDC Lib "gdi32.DLL" ( _
        ByVal hDC As IntPtr) As IntPtr

    Declare Auto Function CreateCompatibleBitmap Lib "gdi32.DLL" ( _
        ByVal hDC As IntPtr, _
        ByVal nWidth As Integer, _
        ByVal nHeight As Integer) As IntPtr

    Declare Auto Function SelectObject Lib "gdi32.DLL" ( _
        ByVal hDC As IntPtr, _
        ByVal hGDIObj As IntPtr) As IntPtr

    Declare Auto Function DeleteObject Lib "gdi32.DLL" ( _
        ByVal hGDIObj As IntPtr) As IntPtr

    Declare Auto Function DeleteDC Lib "gdi32.DLL" ( _
        ByVal hDC As IntPtr) As IntPtr

    Declare Auto Function ReleaseDC Lib "user32.DLL" ( _
        ByVal hWnd As IntPtr, _
        ByVal hDC As IntPtr) As Boolean

    Public Enum CaptureSource As Integer
        Desktop = 1
        Window = 2
    End Enum

    ''' <summary>
    ''' Standard raster-operation codes passed as the dwRop argument of BitBlt.
    ''' </summary>
    Public Enum RasterOperation As Integer
        SourceCopy = &HCC0020
        SourcePaint = &HEE0086
        SourceAnd = &H8800C6
        SourceInvert = &H660046
        SourceErase = &H440328
        NotSourceCopy = &H330008
        NotSourceErase = &H1100A6
        MergeCopy = &HC000CA
        MergePaint = &HBB0226
        PatCopy = &HF00021
        PatPaint = &HFB0A09
        PatInvert = &H5A0049
        DestInvert = &H550009
        Blackness = &H42
        Whiteness = &HFF0062
        CaptureBlt = &H40000000
    End Enum
End Module
