' Builds one randomized multiple-choice projectile-motion problem in the Problemas entry at index
' NumP, with the variant chosen by NumSP from 1 to 15. The routine runs four passes over NumSP in
' a fixed order. First it draws random inputs, then writes them into the statement template. Next
' it computes the correct answer and its units, and last it fills the worked-solution template.
' Between the answer and the worked solution it rounds the answer and derives three distinct
' distractors by scaling it, then writes all four option texts. The Enunciado, OpcionA to OpcionD
' and SolComent fields must already hold templates with the cdVar, cdRes, cdOpt and IdX
' placeholders before the call. Any exception is swallowed by the outer Try, which leaves the
' entry filled only up to the failing step.
Partial Module modExamen

    ''' <summary>
    ''' NumP indexes Problemas and NumSP picks the variant. The same local variables are reused with
    ''' a different physical meaning in each variant, so a local must be read together with the
    ''' NumSP case that sets it.
    ''' </summary>
    Private Sub Crea_Problema_Fis02_TP_1(ByVal NumP As Integer, ByVal NumTP As Integer, ByVal NumSP As Integer)

        ' Tipo is redrawn as -1 or +1 before each distractor and decides whether that distractor
        ' lies below or above the correct answer.
        Dim Tipo As Integer = 0
        Dim NumRand As Integer = 0
        ' The initial value is overwritten by Generate_Random_Id before any use in the variants
        ' that need an identifier.
        Dim IdGen As String = "1234"

        ' SolNum holds the correct answer. It is rounded to NumDec decimals before the distractors
        ' are derived from it, so the distractors use the rounded value.
        Dim SolNum As Single
        ' optB, OptA and opt4 are the three wrong answers. opt4 starts at zero because the OptA
        ' loop compares against it before opt4 is drawn.
        Dim optB As Single = 0
        Dim OptA As Single = 0
        Dim opt4 As Single = 0
        Dim Unitats As String = ""

        ' In most variants m holds a time in seconds, vh a horizontal distance, opt2 an angle in
        ' degrees, b the gravity value, and vx/vy velocity components. Variants 7, 13 and 14 use
        ' some of these letters in other roles.
        Dim opt2 As Single
        Dim b As Single
        Dim m As Single
        Dim t1 As Single = 0
        Dim t2 As Single = 0
        Dim w As Single
        Dim x1 As Single
        Dim x2 As Single
        Dim w1 As Single
        Dim r As Single
        Dim s As Single
        Dim t As Single
        Dim vf1 As Single = 0
        Dim vf2 As Single = 0
        Dim v As Single
        Dim vf As Single
        Dim f As Single
        Dim vfx1 As Single = 0
        Dim vfx2 As Single = 0
        Dim vx As Single
        Dim vx1 As Single = 0
        Dim vx2 As Single = 0
        Dim vfx As Single
        Dim vfy1 As Single = 0
        Dim vfy2 As Single = 0
        Dim vy As Single
        Dim vy1 As Single = 0
        Dim vy2 As Single = 0
        Dim vfy As Single
        Dim vh As Single
        Dim e As Single
        Dim y As Single
        Dim G As Single
        Dim H As Single

        ' Every step below shares this Try, so a failure anywhere stops the remaining replacements
        ' without any report to the caller.
        Try
            ' When ExamenCHATClient is zero the test type is looked up from the problem's type and
            ' subtype. Otherwise it is taken from VExamenCHAT at the same index.
            If ExamenCHATClient = 0 Then
                Problemas(NumP).TipoTest = Torna_TipusTest(Problemas(NumP).TipoProb, Problemas(NumP).SubTipoProb)
            Else
                Problemas(NumP).TipoTest = VExamenCHAT.TipoTest(NumP)
            End If

            ' Draws the inputs. Each Int(k * Rnd()) + a gives a whole number from a to a + k - 1.
            ' For example, Int(41 * Rnd()) + 20 yields 20 to 60.
            Select Case NumSP
                Case 1
                    ' Variant 1 uses a speed of 20 to 60 and an angle of 45 to 70 degrees.
                    v = Int(41 * Rnd()) + 20
                    opt2 = Int(26 * Rnd()) + 45
                    b = 9.8
                Case 2
                    v = Int(41 * Rnd()) + 20
                    ' Variant 2 widens the angle range to 30 to 70 degrees.
                    opt2 = Int(41 * Rnd()) + 30
                    b = 9.8
                Case 3
                    ' Variant 3 uses a speed of 300 to 333.
                    v = Int(34 * Rnd()) + 300
                    opt2 = Int(26 * Rnd()) + 45
                    b = 9.8
                Case 4
                    ' Variant 4 uses a speed of 1000 to 1400, an angle of 60 to 75 degrees and a
                    ' time m of 2 to 10. The components are rounded to two decimals here because
                    ' they are printed in the statement as givens and then reused unchanged in the
                    ' answer.
                    v = Int(401 * Rnd()) + 1000
                    opt2 = Int(16 * Rnd()) + 60
                    m = Int(9 * Rnd()) + 2
                    b = 9.8
                    ' The factor 0.017453292519943295 is pi/180. It converts the degree angle to
                    ' radians for Math.Cos and Math.Sin, and it recurs with that role throughout
                    ' the routine.
                    vx = v * Math.Cos(opt2 * 0.017453292519943295)
                    vy = v * Math.Sin(opt2 * 0.017453292519943295)
                    vx = Math.Round(vx, 2)
                    vy = Math.Round(vy, 2)
                Case 5
                    v = Int(41 * Rnd()) + 20
                    opt2 = Int(26 * Rnd()) + 45
                    b = 9.8
                    ' Variant 5 adds an extra horizontal speed f of 5 to 30 to the projectile's
                    ' own horizontal component.
                    f = Int(26 * Rnd()) + 5
                Case 6
                    ' Variant 6 uses an angle of 5 to 20 degrees, a horizontal distance vh of 300
                    ' to 600 and a launch height H of 4 to 8. The landing height y is 0, which the
                    ' speed formula later relies on.
                    opt2 = Int(16 * Rnd()) + 5
                    vh = Int(301 * Rnd()) + 300
                    H = Int(5 * Rnd()) + 4
                    y = 0
                    b = 9.8
                Case 7
                    ' Variant 7 draws vh from 600 to 1200 and a fall time m from 4 to 8. Only m
                    ' enters the height calculation.
                    vh = Int(601 * Rnd()) + 600
                    m = Int(5 * Rnd()) + 4
                    y = 0
                    b = 9.8
                Case 8
                    v = Int(51 * Rnd()) + 50
                    opt2 = Int(21 * Rnd()) + 40
                    ' Variant 8 draws vh from 8 to 30. H is drawn from 8 to 20 and then divided by
                    ' 10, giving 0.8 to 2.0 in steps of 0.1.
                    vh = Int(23 * Rnd()) + 8
                    H = Int(13 * Rnd()) + 8
                    H = H / 10
                    b = 9.8
                Case 9
                    v = Int(121 * Rnd()) + 700
                    ' NumRand takes 1 to 4, so the angle falls in 20 to 40 degrees with one chance
                    ' in four. Otherwise it falls in 50 to 70 degrees.
                    NumRand = Int(4 * Rnd()) + 1
                    If NumRand = 1 Then
                        opt2 = Int(21 * Rnd()) + 20
                    Else
                        opt2 = Int(21 * Rnd()) + 50
                    End If
                    b = 9.8
                    ' vh is the range v² sin(2θ)/b. For example, v = 700 and θ = 30 give 490000 ×
                    ' 0.8660 / 9.8 ≈ 43301.27.
                    vh = v * v * Math.Sin(2 * opt2 * 0.017453292519943295) / b
                Case 10
                    b = 9.8
                    b = 9.8
                    ' Variant 10 builds two projectiles with the same range. Projectile 2 (vx2,
                    ' vy2) sets the range vh. Projectile 1 gets horizontal speed vx1, and its
                    ' vertical speed vy1 is solved so that it lands at the same point.
                    vx1 = Int(101 * Rnd()) + 500
                    vx2 = Int(101 * Rnd()) + 500
                    vy2 = Int(51 * Rnd()) + 150
                    ' t2 is the flight time of projectile 2 and vh its range. t1 is the time
                    ' projectile 1 needs to cover vh at vx1. For example, vx2 = 500, vy2 = 196 and
                    ' vx1 = 500 give t2 = 40, vh = 20000, t1 = 40 and vy1 = 196.
                    t2 = 2 * vy2 / b
                    vh = vx2 * t2
                    t1 = vh / vx1
                    vy1 = b * t1 / 2
                    ' vy1 is rounded to a whole number here, so the answer and the worked solution
                    ' both use this rounded value. vf1 is then computed from it, so the final
                    ' speed is not exactly recomputed from t1.
                    vy1 = CInt(vy1)
                Case 11  'Tir horitzontal
                    ' Variant 11 is a horizontal launch: vx from 2 to 10, H from 4 to 50 and vy =
                    ' 0, with gravity taken as 9.83 instead of 9.8.
                    vx = Int(9 * Rnd()) + 2
                    H = Int(47 * Rnd()) + 4
                    vy = 0
                    b = 9.83
                Case 12
                    ' These fixed values are replaced immediately by the random draws below, and b
                    ' is set to 10 again.
                    opt2 = 10 : r = 200 : t = 30 : e = 1500 : H = 80 : b = 10
                    ' Variant 12 draws an angle of 10 to 25 degrees, a speed r of 180 to 250, a
                    ' second speed t of 28 to 35, a total horizontal distance e of 1000 to 2000
                    ' and a height H of 60 to 120.
                    opt2 = Int(16 * Rnd()) + 10
                    r = Int(71 * Rnd()) + 180
                    t = Int(8 * Rnd()) + 28
                    e = Int(1001 * Rnd()) + 1000
                    H = Int(61 * Rnd()) + 60
                    b = 10
                Case 13
                    ' Variant 13 draws G from 10 to 20, r from 0.8 to 1.2 in steps of 0.1 and s
                    ' from 0.05 to 0.12 in steps of 0.01.
                    G = Int(11 * Rnd()) + 10
                    r = Int(5 * Rnd()) + 8
                    r = r / 10
                    s = Int(8 * Rnd()) + 5
                    s = s / 100
                    b = 10
                Case 14
                    ' Variant 14 draws y from 400 to 500, r from 0.1 to 1.5 and vh from 80 to 120.
                    y = Int(101 * Rnd()) + 400
                    r = Int(15 * Rnd()) + 1
                    vh = Int(41 * Rnd()) + 80
                    r = r / 10
                    b = 10

                Case 15
                    ' Variant 15 draws r from 200 to 265 and s from 70 to 120. Because s never
                    ' exceeds 120, s/r stays below 1 and the Math.Asin call later is defined.
                    r = Int(66 * Rnd()) + 200
                    s = Int(51 * Rnd()) + 70
                    b = 10

            End Select

            ' Writes the drawn inputs into the statement. Replace with start 1, count -1 and
            ' binary compare replaces every case-sensitive occurrence. Numbers passed without
            ' Format become text through the current culture's default conversion.
            Select Case NumSP
                Case 1, 2, 3
                    Problemas(NumP).Enunciado = Replace(Problemas(NumP).Enunciado, "cdVar1", Format(v, "Fixed"), 1, -1, CompareMethod.Binary)
                    Problemas(NumP).Enunciado = Replace(Problemas(NumP).Enunciado, "cdVar2", opt2, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).Enunciado = Replace(Problemas(NumP).Enunciado, "cdVarG", b, 1, -1, CompareMethod.Binary)
                Case 4
                    ' In variant 4 the rounded components are given in the statement through the
                    ' cdRes placeholders, and the student must find the speed after time m.
                    Problemas(NumP).Enunciado = Replace(Problemas(NumP).Enunciado, "cdVar1", m, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).Enunciado = Replace(Problemas(NumP).Enunciado, "cdRes1", vx, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).Enunciado = Replace(Problemas(NumP).Enunciado, "cdRes2", vy, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).Enunciado = Replace(Problemas(NumP).Enunciado, "cdVarG", b, 1, -1, CompareMethod.Binary)

                Case 5
                    Problemas(NumP).Enunciado = Replace(Problemas(NumP).Enunciado, "cdVar1", Format(v, "Fixed"), 1, -1, CompareMethod.Binary)
                    Problemas(NumP).Enunciado = Replace(Problemas(NumP).Enunciado, "cdVar2", opt2, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).Enunciado = Replace(Problemas(NumP).Enunciado, "cdVar3", Format(f, "Fixed"), 1, -1, CompareMethod.Binary)
                    Problemas(NumP).Enunciado = Replace(Problemas(NumP).Enunciado, "cdVarG", b, 1, -1, CompareMethod.Binary)
                Case 6
                    Problemas(NumP).Enunciado = Replace(Problemas(NumP).Enunciado, "cdVar1", H, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).Enunciado = Replace(Problemas(NumP).Enunciado, "cdVar2", opt2, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).Enunciado = Replace(Problemas(NumP).Enunciado, "cdVar3", vh, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).Enunciado = Replace(Problemas(NumP).Enunciado, "cdVarG", b, 1, -1, CompareMethod.Binary)

                Case 7
                    Problemas(NumP).Enunciado = Replace(Problemas(NumP).Enunciado, "cdVar1", m, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).Enunciado = Replace(Problemas(NumP).Enunciado, "cdVar2", vh, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).Enunciado = Replace(Problemas(NumP).Enunciado, "cdVarG", b, 1, -1, CompareMethod.Binary)

                Case 8
                    Problemas(NumP).Enunciado = Replace(Problemas(NumP).Enunciado, "cdVar1", vh, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).Enunciado = Replace(Problemas(NumP).Enunciado, "cdVar2", v, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).Enunciado = Replace(Problemas(NumP).Enunciado, "cdVar3", H, 1, -1, CompareMethod.Binary)
                    ' The sine and cosine are printed rounded to two decimals, and the answer at
                    ' variant 8 uses the same rounded values. This lets a student working from the
                    ' printed numbers reach the listed answer exactly.
                    Problemas(NumP).Enunciado = Replace(Problemas(NumP).Enunciado, "cdVar4", Format(Math.Round(Math.Sin(opt2 * 0.017453292519943295), 2), "Fixed"), 1, -1, CompareMethod.Binary)
                    Problemas(NumP).Enunciado = Replace(Problemas(NumP).Enunciado, "cdVar5", Format(Math.Round(Math.Cos(opt2 * 0.017453292519943295), 2), "Fixed"), 1, -1, CompareMethod.Binary)
                    Problemas(NumP).Enunciado = Replace(Problemas(NumP).Enunciado, "cdVarG", b, 1, -1, CompareMethod.Binary)
                Case 9
                    Problemas(NumP).Enunciado = Replace(Problemas(NumP).Enunciado, "cdVar1", v, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).Enunciado = Replace(Problemas(NumP).Enunciado, "cdVar2", Format(vh, "Fixed"), 1, -1, CompareMethod.Binary)
                    Problemas(NumP).Enunciado = Replace(Problemas(NumP).Enunciado, "cdVarG", b, 1, -1, CompareMethod.Binary)
                Case 10
                    Problemas(NumP).Enunciado = Replace(Problemas(NumP).Enunciado, "cdVar1", vx2, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).Enunciado = Replace(Problemas(NumP).Enunciado, "cdVar2", vy2, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).Enunciado = Replace(Problemas(NumP).Enunciado, "cdVar3", vx1, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).Enunciado = Replace(Problemas(NumP).Enunciado, "cdVarG", b, 1, -1, CompareMethod.Binary)
                Case 11
                    Problemas(NumP).Enunciado = Replace(Problemas(NumP).Enunciado, "cdVar1", H, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).Enunciado = Replace(Problemas(NumP).Enunciado, "cdVar2", vx, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).Enunciado = Replace(Problemas(NumP).Enunciado, "cdVarG", b, 1, -1, CompareMethod.Binary)

                Case 12
                    Problemas(NumP).Enunciado = Replace(Problemas(NumP).Enunciado, "cdVar1", opt2, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).Enunciado = Replace(Problemas(NumP).Enunciado, "cdVar2", r, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).Enunciado = Replace(Problemas(NumP).Enunciado, "cdVar3", H, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).Enunciado = Replace(Problemas(NumP).Enunciado, "cdVar4", e, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).Enunciado = Replace(Problemas(NumP).Enunciado, "cdVar5", t, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).Enunciado = Replace(Problemas(NumP).Enunciado, "cdVarG", b, 1, -1, CompareMethod.Binary)
                Case 13
                    Problemas(NumP).Enunciado = Replace(Problemas(NumP).Enunciado, "cdVar1", G, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).Enunciado = Replace(Problemas(NumP).Enunciado, "cdVar2", r, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).Enunciado = Replace(Problemas(NumP).Enunciado, "cdVar3", s, 1, -1, CompareMethod.Binary)
                Case 14
                    Problemas(NumP).Enunciado = Replace(Problemas(NumP).Enunciado, "cdVar1", y, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).Enunciado = Replace(Problemas(NumP).Enunciado, "cdVar2", r, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).Enunciado = Replace(Problemas(NumP).Enunciado, "cdVar3", vh, 1, -1, CompareMethod.Binary)

                Case 15
                    Problemas(NumP).Enunciado = Replace(Problemas(NumP).Enunciado, "cdVar1", r, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).Enunciado = Replace(Problemas(NumP).Enunciado, "cdVar2", s, 1, -1, CompareMethod.Binary)

            End Select

            ' Computes the correct answer SolNum and its unit text for each variant. Intermediate
            ' values left in the locals are reused by the worked-solution pass further down.
            Select Case NumSP
                Case 1
                    ' Variant 1 computes the range. The flight time is m = 2vy/b and the range is
                    ' vh = vx·m. For example, v = 20 and θ = 45 give vx = vy ≈ 14.14, m ≈ 2.886
                    ' and vh ≈ 40.82 m.
                    vx = v * Math.Cos(opt2 * 0.017453292519943295)
                    vy = v * Math.Sin(opt2 * 0.017453292519943295)
                    m = 2 * vy / b
                    vh = vx * m
                    SolNum = Math.Abs(vh)
                    Unitats = " m"
                Case 2
                    vx = v * Math.Cos(opt2 * 0.017453292519943295)
                    vy = v * Math.Sin(opt2 * 0.017453292519943295)
                    ' Variant 2 computes the maximum height. The time to the top is vy/b, and y =
                    ' vy·m − ½·b·m² there.
                    m = vy / b
                    y = vy * m - 0.5 * b * m * m
                    SolNum = Math.Abs(y)
                    Unitats = " m"
                Case 3
                    vx = v * Math.Cos(opt2 * 0.017453292519943295)
                    vy = v * Math.Sin(opt2 * 0.017453292519943295)
                    m = 2 * vy / b
                    vh = vx * m
                    ' e multiplies the two-decimal vx and m, so the worked solution shows the
                    ' product of the numbers it prints. The answer for variant 3 is the flight
                    ' time m.
                    e = Math.Round(vx, 2) * Math.Round(m, 2)
                    SolNum = Math.Abs(m)
                    Unitats = " s"
                Case 4
                    ' The horizontal speed stays constant while the vertical speed loses b·m. The
                    ' answer is the magnitude of the resulting velocity.
                    vfx = vx  'vx = vinicial = Constant
                    vfy = vy - b * m
                    vf = Math.Sqrt(vfx * vfx + vfy * vfy)
                    vh = vfx * m
                    SolNum = Math.Abs(vf)
                    Unitats = " m/s"
                Case 5
                    vx = v * Math.Cos(opt2 * 0.017453292519943295)
                    vy = v * Math.Sin(opt2 * 0.017453292519943295)
                    m = 2 * vy / b
                    ' vh is the range with the extra horizontal speed f and e is the range without
                    ' it. Both appear in the worked solution, and vh is the answer.
                    vh = (vx + f) * m
                    e = vx * m
                    SolNum = Math.Abs(vh)
                    Unitats = " m"
                Case 6
                    ' This solves y = H + x·tanθ − b·x²/(2v²cos²θ) for v with x = vh. Because y is
                    ' 0, the denominator equals −(H + vh·tanθ), which is negative for these
                    ' positive inputs, so the value under the square root is positive.
                    v = Math.Sqrt(-(b * vh * vh / (2 * Math.Cos(opt2 * 0.017453292519943295) * Math.Cos(opt2 * 0.017453292519943295))) / (y - H - vh * Math.Tan(opt2 * 0.017453292519943295)))
                    SolNum = Math.Abs(v)
                    Unitats = " m/s"
                Case 7
                    ' The fall height follows from the fall time alone, ½·b·m².
                    H = 0.5 * b * m * m
                    SolNum = Math.Abs(H)
                    Unitats = " m"

                Case 8
                    ' m is the time to cover the horizontal distance vh, and y is the height
                    ' reached at that moment. vfy is the vertical velocity then, and its sign
                    ' later picks the rising or falling wording. G is the size of the gravity drop
                    ' term.
                    m = vh / (v * Math.Round(Math.Cos(opt2 * 0.017453292519943295), 2))
                    y = H + v * Math.Round(Math.Sin(opt2 * 0.017453292519943295), 2) * m - 0.5 * b * m * m
                    vfy = v * Math.Round(Math.Sin(opt2 * 0.017453292519943295), 2) - b * m
                    SolNum = Math.Abs(y)
                    G = Math.Abs(-0.5 * b * m * m)
                    Unitats = " m"
                Case 9
                    ' Variant 9 asks for the launch angle, so the answer is the drawn opt2. Any
                    ' other angle giving the same range is handled in the distractor loops.
                    SolNum = Math.Abs(opt2)
                    Unitats = " º"

                Case 10
                    ' Variant 10 computes the final speed of both projectiles for the worked
                    ' solution. The answer is vy1.
                    vfx1 = vx1
                    vfy1 = vy1 - b * t1
                    vf1 = Math.Sqrt(vfx1 * vfx1 + vfy1 * vfy1)
                    vfx2 = vx2
                    vfy2 = vy2 - b * t2
                    vf2 = Math.Sqrt(vfx2 * vfx2 + vfy2 * vfy2)
                    SolNum = Math.Abs(vy1)
                    Unitats = "m/s"

                Case 11
                    ' The fall time is √(2H/b) and the distance is vx times that time. For
                    ' example, H = 20 and vx = 5 with b = 9.83 give m ≈ 2.017 s and vh ≈ 10.09 m.
                    m = Math.Sqrt(2 * H / b)
                    vh = vx * m
                    SolNum = Math.Abs(vh)
                    Unitats = " m"


                Case 12
                    ' s is t after Convert_knot_ms and v is r after Convert_kmh_ms. Both are used
                    ' in m/s-style arithmetic below.
                    s = Convert_knot_ms(t)
                    v = Convert_kmh_ms(r)
                    vx = v * Math.Cos(opt2 * 0.017453292519943295)
                    vy = v * Math.Sin(opt2 * 0.017453292519943295)
                    ' The vertical component is made negative so the launch is aimed downward in
                    ' the equation H + vy·w − ½·b·w² = 0.
                    vy = -vy
                    ' These are the two roots of −½·b·w² + vy·w + H = 0. Their product is
                    ' H/(−½·b), which is negative because H > 0, so exactly one root is positive.
                    x1 = (-vy + Math.Sqrt(vy * vy - 4 * (-0.5 * b) * H)) / (2 * (-0.5 * b))
                    x2 = (-vy - Math.Sqrt(vy * vy - 4 * (-0.5 * b) * H)) / (2 * (-0.5 * b))
                    ' The positive root is kept in w as the descent time, and the other root stays
                    ' in x1, where the worked solution prints it.
                    If x1 > 0 Then
                        w = x1
                        x1 = x2
                    Else
                        w = x2
                    End If
                    ' vh is the horizontal distance covered during the descent. The remaining
                    ' distance e − vh is covered at speed s in time w1, and the answer m is the
                    ' total time w + w1.
                    vh = vx * w
                    w1 = (e - vh) / s
                    m = w + w1
                    SolNum = Math.Abs(m)
                    Unitats = " s"

                Case 13
                    ' y is G scaled by 1000 and m is the time y/r. vh = s·m is rounded to whole
                    ' units, which matches the zero decimals set for this variant. w and w1 are
                    ' extra quantities shown only in the worked solution.
                    y = G * 1000
                    m = y / r
                    vh = Math.Round(s * m, 0)
                    w = 1 / s
                    w1 = r / s
                    SolNum = Math.Abs(vh)
                    Unitats = " m"

                Case 14
                    ' The angle is the arctangent of vh/y converted to degrees. w1 = r/cos(angle),
                    ' and the answer is s = vh divided by the time y/r.
                    w = vh / y
                    opt2 = Math.Atan(w) * (180 / Math.PI)
                    w1 = r / Math.Cos(opt2 * 0.017453292519943295)
                    m = y / r
                    s = vh / m
                    SolNum = Math.Abs(s)
                    Unitats = " m/s"
                Case 15
                    ' The angle in degrees is asin(s/r) and the answer is its complement. For
                    ' example, r = 200 and s = 100 give 30 degrees and an answer of 60.
                    opt2 = Math.Asin(s / r) * (180 / Math.PI)
                    w = 90 - opt2
                    SolNum = Math.Abs(w)
                    Unitats = " º"


                Case Else
                    SolNum = 0
                    Unitats = ""
            End Select

            ' Variants 10 and 13 round the answer to whole numbers and all others to two decimals.
            ' NumDec is also stored on the problem.
            Select Case NumSP
                Case 1, 2, 3, 4, 5, 6, 7, 8, 9, 11, 12, 14, 15
                    Problemas(NumP).NumDec = 2
                Case 10, 13
                    Problemas(NumP).NumDec = 0
                Case Else
                    Problemas(NumP).NumDec = 2
            End Select

            Try
                ' The inner Try keeps the unrounded SolNum if rounding throws, so execution
                ' continues to the distractors.
                SolNum = Math.Round(SolNum, Problemas(NumP).NumDec)
            Catch ex As Exception
            End Try

            ' Distractor B moves the answer by 60 percent, or by 20 percent in variant 10, in the
            ' direction Tipo picks with equal odds. For example, 40.82 gives 65.31 or 16.33. The
            ' loop repeats only while optB equals SolNum.
            Do
                Tipo = Int(2 * Rnd()) + 1
                If Tipo = 1 Then
                    Tipo = -1
                Else
                    Tipo = 1
                End If
                '********************************************FIXEM SOLUCIONS FALSES ***************************************************************
                If NumSP = 10 Then optB = Math.Abs(SolNum) + Tipo * 0.2 * Math.Abs(SolNum) Else optB = Math.Abs(SolNum) + Tipo * 0.6 * Math.Abs(SolNum)
                ' In variant 9 the complementary angle gives the same range. A distractor that
                ' displays as 90 − SolNum is therefore set back to SolNum, which forces the loop
                ' to draw again.
                If NumSP = 9 Then If Format(optB, "#") = Format(90 - SolNum, "#") Then optB = SolNum
            Loop Until optB <> SolNum

            ' OptA is reset to SolNum on each pass, and every branch of the Select does the same,
            ' so the If below always redraws it. The offset is 30 percent, or 15 percent in
            ' variant 10. For example, 40.82 gives 53.07 or 28.57.
            Do
                Select Case NumSP
                    Case 1
                        OptA = SolNum
                    Case 2
                        OptA = SolNum
                    Case 3
                        OptA = SolNum
                    Case 4
                        OptA = SolNum
                    Case Else
                        OptA = SolNum
                End Select

                If OptA = SolNum Or OptA = optB Or OptA = opt4 Then
                    Tipo = Int(2 * Rnd()) + 1
                    If Tipo = 1 Then
                        Tipo = -1
                    Else
                        Tipo = 1
                    End If
                    '********************************************FIXEM SOLUCIONS FALSES *****************************************************************
                    If NumSP = 10 Then OptA = Math.Abs(SolNum) + Tipo * 0.15 * Math.Abs(SolNum) Else OptA = Math.Abs(SolNum) + Tipo * 0.3 * Math.Abs(SolNum)
                End If
                ' Variant 9 rejects OptA by the same displayed-complement test used for optB.
                If NumSP = 9 Then If Format(OptA, "#") = Format(90 - SolNum, "#") Then OptA = SolNum

            Loop Until OptA <> SolNum And OptA <> optB

            ' opt4 is likewise reset and redrawn each pass with a 10 percent offset in both
            ' branches. For example, 40.82 gives 44.90 or 36.74. The exit test requires it to
            ' differ from the answer and from both other distractors.
            Do

                Select Case NumSP
                    Case 1
                        opt4 = SolNum
                    Case 2
                        opt4 = SolNum
                    Case 3
                        opt4 = SolNum
                    Case 4
                        opt4 = SolNum
                    Case Else
                        opt4 = SolNum
                End Select
                If opt4 = SolNum Or opt4 = optB Or opt4 = OptA Then
                    Tipo = Int(2 * Rnd()) + 1
                    If Tipo = 1 Then
                        Tipo = -1
                    Else
                        Tipo = 1
                    End If
                    '********************************************FIXEM SOLUCIONS FALSES *****************************************************************
                    If NumSP = 10 Then opt4 = Math.Abs(SolNum) + Tipo * 0.1 * Math.Abs(SolNum) Else opt4 = Math.Abs(SolNum) + Tipo * 0.1 * Math.Abs(SolNum)
                End If
                ' Unlike the two earlier checks, this one compares the raw value with the
                ' complement rather than the "#"-formatted text.
                If NumSP = 9 Then If opt4 = 90 - SolNum Then opt4 = SolNum
            Loop Until opt4 <> SolNum And opt4 <> optB And opt4 <> OptA

            ' Variants 9, 10 and 13 show whole numbers through the "#" format and the rest use
            ' "Fixed" with two decimals. In this routine OpcionA always receives the correct
            ' answer and the other three options receive the distractors.
            Select Case NumSP
                Case 9, 10, 13
                    Problemas(NumP).OpcionA = Replace(Problemas(NumP).OpcionA, "cdOptA", Format(Math.Abs(CInt(SolNum)), "#") & Unitats)
                    Problemas(NumP).OpcionB = Replace(Problemas(NumP).OpcionB, "cdOptB", Format(Math.Abs(optB), "#") & Unitats)
                    Problemas(NumP).OpcionC = Replace(Problemas(NumP).OpcionC, "cdOptC", Format(Math.Abs(OptA), "#") & Unitats)
                    Problemas(NumP).OpcionD = Replace(Problemas(NumP).OpcionD, "cdOptD", Format(Math.Abs(opt4), "#") & Unitats)
                Case Else
                    Problemas(NumP).OpcionA = Replace(Problemas(NumP).OpcionA, "cdOptA", Format(Math.Abs(SolNum), "Fixed") & Unitats)
                    Problemas(NumP).OpcionB = Replace(Problemas(NumP).OpcionB, "cdOptB", Format(Math.Abs(optB), "Fixed") & Unitats)
                    Problemas(NumP).OpcionC = Replace(Problemas(NumP).OpcionC, "cdOptC", Format(Math.Abs(OptA), "Fixed") & Unitats)
                    Problemas(NumP).OpcionD = Replace(Problemas(NumP).OpcionD, "cdOptD", Format(Math.Abs(opt4), "Fixed") & Unitats)
            End Select

            ' Solucion copies the finished OpcionA text, including units. SolucionNum keeps the
            ' rounded numeric answer.
            Problemas(NumP).Solucion = Problemas(NumP).OpcionA
            Problemas(NumP).SolucionNum = SolNum
            Problemas(NumP).Unitats = Unitats

            ' Fills the worked-solution template with the same values used for the statement and
            ' the answer, so the explanation reproduces the listed result.
            Select Case NumSP
                Case 1
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdVar1", v, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdVar2", opt2, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdVarG", b, 1, -1, CompareMethod.Binary)
                    ' cdRes3 is half the gravity value, for the ½·b·t² term, and cdRes6 shows m −
                    ' 1 as that template expects.
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes1", Format(vx, "Fixed"), 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes2", Format(vy, "Fixed"), 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes3", Format(b / 2, "Fixed"), 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes4", Format(m, "Fixed"), 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes5", Format(vh, "Fixed"), 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes6", Format(m - 1, "Fixed"), 1, -1, CompareMethod.Binary)

                Case 2
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdVar1", v, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdVar2", opt2, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdVarG", b, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes1", Format(vx, "Fixed"), 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes2", Format(vy, "Fixed"), 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes3", Format(b / 2, "Fixed"), 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes4", Format(m, "Fixed"), 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes5", Format(y, "Fixed"), 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes6", Format(m + 2, "Fixed"), 1, -1, CompareMethod.Binary)
                Case 3
                    ' Each identifier placeholder gets its own Generate_Random_Id call, so IdX1X
                    ' and IdX2X receive separately generated values.
                    IdGen = Generate_Random_Id()
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "IdX1X", IdGen, 1, -1, CompareMethod.Binary)

                    IdGen = Generate_Random_Id()
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "IdX2X", IdGen, 1, -1, CompareMethod.Binary)

                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdVar1", v, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdVar2", opt2, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdVarG", b, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes1", Format(vx, "Fixed"), 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes2", Format(vy, "Fixed"), 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes3", Format(b / 2, "Fixed"), 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes4", Format(m, "Fixed"), 1, -1, CompareMethod.Binary)
                    ' e is formatted and any comma is changed to a point, so this value shows a
                    ' decimal point even under a culture that uses a comma as separator.
                    Dim es As String = ""
                    es = Format(e, "Fixed")
                    es = Replace(es, ",", ".")
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes5", es, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes6", Format(vh, "Fixed"), 1, -1, CompareMethod.Binary)

                Case 4
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdVar1", m, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdVar2", opt2, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdVarG", b, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes1", Format(vx, "Fixed"), 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes2", Format(vy, "Fixed"), 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes3", Format(b / 2, "Fixed"), 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes4", Format(vfy, "Fixed"), 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes5", Format(vf, "Fixed"), 1, -1, CompareMethod.Binary)

                Case 5
                    IdGen = Generate_Random_Id()
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "IdX1X", IdGen, 1, -1, CompareMethod.Binary)

                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdVar1", v, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdVar2", opt2, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdVar3", f, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdVarG", b, 1, -1, CompareMethod.Binary)
                    ' cdRes1b must be replaced before cdRes1. "cdRes1" is a prefix of "cdRes1b",
                    ' so the reverse order would substitute vx into it and leave a stray "b".
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes1b", Format(vx + f, "Fixed"), 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes1", Format(vx, "Fixed"), 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes2", Format(vy, "Fixed"), 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes3", Format(b / 2, "Fixed"), 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes4", Format(m, "Fixed"), 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes5", Format(vh, "Fixed"), 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes6", Format(e, "Fixed"), 1, -1, CompareMethod.Binary)

                Case 6

                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdVar1", H, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdVar2", opt2, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdVar3", vh, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdVarG", b, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes1", Format(v, "Fixed"), 1, -1, CompareMethod.Binary)

                Case 7
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdVar1", m, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdVar2", vh, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdVarG", b, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes1", Format(H, "Fixed"), 1, -1, CompareMethod.Binary)

                Case 8
                    ' A negative vertical velocity at the target point decides which of A and B
                    ' goes into each marker. The dollar-wrapped markers are replaced before the
                    ' plain IdX1X at the next step, because IdX1X is contained in them.
                    If vfy < 0 Then
                        Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "$IdX1Xmal$", "A", 1, -1, CompareMethod.Binary)
                        Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "$IdX1Xbien$", "B", 1, -1, CompareMethod.Binary)
                    Else
                        Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "$IdX1Xmal$", "B", 1, -1, CompareMethod.Binary)
                        Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "$IdX1Xbien$", "A", 1, -1, CompareMethod.Binary)
                    End If
                    IdGen = Generate_Random_Id()
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "IdX1X", IdGen, 1, -1, CompareMethod.Binary)

                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdVar1", vh, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdVar2", v, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdVar3", H, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdVar4", Format(Math.Round(Math.Sin(opt2 * 0.017453292519943295), 2), "Fixed"), 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdVar5", Format(Math.Round(Math.Cos(opt2 * 0.017453292519943295), 2), "Fixed"), 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdVarG", b, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes1", Format(Math.Round(Math.Cos(opt2 * 0.017453292519943295), 2) * v, "Fixed"), 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes2", Format(Math.Round(Math.Sin(opt2 * 0.017453292519943295), 2) * v, "Fixed"), 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes3", Format(m, "Fixed"), 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes4", Format(y, "Fixed"), 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes5", Format(vfy, "Fixed"), 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes6", Format(G, "Fixed"), 1, -1, CompareMethod.Binary)

                Case 9
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdVar1", v, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdVar2", Format(vh, "Fixed"), 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdVarG", b, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes1", Format(b / 2, "Fixed"), 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes2", Format(v * v / 2, "Fixed"), 1, -1, CompareMethod.Binary)
                    ' This is sin(2θ) recovered from the range formula, shown with up to six
                    ' decimals.
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes3", Format(vh * b / (v * v), "#.######"), 1, -1, CompareMethod.Binary)
                    ' The two angles that give the printed range, opt2 and 90 − opt2, are shown as
                    ' whole numbers.
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes4", CInt(opt2), 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes5", CInt(90 - opt2), 1, -1, CompareMethod.Binary)
                Case 10
                    ' Comparing the two final speeds fills the A/B markers with the same ordering
                    ' rule as variant 8. The markers must again be replaced before the plain
                    ' IdX1X.
                    If vf1 < vf2 Then
                        Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "$IdX1Xmal$", "A", 1, -1, CompareMethod.Binary)
                        Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "$IdX1Xbien$", "B", 1, -1, CompareMethod.Binary)
                    Else
                        Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "$IdX1Xmal$", "B", 1, -1, CompareMethod.Binary)
                        Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "$IdX1Xbien$", "A", 1, -1, CompareMethod.Binary)
                    End If


                    IdGen = Generate_Random_Id()
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "IdX1X", IdGen, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdVar1", vx2, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdVar2", vy2, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdVar3", vx1, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdVarG", b, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes1", Format(vy1, "Fixed"), 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes2", Format(t2, "Fixed"), 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes3", Format(vh, "Fixed"), 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes4", Format(t1, "Fixed"), 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes5", Format(vf1, "Fixed"), 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes6", Format(vf2, "Fixed"), 1, -1, CompareMethod.Binary)
                Case 11
                    ' As in variant 3, each of the two identifier placeholders gets its own
                    ' generated value.
                    IdGen = Generate_Random_Id()
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "IdX1X", IdGen, 1, -1, CompareMethod.Binary)

                    IdGen = Generate_Random_Id()
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "IdX2X", IdGen, 1, -1, CompareMethod.Binary)

                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdVar1", H, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdVar2", vx, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdVarG", b, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes1", Format(m, "Fixed"), 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes2", Format(vh, "Fixed"), 1, -1, CompareMethod.Binary)
                Case 12
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdVar1", opt2, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdVar2", r, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdVar3", H, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdVar4", e, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdVar5", t, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdVarG", b, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes1", Format(v, "Fixed"), 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes2", Format(s, "Fixed"), 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes3", Format(vx, "Fixed"), 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes4", Format(vy, "Fixed"), 1, -1, CompareMethod.Binary)
                    ' cdRes5 receives the root that was not kept as the descent time, and cdRes6
                    ' receives the positive root w.
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes5", Format(x1, "Fixed"), 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes6", Format(w, "Fixed"), 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes7", Format(vh, "Fixed"), 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes8", Format(w1, "Fixed"), 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes9", Format(m, "Fixed"), 1, -1, CompareMethod.Binary)

                Case 13
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdVar1", G, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdVar2", r, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdVar3", s, 1, -1, CompareMethod.Binary)
                    ' y, m and vh go in without Format, so they appear in the default string form
                    ' of a Single rather than with two fixed decimals.
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes1", y, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes2", m, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes3", vh, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes4", Format(w, "Fixed"), 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes5", Format(w1, "Fixed"), 1, -1, CompareMethod.Binary)
                Case 14
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdVar1", y, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdVar2", r, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdVar3", vh, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes1", Format(w, "Fixed"), 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes2", Format(opt2, "Fixed"), 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes3", Format(w1, "Fixed"), 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes4", Format(s, "Fixed"), 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes5", Format(m, "Fixed"), 1, -1, CompareMethod.Binary)
                Case 15
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdVar1", r, 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdVar2", s, 1, -1, CompareMethod.Binary)
                    ' The worked solution shows the arcsine angle and the complementary answer w,
                    ' each with two decimals.
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes1", Format(opt2, "Fixed"), 1, -1, CompareMethod.Binary)
                    Problemas(NumP).SolComent = Replace(Problemas(NumP).SolComent, "cdRes2", Format(w, "Fixed"), 1, -1, CompareMethod.Binary)

            End Select

        Catch ex As Exception

        End Try

    End Sub

End Module
