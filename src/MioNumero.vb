' Models a complex number that keeps its rectangular parts (rval, ival) and its polar parts
' (modulus, amplitude) side by side as realnum values. Constructors and widening conversions fill
' all four fields from a real value. The arithmetic operators work out one form and then call
' adjust. Depending on which fields pass validfr, adjust rebuilds the other form. findamp gets the
' angle from the rectangular parts, and fw and fr write the four fields to a "*"-separated string
' and read them back in the same order.
Imports System.Math

Public Class MioNumero

    ''' <summary>
    ''' amplitude is an angle in radians: a negative real gets PI, and i gets PI / 2.
    ''' </summary>
    Public rval, ival, modulus, amplitude As realnum

    Sub New()
        rval = New realnum
        ival = New realnum
        modulus = New realnum
        amplitude = New realnum
    End Sub


    Sub New(ByVal x As MioNumero)

        rval = x.rval
        ival = x.ival
        modulus = x.modulus
        amplitude = x.amplitude

    End Sub


    Sub New(ByVal x As Integer)

        modulus = Abs(x)
        ' A negative real lies on the negative axis, so -3 gets modulus 3 and amplitude PI.
        If x < 0 Then
            amplitude = PI
        Else
            amplitude = 0
        End If
        rval = x
        ival = 0

    End Sub

    Sub New(ByVal x As Double)

        rval = x
        modulus = Abs(x)
        If x < 0 Then
            amplitude = PI
        Else
            amplitude = 0
        End If
        ival = 0

    End Sub


    Function real() As Boolean
        If ival = 0 Then
            real = True
        Else
            real = False
        End If
    End Function


    ''' <summary>
    ''' Tries denominators 1 to 999 and stops at the first y for which y * val, rounded to 15
    ''' decimals, is whole. For 0.75 it fails at 1, 2 and 3 and stops at 4 with num 3 and den 4, so
    ''' the fraction comes out in lowest terms. If no y works, f is False and num and den keep the
    ''' values they came in with.
    ''' </summary>
    Public Shared Sub findfract(ByVal val As Double, ByRef f As Boolean, ByRef num As Long, ByRef den As Long)
        ' e' un cacchio sol!

        For y As Integer = 1 To 999 Step 1
            Dim cazzo_di_numero As Double = y * val
            ' The rounding lets a product that misses a whole number only by floating error still
            ' count as whole.
            cazzo_di_numero = Round(cazzo_di_numero, 15)
            If cazzo_di_numero = Truncate(cazzo_di_numero) Then
                f = True
                num = CLng(cazzo_di_numero)

                den = y
                Exit Sub
            End If
        Next
        f = False
    End Sub


    ''' <summary>
    ''' Finds the angle from the signs of the two parts. Atan gives the reference angle, which the
    ''' first quadrant keeps. A negative rval turns it into PI minus that angle, and a negative
    ''' imaginary part then makes it negative. For rval -1 and ival -1 this gives 0.785, then 2.356,
    ''' then -2.356.
    ''' </summary>
    Sub findamp()

        ' Both parts zero have no angle, so amplitude is set to 0 before dividing by rval.
        If ival = 0 And rval = 0 Then
            amplitude = 0
            Exit Sub
        End If

        amplitude = Abs(Atan(ival / rval))
        If ((ival = 0 Or ival > 0) And (rval = 0 Or rval > 0)) Then Exit Sub
        If rval < 0 Then
            amplitude = PI - amplitude
            If ival < 0 Then
                amplitude = -amplitude
                Exit Sub
            End If
        Else
            amplitude = -amplitude
        End If
    End Sub

    Public Shared Operator +(ByVal a As MioNumero, ByVal b As MioNumero) As MioNumero

        Dim t As New MioNumero
        t.rval = a.rval + b.rval
        t.ival = a.ival + b.ival

        ' Sums and differences are worked in rectangular form, and the polar form is then rebuilt
        ' from the result.
        t.modulus = Sqrt(t.rval ^ 2 + t.ival ^ 2)

        t.findamp()
        t.adjust()
        Return t

    End Operator


    Public Shared Operator -(ByVal a As MioNumero, ByVal b As MioNumero) As MioNumero

        Dim t As New MioNumero

        t.rval = a.rval - b.rval
        t.ival = a.ival - b.ival
        t.modulus = Sqrt(t.rval ^ 2 + t.ival ^ 2)
        t.findamp()

        t.adjust()
        Return t

    End Operator


    Public Shared Operator -(ByVal a As MioNumero) As MioNumero


        'dichiaro
        Dim c As New MioNumero(a)

        'amplito mettendovi "a"
        c.rval = -a.rval
        c.ival = -a.ival
        c.modulus = a.modulus
        ' Negating adds a half turn. Subtracting PI and adding 2*PI to anything below -PI keeps
        ' the angle in range, so -3PI/4 becomes -7PI/4 and then PI/4.
        c.amplitude = c.amplitude - PI
        If c.amplitude < -PI Then
            c.amplitude = c.amplitude + PI * 2
        End If
        Return c

    End Operator


    Public Shared Operator *(ByVal a As MioNumero, ByVal b As MioNumero) As MioNumero

        Dim t As New MioNumero
        ' Uses (ac - bd) + (ad + bc)i for the parts. In polar form it multiplies the moduli and
        ' adds the angles, and the sum is not wrapped here.
        t.rval = a.rval * b.rval - a.ival * b.ival
        t.ival = a.rval * b.ival + a.ival * b.rval

        t.modulus = a.modulus * b.modulus
        t.amplitude = a.amplitude + b.amplitude

        t.adjust()

        Return t
    End Operator


    Public Shared Operator /(ByVal a As MioNumero, ByVal b As MioNumero) As MioNumero
        Dim t As New MioNumero
        Dim subs As realnum

        ' subs is the squared size of b, which becomes the denominator once both sides are
        ' multiplied by b's conjugate.
        subs = b.rval ^ 2 + b.ival ^ 2

        t.rval = (a.rval * b.rval + a.ival * b.ival) / subs
        t.ival = (a.ival * b.rval - a.rval * b.ival) / subs

        t.modulus = a.modulus / b.modulus
        t.amplitude = a.amplitude - b.amplitude

        t.adjust()

        Return t
    End Operator


    Public Shared Operator Mod(ByVal a As MioNumero, ByVal b As MioNumero) As MioNumero

        Dim t As New MioNumero

        ' The remainder is taken only when both values are real. Otherwise the result is NaN,
        ' produced through the Double widening conversion.
        If a.real And b.real Then
            t.rval = a.rval Mod b.rval
            t.modulus = Math.Abs(t.rval)
            If t.rval < 0 Then
                t.amplitude = PI
            End If
        Else
            t = Double.NaN
        End If
        t.adjust()
        Return t
    End Operator


    Public Shared Operator ^(ByVal a As MioNumero, ByVal b As MioNumero) As MioNumero

        Dim t As New MioNumero
        Dim subs1, subs2 As realnum
        subs1 = Cos(b.amplitude)
        subs2 = E

        Dim subs3 As realnum = Math.Sin(b.amplitude)
        ' Follows a^b = exp(b * log a), with log a = ln|a| + i*amplitude of a and b in polar form.
        ' The new modulus is |a|^(|b|cos) * e^(-amplitude of a * |b|sin), the new angle is
        ' |b|sin*ln|a| + amplitude of a * |b|cos, and the rectangular parts are then built from
        ' both.
        t.modulus = a.modulus ^ (b.modulus * subs1) * subs2 ^ (-a.amplitude * b.modulus * subs3)
        t.amplitude = b.modulus * Math.Sin(b.amplitude) * Math.Log(a.modulus) + a.amplitude * b.modulus * subs1
        t.amplitude = t.amplitude Mod (PI * 2)

        t.rval = t.modulus * Math.Cos(t.amplitude)
        t.ival = t.modulus * Math.Sin(t.amplitude)

        t.adjust()
        Return t
    End Operator


    Public Shared Widening Operator CType(ByVal x As Long) As MioNumero

        ' A Long goes through Double, so values beyond 2^53 lose precision.
        Dim n As New MioNumero(CDbl(x))

        Return n
    End Operator


    Public Shared Widening Operator CType(ByVal x As Double) As MioNumero

        'dichiaro un num
        Dim n As New MioNumero(x)

        Return n
    End Operator


    Public Shared Narrowing Operator CType(ByVal x As MioNumero) As String

        If x.real Then
            Return CType(x.rval, String)
        End If

        Dim s, s2 As String
        s = CType(x.rval, String)


        ' Writes the sign of ival and then its size, so rval 2 and ival -3 gives "2-3i".
        If x.ival > 0 Then s = s & "+" Else s = s & "-"
        Dim subs As realnum = x.ival
        If subs < 0 Then subs = subs * -1
        s2 = CType(subs, String)
        s = s & s2 & "i"
        Return s


    End Operator


    Public Overrides Function ToString() As String

        Return CType(Me, String)

    End Function


    Shared Function i() As MioNumero
        Dim myI As New MioNumero
        myI.amplitude = PI / 2
        myI.rval = 0
        myI.ival = 1
        myI.modulus = 1
        Return myI
    End Function


    ''' <summary>
    ''' Uses Me's modulus as the length and x's real value as the angle, both rounded to 14
    ''' decimals. With modulus 2 and x = PI this gives rval -2 and ival 0. If either number has an
    ''' imaginary part, the result is NaN.
    ''' </summary>
    Function polarise(ByVal x As MioNumero) As MioNumero
        Dim y As New MioNumero(x)

        If x.ival = 0 And ival = 0 Then
            y.modulus = modulus
            y.amplitude = x.rval
            y.rval = y.modulus * Math.Cos(y.amplitude)
            y.rval = Math.Round(y.rval, 14)
            y.ival = y.modulus * Math.Sin(y.amplitude)
            y.ival = Math.Round(y.ival, 14)

        Else
            y = Double.NaN
        End If
        Return y
    End Function


    Function fw() As String
        Dim s As String
        s = rval.fw & "*" & ival.fw & "*" & modulus.fw & "*" & amplitude.fw

        Return s
    End Function


    ''' <summary>
    ''' The parts are read in the order fw writes them: rval, ival, modulus, amplitude.
    ''' </summary>
    Sub fr(ByRef s As String)

        Dim a(4) As String

        a = s.Split("*"c)

        rval.fr(a(0))
        ival.fr(a(1))
        modulus.fr(a(2))
        amplitude.fr(a(3))

    End Sub


    Private Sub adjust()
        ' An imaginary part within 1e-15 of zero is set to 0, which clears leftovers from cos and
        ' sin.
        If (ival < 0.000000000000001 And ival > -0.000000000000001) Then ival = 0

        ' If all four fields pass validfr, nothing changes. If only the polar pair passes, the
        ' rectangular parts are rebuilt from it. Otherwise, if the rectangular pair passes, the
        ' polar form is rebuilt from that.
        If modulus.validfr And amplitude.validfr And rval.validfr And ival.validfr Then Exit Sub

        If modulus.validfr And amplitude.validfr Then
            rval = modulus * Math.Cos(amplitude)
            rval = Math.Round(rval, 14)
            ival = modulus * Math.Sin(amplitude)
            ival = Math.Round(ival, 14)
            Exit Sub
        End If

        If rval.validfr And ival.validfr Then
            modulus = Math.Sqrt(rval ^ 2 + ival ^ 2)
            findamp()
            If rval = 0 Or ival = 0 Then

                ' On an axis, the polar fields are set straight from the nonzero part. rval -3
                ' gives modulus 3 and amplitude PI, while ival -2 gives modulus 2 and amplitude
                ' -PI/2.
                modulus = ival
                If ival = 0 Then
                    modulus = rval
                    amplitude = 0
                    If rval < 0 Then modulus = modulus * -1 : amplitude = PI
                ElseIf ival < 0 Then
                    modulus = modulus * -1 : amplitude = -PI / 2
                End If
                Exit Sub
            End If
        End If


    End Sub

End Class
