' Converts coordinates in both directions between geographic latitude and longitude (degrees,
' minutes, seconds) and UTM easting and northing, on one of the four ellipsoids listed in
' ComboBox2, and writes a report to RTCONV. CMDCALCULA_Click dispatches on ICONV. CALCULA_GEOUTM
' reads the geographic boxes and writes TXTUTMX and TXTUTMY. CALCULA_UTMGEO reads the UTM boxes,
' the central meridian and the hemisphere combos, fills the geographic boxes and leaves decimal
' latitude and longitude in VVLATDEC and VVLONDEC. CALCULA_CONVERGENCIA_FATORDEESCALA then uses
' those two fields to append meridian convergence and scale factor. Both directions use Krüger
' series in the third flattening, and the inverse finds latitude with a fixed Newton iteration.
' The combo handlers cache selected indexes in fields, and FLAGCALCULA stops the UTM TextChanged
' handlers from blanking the geographic inputs while a conversion writes its own results.
Imports System.Math

Partial Public Class FormCONVUTMGEO
    ''' <summary>
    ''' Set once in Load, but DEGGMS and GMSDEG also overwrite it with 4·atan(1) whenever they run,
    ''' so its value depends on which routine ran last.
    ''' </summary>
    Dim PI As Double
    Dim XFATORESCALA As String

    ''' <summary>
    ''' Item lists for the combos. XLEW feeds both ComboBox3 and ComboBox5, and XLNS feeds both
    ''' ComboBox4 and ComboBox6, so the E/W and N/S spellings compared in the conversions come from
    ''' these arrays.
    ''' </summary>
    Dim XLCONV(1), XLDATUM(3), XLNS(1), XLEW(1), XLMC(7) As String
    ''' <summary>
    ''' Conversion direction taken from ComboBox1: 0 means geographic to UTM and 1 means UTM to
    ''' geographic. CMDCALCULA_Click and ComboBox1_TextChanged both branch on it.
    ''' </summary>
    Dim ICONV As Short
    Dim IDATUM As Short
    Dim IMC As Short
    Dim IHE As Short
    Dim ILX As Short
    Dim ILY As Short

    ''' <summary>
    ''' True only while a conversion is writing its results. TXTUTMX_TextChanged and
    ''' TXTUTMY_TextChanged test it so that writing UTM output does not wipe the geographic input
    ''' that produced it.
    ''' </summary>
    Dim FLAGCALCULA As Boolean
    ''' <summary>
    ''' Decimal degrees, signed negative for S and W. CALCULA_UTMGEO writes them and
    ''' CMDCALCULA_Click then hands them to CALCULA_CONVERGENCIA_FATORDEESCALA, so they must be set
    ''' before that call.
    ''' </summary>
    Dim VVLATDEC As Double
    Dim VVLONDEC As Double
    ''' <summary>
    ''' Hemisphere letters copied from ComboBox4 and ComboBox3 at click time. Every sign decision in
    ''' the UTM-to-geographic path compares against exactly "N", "S", "E" or "W".
    ''' </summary>
    Dim VVNS As String
    Dim VVEW As String
    ''' <summary>
    ''' Last convergence text (sign, degrees, minutes, seconds) and last scale factor text, as
    ''' appended to the report.
    ''' </summary>
    Dim VVCM As String
    Dim VVFE As String
    ''' <summary>
    ''' Result strings built by CALCULA_UTMGEO. The "1" variants end with the hemisphere letter, and
    ''' the "2" variants carry a leading minus for S or W instead.
    ''' </summary>
    Dim VVLATGMS1 As String
    Dim VVLATGMS2 As String
    Dim VVLONGMS1 As String
    Dim VVLONGMS2 As String

    ''' <summary>
    ''' Fills the combos and then selects their initial items, which runs their TextChanged handlers
    ''' and stores the cached indexes. The sample coordinates are written last because selecting
    ''' ComboBox1 clears the input boxes.
    ''' </summary>
    Private Sub CONVUTMGEO_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        FLAGCALCULA = False

        XLCONV(0) = "Geografica -> UTM"
        XLCONV(1) = "UTM -> Geografica"
        ICONV = 0

        ComboBox1.Items.AddRange(XLCONV)

        ' Changing the selection changes the combo text, which runs ComboBox1_TextChanged. That
        ' handler enables the geographic inputs and blanks TXTLOG, TXTLAG and the UTM boxes;
        ' blanking the UTM boxes in turn clears the other geographic fields.
        ComboBox1.SelectedIndex = ICONV ' define como opcao inicial 

        XLDATUM(0) = "SAD-69"
        XLDATUM(1) = "Córrego Alegre"
        XLDATUM(2) = "WGS-84"
        XLDATUM(3) = "SIRGAS2000"
        IDATUM = 3

        ComboBox2.Items.AddRange(XLDATUM)

        ComboBox2.SelectedIndex = IDATUM ' define como opcao inicial

        XLNS(0) = "N"
        XLNS(1) = "S"
        IHE = 1

        ComboBox4.Items.AddRange(XLNS)

        ComboBox4.SelectedIndex = IHE ' define como opcao inicial 

        XLEW(0) = "E"
        XLEW(1) = "W"
        IMC = 1

        ComboBox3.Items.AddRange(XLEW)

        ComboBox3.SelectedIndex = IMC ' define como opcao inicial 

        ' Central meridian magnitudes in degrees, six apart. The sign is supplied by ComboBox3, so
        ' "45" with W means −45, and ComboBox7_SelectedIndexChanged turns the pair into a zone
        ' number.
        XLMC(0) = "33"
        XLMC(1) = "39"
        XLMC(2) = "45"
        XLMC(3) = "51"
        XLMC(4) = "57"
        XLMC(5) = "63"
        XLMC(6) = "69"
        XLMC(7) = "75"

        ComboBox7.Items.AddRange(XLMC)

        ComboBox7.Text = "45"

        ILX = 1
        ComboBox5.Items.AddRange(XLEW)

        ILY = 1
        ComboBox6.Items.AddRange(XLNS)

        ' Literal π to 15 significant digits; RADIANOS and GRAUS compute their own π from
        ' 4·atan(1) instead of reading this field.
        PI = 3.14159265358979
        IHE = 1

        ComboBox4.Text = XLNS(IHE)

        ' Sample input of 38°18'57.660" W and 5°2'29.430" S, which is −38.316017 and −5.041508 in
        ' decimal degrees. Geographic to UTM is the selected mode after Load.
        TXTLOG.Text = "38"
        TXTLOM.Text = "18"
        TXTLOS.Text = "57.660"
        ComboBox5.SelectedIndex = ILX
        TXTLAG.Text = "5"
        TXTLAM.Text = "2"
        TXTLAS.Text = "29.430"
        ComboBox6.SelectedIndex = ILY

    End Sub

    ''' <summary>
    ''' Mode 0 needs only CALCULA_GEOUTM. Mode 1 must run CALCULA_UTMGEO before the convergence
    ''' routine, because the convergence routine reads VVLATDEC and VVLONDEC, which only
    ''' CALCULA_UTMGEO sets.
    ''' </summary>
    Private Sub CMDCALCULA_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CMDCALCULA.Click

        If ICONV = 0 Then CALCULA_GEOUTM()
        If ICONV = 1 Then

            VVNS = ComboBox4.Text
            VVEW = ComboBox3.Text

            ' TXTUTMY is the northing and TXTUTMX the easting. Val turns empty or non-numeric text
            ' into 0, and Fix(Val(...)) reduces the meridian text to whole degrees, whose sign is
            ' applied inside CALCULA_UTMGEO.
            CALCULA_UTMGEO(IDATUM, Val(TXTUTMY.Text), Val(TXTUTMX.Text), Fix(Val(ComboBox7.Text)), VVNS, VVEW)
            CALCULA_CONVERGENCIA_FATORDEESCALA(VVLATDEC, VVLONDEC, VVNS, VVEW)

        End If
    End Sub

    ''' <summary>
    ''' Inverse transverse Mercator. Scaled northing and easting are taken back through the β series
    ''' to the sphere-like coordinates ξ′ and η′, which give the longitude offset directly and the
    ''' conformal latitude. Newton steps then turn the conformal latitude into geodetic latitude,
    ''' and the results go to the geographic boxes, the report, VVLATDEC and VVLONDEC.
    ''' </summary>
    Private Sub CALCULA_UTMGEO(ByVal XIDATUM As Integer, ByVal XUTMN As Double, ByVal XUTME As Double, ByVal XMC As Integer, ByVal XNS As String, ByVal XEW As String)

        ' Geodesia Classica - calculo da latitude / longitude a partir da UTM
        ' Processo Iterativo usado para calcular a Latitude

        Dim ARADIUS, ARECFLAT As Double
        Dim ECCEN, aCENTFACT, AFALSEEAST As Double
        Dim AN, ASC As Double
        Dim ALYSHW, ALYSHW2, ALYSHW3, ALYSHW4, ALYSHW5, ALYSHW6, ALYSHW7 As Double
        Dim ALY, ALX, ALY1, ALX1, ALYORIG, ALX0, AX1 As Double
        Dim S1, S2, S3, S4, S5, S6, S7 As Double
        Dim ALY2, ALY3, ALY4, ALY5, ALY6, ALY7, ALY8 As Double
        Dim ALX2, ALX3, ALX4, ALX5, ALX6, ALX7, ALX8 As Double
        Dim ASIG As Double
        Dim PHI2, PHI3, PHI4, PHI5, PHI6, PHI7, PHI8 As Double
        Dim LATABS, Latitude2, deltaLongDeg, Longitude2, dLongitude As Double
        Dim IntLat2, MinLat2, IntLon2, MinLon2 As Integer
        Dim SegLat2, SegLon2 As Double
        Dim Latitude2GMS, Longitude2GMS As String
        Dim CMVal As Double
        Dim MC As Integer
        Dim NS As Integer

        MC = XMC

        ' The meridian is negated for W, so 45 with W gives −45. If XNS is neither N nor S, NS
        ' stays 0, and the Else branches below treat the point as southern.
        If XEW = "W" Then MC = MC * -1
        If XEW = "E" Then MC = MC
        If XNS = "N" Then NS = 1
        If XNS = "S" Then NS = -1

        RTCONV.Text = ""

        ' Semi-major axis a and semi-minor axis b in metres for datum indexes 0 to 3. For any
        ' other index both stay 0, so the ratios below become 0/0 and every result is NaN.
        If XIDATUM = 0 Then
            ARADIUS = 6378160 ' sad-69
            ARECFLAT = 6356774.71919531
        End If

        If XIDATUM = 1 Then
            ARADIUS = 6378388 ' córrego alegre
            ARECFLAT = 6356911.94612795
        End If

        If XIDATUM = 2 Then
            ARADIUS = 6378137  ' wgs-84
            ARECFLAT = 6356752.31424518
        End If

        If XIDATUM = 3 Then
            ARADIUS = 6378137 ' SIRGAS 2000
            ARECFLAT = 6356752.31414036
        End If

        ' First eccentricity e = √(1 − (b/a)²). For WGS-84, b/a ≈ 0.9966472 and e ≈ 0.0818192.
        ECCEN = Sqrt(1 - (ARECFLAT / ARADIUS) ^ 2) ' constantes geodesicas

        ' The scale factor k0 = 0.9996 applies on the central meridian, and the 500000 m false
        ' easting keeps eastings west of the meridian positive.
        aCENTFACT = 0.9996  ' constante da transverse mercator
        AFALSEEAST = 500000   ' constante da transverse mercator

        ' Third flattening n = (a−b)/(a+b), about 0.0016792 for WGS-84 and SIRGAS 2000. Every
        ' series coefficient below is a polynomial in n.
        AN = (ARADIUS - ARECFLAT) / (ARADIUS + ARECFLAT)
        ' Rectifying radius A, the meridian arc per radian of rectifying latitude. For WGS-84 it
        ' is about 6367449.15 m, so k0·A is about 6364902 m.
        ASC = ARADIUS / (1 + AN) * (1 + 1 / 4 * AN ^ 2 + 1 / 64 * AN ^ 4 + 1 / 256 * AN ^ 6 + 25 / 16384 * AN ^ 8 + 49 / 65536 * AN ^ 10)
        ' Coefficients β1…β7 of the reverse Krüger series, each a tenth-order polynomial in n.
        ' They must pair with the sin(2jξ) and cosh(2jη) terms of the same j below.
        ALYSHW = 1 / 2 * AN - 2 / 3 * AN ^ 2 + 37 / 96 * AN ^ 3 - 1 / 360 * AN ^ 4 - 81 / 512 * AN ^ 5 + 96199 / 604800 * AN ^ 6 - 5406467 / 38707200 * AN ^ 7 + 7944359 / 67737600 * AN ^ 8 - 0.07564682993845204 * AN ^ 9 + 0.031220110524583594 * AN ^ 10
        ALYSHW2 = 0.020833333333333332 * AN ^ 2 + 0.06666666666666667 * AN ^ 3 - 0.3034722222222222 * AN ^ 4 + 0.4380952380952381 * AN ^ 5 - 0.2890188388723545 * AN ^ 6 + 0.04285796957671958 * AN ^ 7 + 0.07104472954787625 * AN ^ 8 - 0.0825257127682723 * AN ^ 9 + 0.10655334542825998 * AN ^ 10
        ALYSHW3 = 0.035416666666666666 * AN ^ 3 - 0.04404761904761905 * AN ^ 4 - 0.046651785714285715 * AN ^ 5 + 0.06138668430335097 * AN ^ 6 + 0.15952069210207231 * AN ^ 7 - 0.3639893916847042 * AN ^ 8 + 0.26628241074442655 * AN ^ 9 - 0.04074740799829801 * AN ^ 10
        ALYSHW4 = 0.02726314484126984 * AN ^ 4 - 0.021825396825396824 * AN ^ 5 - 0.11439745921516754 * AN ^ 6 + 0.1869933461600128 * AN ^ 7 + 0.042295589017865495 * AN ^ 8 - 0.24099671496199274 * AN ^ 9 - 0.017036401873367607 * AN ^ 10
        ALYSHW5 = 0.02841641865079365 * AN ^ 5 - 0.027268468414301746 * AN ^ 6 - 0.1253518412047058 * AN ^ 7 + 0.1838313515830877 * AN ^ 8 + 0.20204924280973116 * AN ^ 9 - 0.5153270518502853 * AN ^ 10
        ALYSHW6 = 0.03233083094085698 * AN ^ 6 - 0.031533210231126894 * AN ^ 7 - 0.17070029912733595 * AN ^ 8 + 0.2501531511367821 * AN ^ 9 + 0.3279611048084538 * AN ^ 10
        ALYSHW7 = 0.03973552796306703 * AN ^ 7 - 0.03993272440972094 * AN ^ 8 - 0.23917275861375797 * AN ^ 9 + 0.34215442318796035 * AN ^ 10

        ' ξ is the northing divided by k0·A. In the south the 10000000 m false northing is removed
        ' first, so N = 9442700 gives 557300 m and ξ ≈ 0.0876 rad.
        If NS = 1 Then
            ALY = XUTMN / (aCENTFACT * ASC)
        Else
            ALY = (10000000 - XUTMN) / (aCENTFACT * ASC)
        End If
        ' η is the distance from the central meridian over k0·A. It is negative west of the
        ' meridian, which later makes the longitude offset negative.
        ALX = (XUTME - AFALSEEAST) / (aCENTFACT * ASC)

        ' The reverse series turns (ξ, η) into (ξ′, η′), the Gauss–Schreiber coordinates on the
        ' conformal sphere. Both use the same β coefficients, with sin and cosh for ξ and cos and
        ' sinh for η.
        ALY1 = ALY - (ALYSHW * Sin(2 * ALY) * Cosh(2 * ALX) + ALYSHW2 * Sin(4 * ALY) * Cosh(4 * ALX) + ALYSHW3 * Sin(6 * ALY) * Cosh(6 * ALX) + ALYSHW4 * Sin(8 * ALY) * Cosh(8 * ALX) + ALYSHW5 * Sin(10 * ALY) * Cosh(10 * ALX) + ALYSHW6 * Sin(12 * ALY) * Cosh(12 * ALX) + ALYSHW7 * Sin(14 * ALY) * Cosh(14 * ALX))
        ALX1 = ALX - (ALYSHW * Cos(2 * ALY) * Sinh(2 * ALX) + ALYSHW2 * Cos(4 * ALY) * Sinh(4 * ALX) + ALYSHW3 * Cos(6 * ALY) * Sinh(6 * ALX) + ALYSHW4 * Cos(8 * ALY) * Sinh(8 * ALX) + ALYSHW5 * Cos(10 * ALY) * Sinh(10 * ALX) + ALYSHW6 * Cos(12 * ALY) * Sinh(12 * ALX) + ALYSHW7 * Cos(14 * ALY) * Sinh(14 * ALX))
        ' τ′ = tan of the conformal latitude, equal to sin ξ′ / √(sinh²η′ + cos²ξ′). It is the
        ' target value that the Newton steps below must reproduce.
        ALYORIG = Sin(ALY1) / Sqrt(Sinh(ALX1) ^ 2 + Cos(ALY1) ^ 2)

        ' Longitude offset from the central meridian, in radians, equal to atan(sinh η′ / cos ξ′).
        ' Its sign follows η, so points west of the meridian get a negative offset.
        ALX0 = Atan(Sinh(ALX1) / Cos(ALY1))

        ' Newton's method starts from τ = τ′, because geodetic and conformal latitude differ by
        ' only a fraction of a degree.
        AX1 = ALYORIG

        ' iteracao 1:

        S1 = Sinh(ECCEN * ATanH(ECCEN * AX1 / Sqrt(1 + AX1 ^ 2)))
        ' Residual f(τ) = τ′(τ) − τ′target, where σ = sinh(e·atanh(e·τ/√(1+τ²))) and τ′(τ) =
        ' τ√(1+σ²) − σ√(1+τ²).
        ALY2 = AX1 * Sqrt(1 + S1 ^ 2) - S1 * Sqrt(1 + AX1 ^ 2) - ALYORIG
        ' Derivative dτ′/dτ = (√((1+σ²)(1+τ²)) − στ)·(1−e²)·√(1+τ²) / (1+(1−e²)τ²), used as the
        ' Newton slope.
        ASIG = (Sqrt((1 + S1 ^ 2) * (1 + AX1 ^ 2)) - S1 * AX1) * (1 - ECCEN ^ 2) * Sqrt(1 + AX1 ^ 2) / (1 + (1 - ECCEN ^ 2) * AX1 ^ 2)
        ' Newton update τ ← τ − f/f′. Each later block repeats the step from the previous
        ' estimate.
        ALX2 = AX1 - ALY2 / ASIG

        ' Iteracao 2:

        S2 = Sinh(ECCEN * ATanH(ECCEN * ALX2 / Sqrt(1 + ALX2 ^ 2)))
        ' Seven Newton steps are run in all, with no convergence test. ALX8 is the final tan φ.
        ALY3 = ALX2 * Sqrt(1 + S2 ^ 2) - S2 * Sqrt(1 + ALX2 ^ 2) - ALYORIG
        ASIG = (Sqrt((1 + S2 ^ 2) * (1 + ALX2 ^ 2)) - S2 * ALX2) * (1 - ECCEN ^ 2) * Sqrt(1 + ALX2 ^ 2) / (1 + (1 - ECCEN ^ 2) * ALX2 ^ 2)
        ALX3 = ALX2 - ALY3 / ASIG

        S3 = Sinh(ECCEN * ATanH(ECCEN * ALX3 / Sqrt(1 + ALX3 ^ 2)))
        ALY4 = ALX3 * Sqrt(1 + S3 ^ 2) - S3 * Sqrt(1 + ALX3 ^ 2) - ALYORIG
        ASIG = (Sqrt((1 + S3 ^ 2) * (1 + ALX3 ^ 2)) - S3 * ALX3) * (1 - ECCEN ^ 2) * Sqrt(1 + ALX3 ^ 2) / (1 + (1 - ECCEN ^ 2) * ALX3 ^ 2)
        ALX4 = ALX3 - ALY4 / ASIG

        S4 = Sinh(ECCEN * ATanH(ECCEN * ALX4 / Sqrt(1 + ALX4 ^ 2)))
        ALY5 = ALX4 * Sqrt(1 + S4 ^ 2) - S4 * Sqrt(1 + ALX4 ^ 2) - ALYORIG
        ASIG = (Sqrt((1 + S4 ^ 2) * (1 + ALX4 ^ 2)) - S4 * ALX4) * (1 - ECCEN ^ 2) * Sqrt(1 + ALX4 ^ 2) / (1 + (1 - ECCEN ^ 2) * ALX4 ^ 2)
        ALX5 = ALX4 - ALY5 / ASIG

        S5 = Sinh(ECCEN * ATanH(ECCEN * ALX5 / Sqrt(1 + ALX5 ^ 2)))
        ALY6 = ALX5 * Sqrt(1 + S5 ^ 2) - S5 * Sqrt(1 + ALX5 ^ 2) - ALYORIG
        ASIG = (Sqrt((1 + S5 ^ 2) * (1 + ALX5 ^ 2)) - S5 * ALX5) * (1 - ECCEN ^ 2) * Sqrt(1 + ALX5 ^ 2) / (1 + (1 - ECCEN ^ 2) * ALX5 ^ 2)
        ALX6 = ALX5 - ALY6 / ASIG

        S6 = Sinh(ECCEN * ATanH(ECCEN * ALX6 / Sqrt(1 + ALX6 ^ 2)))
        ALY7 = ALX6 * Sqrt(1 + S6 ^ 2) - S6 * Sqrt(1 + ALX6 ^ 2) - ALYORIG
        ASIG = (Sqrt((1 + S6 ^ 2) * (1 + ALX6 ^ 2)) - S6 * ALX6) * (1 - ECCEN ^ 2) * Sqrt(1 + ALX6 ^ 2) / (1 + (1 - ECCEN ^ 2) * ALX6 ^ 2)
        ALX7 = ALX6 - ALY7 / ASIG

        S7 = Sinh(ECCEN * ATanH(ECCEN * ALX7 / Sqrt(1 + ALX7 ^ 2)))
        ALY8 = ALX7 * Sqrt(1 + S7 ^ 2) - S7 * Sqrt(1 + ALX7 ^ 2) - ALYORIG
        ASIG = (Sqrt((1 + S7 ^ 2) * (1 + ALX7 ^ 2)) - S7 * ALX7) * (1 - ECCEN ^ 2) * Sqrt(1 + ALX7 ^ 2) / (1 + (1 - ECCEN ^ 2) * ALX7 ^ 2)
        ALX8 = ALX7 - ALY8 / ASIG

        ' conversao de radianos para graus

        deltaLongDeg = ALX0 * 180 / PI
        ' Each PHIn converts one Newton estimate to degrees with atan. Only PHI8, from the last
        ' step, determines the latitude.
        PHI2 = Atan(ALX2) * 180 / PI
        PHI3 = Atan(ALX3) * 180 / PI
        PHI4 = Atan(ALX4) * 180 / PI
        PHI5 = Atan(ALX5) * 180 / PI
        PHI6 = Atan(ALX6) * 180 / PI
        PHI7 = Atan(ALX7) * 180 / PI
        PHI8 = Atan(ALX8) * 180 / PI

        ' The magnitude comes from PHI8 and the sign from the hemisphere, because the southern
        ' northing was already folded about 10000000 m.
        LATABS = Abs(PHI8)
        If NS = 1 Then
            Latitude2 = LATABS
        Else
            Latitude2 = LATABS * -1
        End If
        ' Longitude is the signed central meridian plus the offset, so −39 + 0.684 gives −38.316.
        Longitude2 = MC + deltaLongDeg
        dLongitude = Abs(deltaLongDeg)

        ' Splits latitude into signed degrees, unsigned minutes and seconds. For −5.041508,
        ' IntLat2 = −5, 60·0.041508 = 2.49 gives 2 minutes, and 3600·(0.041508 − 2/60) ≈ 29.43
        ' seconds.
        IntLat2 = CInt(Fix(Abs(Latitude2))) * Sign(Latitude2)
        MinLat2 = CInt(Fix(Abs(60 * (Latitude2 - IntLat2))))
        SegLat2 = 3600 * (Abs(Latitude2 - IntLat2) - MinLat2 / 60)
        Latitude2GMS = IntLat2 & "°" & MinLat2 & "'" & SegLat2.ToString("F5") & """"

        ' Same degree, minute and second split for the longitude, with the degree sign taken from
        ' PHI8 rather than from the longitude.
        IntLon2 = CInt(Fix(Longitude2)) * Sign(PHI8)
        MinLon2 = CInt(Fix(Abs(60 * (Longitude2 - IntLon2))))
        SegLon2 = 3600 * (Abs(Longitude2 - IntLon2) - MinLon2 / 60)
        Longitude2GMS = IntLon2 & "°" & MinLon2 & "'" & SegLon2.ToString("F5") & """"

        ' Raised while the result fields are written, so the UTM TextChanged handlers leave the
        ' input fields alone.
        FLAGCALCULA = True

        RTCONV.Text = RTCONV.Text & vbCrLf

        '*** longitude
        CMVal = Longitude2
        ' The longitude boxes get unsigned degrees, minutes and seconds, the seconds formatted
        ' "00.000". The hemisphere letter is copied into ComboBox5, so switching back to
        ' geographic-to-UTM reuses this point.
        TXTLOG.Text = Abs(Fix(CMVal))
        TXTLOM.Text = Abs(Fix((CMVal - Fix(CMVal)) * 60))
        TXTLOS.Text = Format(Abs(((CMVal - Fix(CMVal)) * 60 - Fix((CMVal - Fix(CMVal)) * 60)) * 60), "00.000")
        ComboBox5.Text = ComboBox3.Text
        VVLONDEC = CMVal

        ' The "1" form appends the E/W letter, and the "2" form prefixes "-" for W and stays
        ' unsigned for E.
        VVLONGMS1 = TXTLOG.Text & "°" & TXTLOM.Text & "'" & TXTLOS.Text & """ " & VVEW
        If VVEW = "W" Then
            VVLONGMS2 = "-" & TXTLOG.Text & "°" & TXTLOM.Text & "'" & TXTLOS.Text & """ "
        End If
        If VVEW = "E" Then
            VVLONGMS2 = TXTLOG.Text & "°" & TXTLOM.Text & "'" & TXTLOS.Text & """ "
        End If

        ' Report block for the easting: the UTM X input, the longitude in both DMS forms, and the
        ' decimal longitude to ten places.
        RTCONV.Text = RTCONV.Text & "UTM X ...... = " & TXTUTMX.Text & vbCrLf
        RTCONV.Text = RTCONV.Text & "LONGITUDE = " & VVLONGMS1 & vbCrLf
        RTCONV.Text = RTCONV.Text & "................ = " & VVLONGMS2 & vbCrLf
        RTCONV.Text = RTCONV.Text & "................ = " & VVLONDEC.ToString("F10") & vbCrLf

        '*** latitude
        CMVal = Latitude2
        ' Same unsigned split for the latitude. ComboBox6 receives the N/S letter from ComboBox4.
        TXTLAG.Text = Abs(Fix(CMVal))
        TXTLAM.Text = Abs(Fix((CMVal - Fix(CMVal)) * 60))
        TXTLAS.Text = Format(Abs(((CMVal - Fix(CMVal)) * 60 - Fix((CMVal - Fix(CMVal)) * 60)) * 60), "00.000")
        ComboBox6.Text = ComboBox4.Text
        ' Signed decimal latitude that the convergence routine reads right after this method
        ' returns.
        VVLATDEC = CMVal

        VVLATGMS1 = TXTLAG.Text & "°" & TXTLAM.Text & "'" & TXTLAS.Text & """ " & VVNS
        If VVNS = "S" Then
            VVLATGMS2 = "-" & TXTLAG.Text & "°" & TXTLAM.Text & "'" & TXTLAS.Text & """ "
        End If
        If VVNS = "N" Then
            VVLATGMS2 = TXTLAG.Text & "°" & TXTLAM.Text & "'" & TXTLAS.Text & """ "
        End If

        RTCONV.Text = RTCONV.Text & "UTM Y .... = " & TXTUTMY.Text & vbCrLf
        RTCONV.Text = RTCONV.Text & "LATITUDE = " & VVLATGMS1 & vbCrLf
        RTCONV.Text = RTCONV.Text & ".............. = " & VVLATGMS2 & vbCrLf
        RTCONV.Text = RTCONV.Text & ".............. = " & VVLATDEC.ToString("F10") & vbCrLf

        ' Lowered again, so later user edits to the UTM boxes clear the geographic fields.
        FLAGCALCULA = False

    End Sub

    ''' <summary>
    ''' Forward transverse Mercator. DMS input becomes signed decimal degrees, the zone and central
    ''' meridian follow from the longitude, and the conformal latitude with the offset from the
    ''' meridian gives ξ′ and η′. The α series maps these to ξ and η, which are scaled to metres and
    ''' shifted by the false easting and false northing.
    ''' </summary>
    Private Sub CALCULA_GEOUTM()

        Dim VLSINAL_LON, VLSINAL_LAT As Integer
        Dim VLLOG, VLLAT, VLLOM, VLLAM As Integer
        Dim VLLOS, VLLAS As Double
        Dim VLLAT1, VLLON As Double
        Dim VLLATABS, VLLONABS, LON As Double
        Dim ZONE, MER_CENTRAL, SINALX As Integer
        Dim DL, DLRAD As Double
        Dim ARADIUS, ARECFLAT, SEMIEIXOA, SEMIEIXOB As Double
        Dim AFLAT, AINVFLAT, ARMEDIO, aCENTFACT, AECCEN As Double
        Dim AN, ASC As Double
        Dim ALXSHW, ALXSHW2, ALXSHW3, ALXSHW4, ALXSHW5, ALXSHW6, ALXSHW7, ALXSHW8, ALXSHW9, ALXSHW10 As Double
        Dim ALYSHW, ALYSHW2, ALYSHW3, ALYSHW4, ALYSHW5, ALYSHW6, ALYSHW7, ALYSHW8, ALYSHW9, ALYSHW10 As Double
        Dim PHI As Double
        Dim PHICONF1, SIGMA, PHICONF, TANPHI, TANPHICONF, XI1, ETA1, XI, ETA As Double
        Dim EDIST, NDIST, UTMN, UTME As Double
        Dim VLGMS As String
        Dim LATRAD, LONRAD, ALTITUDE, GRADIUS, GRECFLAT, GFLAT, GE2, GN, GX, GY, GZ As Double

        ' Only W gives a negative longitude. Any other text in ComboBox5, including empty, counts
        ' as east.
        VLSINAL_LON = 1
        If ComboBox5.Text = "W" Then VLSINAL_LON = -1

        ' CInt raises an exception if a degree or minute box is empty or not numeric, while the
        ' seconds boxes use Val and read such text as 0.
        VLLOG = CInt(TXTLOG.Text)        ' longitude em graus
        VLLOG = VLLOG * VLSINAL_LON

        VLLOM = CInt(TXTLOM.Text) ' longitude em minutos
        VLLOS = Val(TXTLOS.Text)     ' longitude em segundos

        VLSINAL_LAT = 1
        If ComboBox6.Text = "S" Then VLSINAL_LAT = -1
        VLLAT = CInt(TXTLAG.Text)        ' latitude em graus
        VLLAT = VLLAT * VLSINAL_LAT

        VLLAM = CInt(TXTLAM.Text)   ' latitude em minutos
        VLLAS = Val(TXTLAS.Text)    ' latitude em segundos

        ' Builds the magnitude from Abs(degrees) plus minutes and seconds, then applies the sign.
        ' For example, 5°2'29.430" S gives (5 + 0.033333 + 0.008175)·−1 = −5.041508.
        VLLAT1 = (Abs(VLLAT) + ((VLLAM / 60) + (VLLAS / 3600))) * VLSINAL_LAT ' latitude em graus decimais
        VLLON = (Abs(VLLOG) + ((VLLOM / 60) + (VLLOS / 3600))) * VLSINAL_LON ' longitude em graus decimais

        VLLATABS = Abs(VLLAT1)
        VLLONABS = Abs(VLLON)
        LON = VLLONABS * VLSINAL_LON

        ' calculo do fuso e do meridiano central
        If LON < 0 Then
            ' Western longitudes count zones from 180°W. With LON = −38.316, (180 − 38.316)/6 =
            ' 23.61, Fix gives 23, and the zone is 24. Eastern longitudes use Fix(LON/6) + 31, so
            ' 10°E gives zone 32.
            ZONE = CInt(Fix((180 + LON) / 6) + 1)
        Else
            ZONE = CInt(Fix(Abs(LON / 6) + 31))
        End If
        ' Central meridian of the zone, 6·Z − 183. Zone 24 gives −39 and zone 32 gives 9.
        MER_CENTRAL = 6 * ZONE - 183
        ' DL is the unsigned offset from the meridian, 0.684° in the example, and SINALX restores
        ' its side. The example lies east of −39, so its easting exceeds 500000.
        DL = Abs(LON - MER_CENTRAL)
        DLRAD = DL * PI / 180
        If LON > MER_CENTRAL Then
            SINALX = 1
        Else
            SINALX = -1
        End If

        ' Clears the report so that only this conversion's lines appear.
        RTCONV.Text = ""

        ' Same semi-axis table as CALCULA_UTMGEO, indexed by the cached IDATUM. An index outside 0
        ' to 3 leaves both axes 0 and yields NaN results.
        If IDATUM = 0 Then
            ARADIUS = 6378160 ' sad-69
            ARECFLAT = 6356774.71919531
        End If

        If IDATUM = 1 Then
            ARADIUS = 6378388 ' córrego alegre
            ARECFLAT = 6356911.94612795
        End If

        If IDATUM = 2 Then
            ARADIUS = 6378137  ' wgs-84
            ARECFLAT = 6356752.31424518
        End If

        If IDATUM = 3 Then
            ARADIUS = 6378137 ' SIRGAS 2000
            ARECFLAT = 6356752.31414036
        End If

        ' Flattening, inverse flattening, first eccentricity, third flattening n and rectifying
        ' radius A are all derived from the two semi-axes.
        SEMIEIXOA = ARADIUS
        SEMIEIXOB = ARECFLAT
        AFLAT = (SEMIEIXOA - SEMIEIXOB) / SEMIEIXOA
        AINVFLAT = 1 / AFLAT
        ARMEDIO = (SEMIEIXOA * SEMIEIXOB) ^ 0.5
        aCENTFACT = 0.9996
        AECCEN = Sqrt(1 - (SEMIEIXOB / SEMIEIXOA) ^ 2)
        AN = (SEMIEIXOA - SEMIEIXOB) / (SEMIEIXOA + SEMIEIXOB)
        ASC = SEMIEIXOA / (1 + AN) * (1 + 1 / 4 * AN ^ 2 + 1 / 64 * AN ^ 4 + 1 / 256 * AN ^ 6 + 25 / 16384 * AN ^ 8 + 49 / 65536 * AN ^ 10)

        ' Krüger series coefficients in powers of the third flattening n, taking ξ', η' to ξ, η.
        ' Only the first seven enter the sums below.
        ALXSHW = 1 / 2 * AN - 2 / 3 * AN ^ 2 + 5 / 16 * AN ^ 3 + 41 / 180 * AN ^ 4 - 127 / 288 * AN ^ 5 + 7891 / 37800 * AN ^ 6 + 72161 / 387072 * AN ^ 7 - 18975107 / 50803200 * AN ^ 8 + 60193001 / 290304000 * AN ^ 9 + 134592031 / 1026432000 * AN ^ 10
        ALXSHW2 = 0.2708333333333333 * AN ^ 2 - 0.6 * AN ^ 3 + 0.38680555555555557 * AN ^ 4 + 0.44603174603174606 * AN ^ 5 - 1.0248393063822752 * AN ^ 6 + 0.4780902777777778 * AN ^ 7 + 0.8497063021292622 * AN ^ 8 - 1.5144777515804302 * AN ^ 9 + 0.529147493753463 * AN ^ 10
        ALXSHW3 = 0.25416666666666665 * AN ^ 3 - 0.7357142857142858 * AN ^ 4 + 0.5603050595238095 * AN ^ 5 + 0.9237378747795415 * AN ^ 6 - 2.311452098489859 * AN ^ 7 + 0.9981064489137406 * AN ^ 8 + 2.96160312152402 * AN ^ 9 - 5.048584790534795 * AN ^ 10
        ALXSHW4 = 0.30729786706349205 * AN ^ 4 - 1.0654761904761905 * AN ^ 5 + 0.9096203979276896 * AN ^ 6 + 1.9529621612954946 * AN ^ 7 - 5.242170513235237 * AN ^ 8 + 2.0813957581770084 * AN ^ 9 + 9.193315354713942 * AN ^ 10
        ALXSHW5 = 0.4306671626984127 * AN ^ 5 - 1.713007555715889 * AN ^ 6 + 1.6050354894430414 * AN ^ 7 + 4.184045119939217 * AN ^ 8 - 12.007258691441868 * AN ^ 9 + 4.451021280833884 * AN ^ 10
        ALXSHW6 = 0.6650675310896665 * AN ^ 6 - 2.9586039924581593 * AN ^ 7 + 3.01475845168321 * AN ^ 8 + 9.05857555985681 * AN ^ 9 - 27.768859106101516 * AN ^ 10
        ALXSHW7 = 1.100069482745264 * AN ^ 7 - 5.3829705849063485 * AN ^ 8 + 5.940011659541811 * AN ^ 9 + 19.78528970152639 * AN ^ 10
        ALXSHW8 = 1.9151617577185567 * AN ^ 8 - 10.187966742787667 * AN ^ 9 + 12.146370440639403 * AN ^ 10
        ALXSHW9 = 3.468948309568494 * AN ^ 9 - 19.886230919705614 * AN ^ 10
        ALXSHW10 = 6.4848817834339805 * AN ^ 10

        ' The β coefficients are also recomputed here, though only the α coefficients enter the
        ' forward sums below.
        ALYSHW = 1 / 2 * AN - 2 / 3 * AN ^ 2 + 37 / 96 * AN ^ 3 - 1 / 360 * AN ^ 4 - 81 / 512 * AN ^ 5 + 96199 / 604800 * AN ^ 6 - 5406467 / 38707200 * AN ^ 7 + 7944359 / 67737600 * AN ^ 8 - 0.07564682993845204 * AN ^ 9 + 0.031220110524583594 * AN ^ 10
        ALYSHW2 = 0.020833333333333332 * AN ^ 2 + 0.06666666666666667 * AN ^ 3 - 0.3034722222222222 * AN ^ 4 + 0.4380952380952381 * AN ^ 5 - 0.2890188388723545 * AN ^ 6 + 0.04285796957671958 * AN ^ 7 + 0.07104472954787625 * AN ^ 8 - 0.0825257127682723 * AN ^ 9 + 0.10655334542825998 * AN ^ 10
        ALYSHW3 = 0.035416666666666666 * AN ^ 3 - 0.04404761904761905 * AN ^ 4 - 0.046651785714285715 * AN ^ 5 + 0.06138668430335097 * AN ^ 6 + 0.15952069210207231 * AN ^ 7 - 0.3639893916847042 * AN ^ 8 + 0.26628241074442655 * AN ^ 9 - 0.04074740799829801 * AN ^ 10
        ALYSHW4 = 0.02726314484126984 * AN ^ 4 - 0.021825396825396824 * AN ^ 5 - 0.11439745921516754 * AN ^ 6 + 0.1869933461600128 * AN ^ 7 + 0.042295589017865495 * AN ^ 8 - 0.24099671496199274 * AN ^ 9 - 0.017036401873367607 * AN ^ 10
        ALYSHW5 = 0.02841641865079365 * AN ^ 5 - 0.027268468414301746 * AN ^ 6 - 0.1253518412047058 * AN ^ 7 + 0.1838313515830877 * AN ^ 8 + 0.20204924280973116 * AN ^ 9 - 0.5153270518502853 * AN ^ 10
        ALYSHW6 = 0.03233083094085698 * AN ^ 6 - 0.031533210231126894 * AN ^ 7 - 0.17070029912733595 * AN ^ 8 + 0.2501531511367821 * AN ^ 9 + 0.3279611048084538 * AN ^ 10
        ALYSHW7 = 0.03973552796306703 * AN ^ 7 - 0.03993272440972094 * AN ^ 8 - 0.23917275861375797 * AN ^ 9 + 0.34215442318796035 * AN ^ 10
        ALYSHW8 = 0.05155756577373631 * AN ^ 8 - 0.052912663590483675 * AN ^ 9 - 0.3494328202453706 * AN ^ 10
        ALYSHW9 = 0.06974577174373775 * AN ^ 9 - 0.07284532481968396 * AN ^ 10
        ALYSHW10 = 0.09750167787472062 * AN ^ 10

        ' Works on the absolute latitude, so ξ is non-negative and the south is handled by
        ' subtracting from 10000000 afterwards.
        PHI = VLLATABS * PI / 180

        ' latitude conforme
        PHICONF1 = Atan(Sinh(ASinH(Tan(PHI)) - AECCEN * ATanH(AECCEN * Sin(PHI))))
        ' Conformal latitude from τ = tan φ: τ' = τ√(1+σ²) − σ√(1+τ²), where τ/√(1+τ²) is sin φ.
        SIGMA = Sinh(AECCEN * ATanH(AECCEN * Tan(PHI) / Sqrt(1 + Tan(PHI) ^ 2)))
        ' PHICONF is the conformal latitude computed in the τ form. TANPHICONF below is its
        ' tangent and the input to the sphere step.
        PHICONF = Atan(Tan(PHI) * Sqrt(1 + SIGMA * SIGMA) - SIGMA * Sqrt(1 + Tan(PHI) ^ 2))
        TANPHI = Tan(PHI)
        TANPHICONF = Tan(PHICONF)
        ' Gauss–Schreiber step: ξ′ = atan(τ′/cos Δλ) and η′ = asinh(sin Δλ/√(τ′² + cos²Δλ)). DLRAD
        ' is unsigned, so η′ ≥ 0.
        XI1 = Atan(TANPHICONF / Cos(DLRAD))
        ETA1 = ASinH(Sin(DLRAD) / Sqrt(TANPHICONF * TANPHICONF + Cos(DLRAD) ^ 2))
        ' The forward Krüger series adds Σ αj·sin(2jξ′)·cosh(2jη′) to ξ′ and Σ
        ' αj·cos(2jξ′)·sinh(2jη′) to η′, for j = 1 to 7.
        XI = XI1 + ALXSHW * Sin(2 * XI1) * Cosh(2 * ETA1) + ALXSHW2 * Sin(4 * XI1) * Cosh(4 * ETA1) + ALXSHW3 * Sin(6 * XI1) * Cosh(6 * ETA1) + ALXSHW4 * Sin(8 * XI1) * Cosh(8 * ETA1) + ALXSHW5 * Sin(10 * XI1) * Cosh(10 * ETA1) + ALXSHW6 * Sin(12 * XI1) * Cosh(12 * ETA1) + ALXSHW7 * Sin(14 * XI1) * Cosh(14 * ETA1)
        ETA = ETA1 + ALXSHW * Cos(2 * XI1) * Sinh(2 * ETA1) + ALXSHW2 * Cos(4 * XI1) * Sinh(4 * ETA1) + ALXSHW3 * Cos(6 * XI1) * Sinh(6 * ETA1) + ALXSHW4 * Cos(8 * XI1) * Sinh(8 * ETA1) + ALXSHW5 * Cos(10 * XI1) * Sinh(10 * ETA1) + ALXSHW6 * Cos(12 * XI1) * Sinh(12 * ETA1) + ALXSHW7 * Cos(14 * XI1) * Sinh(14 * ETA1)

        ' Scaling by k0·A gives metres. In the example, η ≈ 0.0119 gives an EDIST of about 75.7 km
        ' and ξ ≈ 0.0876 gives an NDIST of about 557.3 km.
        EDIST = aCENTFACT * ASC * ETA
        NDIST = aCENTFACT * ASC * XI
        ' Southern points use the 10000000 m false northing, so the example's northing comes out
        ' near 9442700.
        If VLSINAL_LAT = 1 Then
            UTMN = NDIST
        Else
            UTMN = 10000000 - NDIST
        End If
        ' Adds the false easting on the side given by SINALX, so the example's easting is about
        ' 575700.
        UTME = 500000 + SINALX * EDIST

        ' Raised so that writing TXTUTMX and TXTUTMY does not make their TextChanged handlers
        ' clear the geographic inputs that are echoed below.
        FLAGCALCULA = True
        TXTUTMX.Text = Format(UTME, "0.000")
        TXTUTMY.Text = Format(UTMN, "0.000")

        ' Echoes the DMS text as entered, followed by the signed decimal value computed above.
        VLGMS = TXTLOG.Text & "°" & TXTLOM.Text & "'" & TXTLOS.Text & """ " & VLLON
        RTCONV.Text = RTCONV.Text & "LONGITUDE = " & VLGMS & vbCrLf
        RTCONV.Text = RTCONV.Text & "UTM X  = " & TXTUTMX.Text & vbCrLf

        VLGMS = TXTLAG.Text & "°" & TXTLAM.Text & "'" & TXTLAS.Text & """ " & VLLAT1
        RTCONV.Text = RTCONV.Text & "LATITUDE = " & VLGMS & vbCrLf
        RTCONV.Text = RTCONV.Text & "UTM Y  = " & TXTUTMY.Text & vbCrLf

        ' Lowered after the last write to the UTM boxes, restoring the clearing behaviour for user
        ' edits.
        FLAGCALCULA = False

        ' coordenadas geocentricas
        LATRAD = RADIANOS(VLLAT1)
        LONRAD = RADIANOS(VLLON)
        ALTITUDE = 1133.95
        ' GFLAT recovers f from AINVFLAT, and GE2 = 2f − f² is the squared first eccentricity of
        ' the selected datum.
        GRADIUS = ARADIUS
        GRECFLAT = ARECFLAT
        GFLAT = 1 / AINVFLAT
        GE2 = 2 * GFLAT - GFLAT * GFLAT
        GN = GRADIUS / (1 - GE2 * Sin(LATRAD) ^ 2)
        GX = (GN + ALTITUDE) * Cos(LATRAD) * Cos(LONRAD)
        GY = (GN + ALTITUDE) * Cos(LATRAD) * Sin(LONRAD)
        GZ = (GN * (1 - GE2) + ALTITUDE) * Sin(LATRAD)

    End Sub

    ''' <summary>
    ''' Takes signed decimal latitude and longitude, round-trips them through a packed ddd.mmss text
    ''' form and back to decimal, and derives the zone's central meridian. It then computes the
    ''' scale factor and the meridian convergence and appends both to RTCONV.
    ''' </summary>
    Private Sub CALCULA_CONVERGENCIA_FATORDEESCALA(ByVal XXLATDEC As Double, ByVal XXLONDEC As Double, ByVal XXNS As String, ByVal XXEW As String)

        Dim VL_DEC As Double
        Dim VL_GMS_GRAU, VL_GMS_MIN, VL_GMS_SEG As String

        Dim VL_LATITUDE_GMS_GRAU As String
        Dim VL_LATITUDE_GMS_MIN As String
        Dim VL_LATITUDE_GMS_SEG, VL_LATITUDE_GMS_SEGv As String

        Dim VL_LONGITUDE_GMS_GRAU As String
        Dim VL_LONGITUDE_GMS_MIN As String
        Dim VL_LONGITUDE_GMS_SEG, VL_LONGITUDE_GMS_SEGv As String

        Dim VA_NUM As Double
        Dim VA_A As String

        Dim VLLAT, VLLON, LATDEC, LONDEC As Double
        Dim SINALLAT, LATABS, LATG, LATMS, LATM, LATS As Double
        Dim SINALLON, LONABS, LONG_G, LONMS, LONM, LONS As Double
        Dim MC, KS As Integer
        Dim VLFATORESCALA, VLCONVERGENCIA As Double

        '****** LATITUDE
        ' calcula lat/long gms

        VL_DEC = XXLATDEC

        ' Unsigned degree, minute and second parts of the latitude, with seconds formatted to five
        ' decimals.
        VL_GMS_GRAU = Abs(Fix(VL_DEC))
        VL_GMS_MIN = Abs(Fix((VL_DEC - Fix(VL_DEC)) * 60))
        VL_GMS_SEG = Format(Abs(((VL_DEC - Fix(VL_DEC)) * 60 - Fix((VL_DEC - Fix(VL_DEC)) * 60)) * 60), "00.00000")

        ' padleft acrescenta zero se precisar
        VL_LATITUDE_GMS_GRAU = VL_GMS_GRAU
        ' Minutes are padded to two digits, so 2 becomes "02" and the packed value decodes
        ' correctly.
        VL_LATITUDE_GMS_MIN = VL_GMS_MIN.PadLeft(2, "0"c)

        ' Splits the seconds into a two-digit whole part and a five-digit fraction: 29.43 gives
        ' "29" and "43000". The fraction is truncated, not rounded.
        VA_NUM = Fix(Val(VL_GMS_SEG))
        VL_LATITUDE_GMS_SEG = VA_NUM.ToString.PadLeft(2, "0"c)
        VA_NUM = Val(VL_GMS_SEG)
        VL_LATITUDE_GMS_SEGv = VA_NUM.ToString
        VA_NUM = Fix((Val(VL_LATITUDE_GMS_SEGv) - Fix(Val(VL_LATITUDE_GMS_SEG))) * 100000)
        VL_LATITUDE_GMS_SEGv = VA_NUM.ToString.PadLeft(5, "0"c)

        '*** longitude
        VL_DEC = XXLONDEC

        ' Same unsigned split for the longitude.
        VL_GMS_GRAU = Abs(Fix(VL_DEC))
        VL_GMS_MIN = Abs(Fix((VL_DEC - Fix(VL_DEC)) * 60))
        VL_GMS_SEG = Format(Abs(((VL_DEC - Fix(VL_DEC)) * 60 - Fix((VL_DEC - Fix(VL_DEC)) * 60)) * 60), "00.00000")

        VL_LONGITUDE_GMS_GRAU = VL_GMS_GRAU
        VL_LONGITUDE_GMS_MIN = VL_GMS_MIN.PadLeft(2, "0"c)

        VA_NUM = Fix(Val(VL_GMS_SEG))
        VL_LONGITUDE_GMS_SEG = VA_NUM.ToString.PadLeft(2, "0"c)
        VA_NUM = Val(VL_GMS_SEG)
        VL_LONGITUDE_GMS_SEGv = VA_NUM.ToString
        VA_NUM = Fix((Val(VL_LONGITUDE_GMS_SEGv) - Fix(Val(VL_LONGITUDE_GMS_SEG))) * 100000)
        VL_LONGITUDE_GMS_SEGv = VA_NUM.ToString.PadLeft(5, "0"c)

        ' angulos no formato ddd.mmssssss
        VLLAT = Val(VL_LATITUDE_GMS_GRAU & "." & VL_LATITUDE_GMS_MIN & VL_LATITUDE_GMS_SEG & VL_LATITUDE_GMS_SEGv)
        ' Packs the parts into ddd.mmssfffff text and parses it with Val, so 5°2'29.43" becomes
        ' 5.022943. The value is unsigned until the hemisphere letters are applied below.
        VLLON = Val(VL_LONGITUDE_GMS_GRAU & "." & VL_LONGITUDE_GMS_MIN & VL_LONGITUDE_GMS_SEG & VL_LONGITUDE_GMS_SEGv)

        ' Signs come only from the letters: W and S negate. Any other text leaves the value
        ' positive.
        If (XXEW = "W") Then
            VLLON = VLLON * (-1)
        End If
        If (XXEW = "E") Then
            VLLON = VLLON
        End If
        If (XXNS = "N") Then
            VLLAT = VLLAT
        End If
        If (XXNS = "S") Then
            VLLAT = VLLAT * (-1)
        End If

        ' Decodes the packed value: the integer part is degrees, the next two decimals are minutes
        ' and the rest, times 100, is seconds. For 5.022943 that is 5, 2 and 29.43.
        SINALLAT = Sign(VLLAT)
        LATABS = VLLAT * SINALLAT
        LATG = Int(LATABS)
        LATMS = (LATABS - LATG) * 100
        LATM = Int(LATMS)
        LATS = (LATMS - LATM) * 100

        SINALLON = Sign(VLLON)
        LONABS = VLLON * SINALLON
        LONG_G = Int(LONABS)
        LONMS = (LONABS - LONG_G) * 100
        LONM = Int(LONMS)
        LONS = (LONMS - LONM) * 100

        ' Rebuilt decimal latitude: 5 + 2/60 + 29.43/3600 = 5.041508, with the sign restored.
        LATDEC = (LATG + LATM / 60 + LATS / 3600) * SINALLAT
        ' The central meridian below uses Int, which floors, so −38.316/6 = −6.386 becomes −7 and
        ' the meridian is −7·6 + 3 = −39.
        LONDEC = (LONG_G + LONM / 60 + LONS / 3600) * SINALLON

        ' meridiano central
        MC = Int(LONDEC / 6) * 6 + 3
        KS = Fix(MC / 6) + 31

        ' fator de escala
        VLFATORESCALA = 0.9996 / Sqrt(1 - (Cos(RADIANOS(LATDEC)) * Sin(RADIANOS(LONDEC - MC))) ^ 2)

        ' convergencia meridiana
        VLCONVERGENCIA = (LONDEC - MC) * Sin(RADIANOS(LATDEC))

        '**** convergencia meridiana

        If VLCONVERGENCIA < 0 Then
            ' The sign is kept as a character because the DMS split below uses absolute values. In
            ' the example the convergence is 0.684·sin(−5.04°) ≈ −0.0601°, shown as about
            ' −0°3'36".
            VA_A = "-"
        Else
            VA_A = "+"
        End If

        VL_DEC = VLCONVERGENCIA
        ' Unsigned degree, minute and second split of the convergence, with seconds formatted
        ' "00.000".
        VL_GMS_GRAU = Abs(Fix(VL_DEC))
        VL_GMS_MIN = Abs(Fix((VL_DEC - Fix(VL_DEC)) * 60))
        VL_GMS_SEG = Format(Abs(((VL_DEC - Fix(VL_DEC)) * 60 - Fix((VL_DEC - Fix(VL_DEC)) * 60)) * 60), "00.000")

        ' Chr(34) is the double quote that marks seconds.
        VVCM = VA_A & VL_GMS_GRAU & "°" & VL_GMS_MIN & "'" & VL_GMS_SEG & Chr(34) & " "

        RTCONV.Text = RTCONV.Text & "Convergência Meridiana = " & VVCM & vbCrLf

        '**** fator de escala

        VVFE = Format(VLFATORESCALA, "#0.00000000")
        ' The scale factor is k0 divided by √(1 − (cos φ·sin Δλ)²). In the example cos φ·sin Δλ ≈
        ' 0.01189, so k ≈ 0.99967, printed with eight decimals.
        RTCONV.Text = RTCONV.Text & "Fator de Escala K = " & VVFE & vbCrLf

    End Sub

    ''' <summary>
    ''' Enables the inputs for the chosen direction and disables or hides the other set. The
    ''' meridian and hemisphere combos 3, 4 and 7 are shown only for UTM to geographic.
    ''' </summary>
    Private Sub ComboBox1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboBox1.TextChanged

        RTCONV.Text = ""
        ICONV = ComboBox1.SelectedIndex
        If ICONV = 0 Then
            TXTLOG.Enabled = True
            TXTLAG.Enabled = True
            TXTLOM.Enabled = True
            TXTLAM.Enabled = True
            TXTLOS.Enabled = True
            TXTLAS.Enabled = True
            ComboBox5.Enabled = True
            ComboBox6.Enabled = True
            LBLCONV0A.Visible = True
            LBLCONV0B.Visible = True
            TXTLOG.Focus()
            TXTUTMX.Enabled = False
            TXTUTMY.Enabled = False
            LBLCONV1A.Visible = False
            LBLCONV1B.Visible = False
            LBLHEMISFERIO.Visible = False
            LBLMERIDIANO.Visible = False
            ComboBox7.Visible = False
            ComboBox3.Visible = False
            ComboBox4.Visible = False
        End If
        If ICONV = 1 Then
            TXTLOG.Enabled = False
            TXTLAG.Enabled = False
            TXTLOM.Enabled = False
            TXTLAM.Enabled = False
            TXTLOS.Enabled = False
            TXTLAS.Enabled = False
            ComboBox5.Enabled = False
            ComboBox6.Enabled = False
            LBLCONV0A.Visible = False
            LBLCONV0B.Visible = False
            TXTUTMX.Enabled = True
            TXTUTMY.Enabled = True
            LBLCONV1A.Visible = True
            LBLCONV1B.Visible = True
            LBLHEMISFERIO.Visible = True
            LBLMERIDIANO.Visible = True
            ComboBox7.Visible = True
            ComboBox3.Visible = True
            ComboBox4.Visible = True
            TXTUTMX.Focus()
        End If

        ' Clearing the UTM boxes runs their TextChanged handlers while FLAGCALCULA is False, so
        ' the remaining geographic boxes and ComboBox5 and ComboBox6 are blanked as well.
        TXTLOG.Text = ""
        TXTLAG.Text = ""
        TXTUTMX.Text = ""
        TXTUTMY.Text = ""

    End Sub

    ''' <summary>
    ''' Caches the datum index that both conversions use to select the semi-axes.
    ''' </summary>
    Private Sub ComboBox2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboBox2.TextChanged

        IDATUM = ComboBox2.SelectedIndex

    End Sub

    ''' <summary>
    ''' Caches the E/W index; the conversions themselves compare the combo text rather than this
    ''' value.
    ''' </summary>
    Private Sub ComboBox3_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboBox3.TextChanged

        IMC = ComboBox3.SelectedIndex

    End Sub

    ''' <summary>
    ''' Caches the N/S index of the UTM-mode hemisphere combo.
    ''' </summary>
    Private Sub ComboBox4_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboBox4.TextChanged

        IHE = ComboBox4.SelectedIndex

    End Sub

    ''' <summary>
    ''' Caches the E/W index of the geographic-mode combo.
    ''' </summary>
    Private Sub ComboBox5_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboBox5.TextChanged

        ILX = ComboBox5.SelectedIndex

    End Sub

    ''' <summary>
    ''' Caches the N/S index of the geographic-mode combo.
    ''' </summary>
    Private Sub ComboBox6_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboBox6.TextChanged

        ILY = ComboBox6.SelectedIndex

    End Sub


    Private Sub CMDSAIR_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CMDSAIR.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' On validation the easting is rewritten with three decimals. Val reads only the leading
    ''' number, so text such as "abc" becomes "0.000".
    ''' </summary>
    Private Sub TXTUTMX_BeforeUpdate(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TXTUTMX.Validating

        TXTUTMX.Text = Format(Val(TXTUTMX.Text), "0.000")

    End Sub

    ''' <summary>
    ''' Same three-decimal normalisation for the northing.
    ''' </summary>
    Private Sub TXTUTMY_BeforeUpdate(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TXTUTMY.Validating

        TXTUTMY.Text = Format(Val(TXTUTMY.Text), "0.000")

    End Sub

    ''' <summary>
    ''' Editing the easting by hand blanks every geographic field, so results from an earlier
    ''' inverse conversion do not stay on screen next to new UTM input.
    ''' </summary>
    Private Sub TXTUTMX_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TXTUTMX.TextChanged

        If Not FLAGCALCULA Then
            TXTLOG.Text = ""
            TXTLOM.Text = ""
            TXTLOS.Text = ""
            TXTLAG.Text = ""
            TXTLAM.Text = ""
            TXTLAS.Text = ""
            ComboBox5.Text = ""
            ComboBox6.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Same clearing for edits to the northing, suppressed while FLAGCALCULA is True.
    ''' </summary>
    Private Sub TXTUTMY_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TXTUTMY.TextChanged

        If Not FLAGCALCULA Then
            TXTLOG.Text = ""
            TXTLOM.Text = ""
            TXTLOS.Text = ""
            TXTLAG.Text = ""
            TXTLAM.Text = ""
            TXTLAS.Text = ""
            ComboBox5.Text = ""
            ComboBox6.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Multiplies by 180/π, with π computed as 4·atan(1). ANGR is ByRef but is only read.
    ''' </summary>
    Private Function GRAUS(ByRef ANGR As Double) As Double
        'Funcao que faz a passagem de Angulo radiano para graus
        'Sinal negativo nao suportado
        Dim VRads_Graus As Double

        VRads_Graus = ANGR * (180.0# / (4.0# * Math.Atan(1.0#)))
        Return VRads_Graus

    End Function

    ''' <summary>
    ''' Multiplies by π/180 with the same 4·atan(1) form of π. Negative input simply gives a
    ''' negative result.
    ''' </summary>
    Private Function RADIANOS(ByRef ANGG As Double) As Double
        'Funcao que faz a passagem de Angulo em graus para radianos
        'Sinal negativo nao suportado
        Dim VGr_Rads As Double
        VGr_Rads = ANGG * ((4.0 * Math.Atan(1.0#)) / 180.0#)
        Return VGr_Rads

    End Function

    ''' <summary>
    ''' Works on the magnitude and restores the sign at the end. Rounding to 9 and then 7 decimals
    ''' keeps values such as 29.999999… from producing 60 seconds.
    ''' </summary>
    Function DEGGMS(ByVal AngDeg As Double) As Double
        ''''Function de transformacao
        ''''De Grau decimal para Grau Minuto Segundo
        ''''Entrada:
        ''''            AngDeg = Angulo em grau decimal
        ''''Saida:
        ''''            GMS = grau minuto segundo(no formato de numero real, ddd.mmsssssss)
        ''''
        Dim Sinal As Integer 'Sinal do angulo
        Sinal = Sign(AngDeg)
        AngDeg = AngDeg * Sinal
        ' Side effect: this overwrites the class field PI.
        PI = 4 * System.Math.Atan(1)
        Dim DEG As Double 'Angulo, em graus decimais
        Dim GMS As Double 'Angulo saida, no formato graus minuto e segundo : degmmssssss
        Dim G, MM As Double 'variaveis temporarias
        Dim S1, S2 As Double 'Residuos da divisao
        DEG = System.Math.Round(AngDeg, 9)
        G = Fix(DEG)
        ' Minutes with a fraction, rounded to seven decimals. The checks that follow carry any 60
        ' minutes into the next degree.
        S1 = System.Math.Round((DEG - G) * 60, 7)
        If S1 >= 60 Then S1 = S1 - 60
        MM = Fix(S1)
        If MM >= 60 Then
            MM = MM - 60
            G = G + 1
        End If
        S2 = (S1 - MM) * 60
        ' If seconds round to 60, a minute is carried and minutes are checked again for overflow
        ' into degrees.
        If System.Math.Round(S2, 5) >= 60 Then
            S2 = 60 - System.Math.Round(S2, 5)
            MM = MM + 1
            If MM >= 60 Then
                MM = MM - 60
                G = G + 1
            End If
        End If
        ' Packs into ddd.mmss form: 5.041508° becomes 5 + 2/100 + 29.43/10000 = 5.022943.
        GMS = (G + MM / 100 + S2 / 10000) * Sinal
        DEGGMS = GMS
        Exit Function

    End Function

    ''' <summary>
    ''' Reverse of DEGGMS: the integer part is degrees, the next two decimals are minutes and the
    ''' remaining digits, times 100, are seconds. The sign is handled on the magnitude, and like
    ''' DEGGMS it overwrites the class field PI.
    ''' </summary>
    Function GMSDEG(ByVal AngGMS As Double) As Double
        ''''Function de transformacao
        ''''De Grau minuto segundo para Grau decimal
        ''''Entrada:
        ''''            AngGMS = grau minuto segundo(no formato de numero real, ddd.mmsssssss)
        ''''Saida:
        ''''            DEG = Angulo em grau decimal
        ''''
        PI = 4 * System.Math.Atan(1)
        Dim Sinal As Integer
        Sinal = Sign(AngGMS)
        AngGMS = AngGMS * Sinal
        Dim DEG As Double 'Angulo saida, em graus decimais
        Dim Graus As Double 'parte inteira do angulo (graus)
        Dim Minutos As Double 'minutos
        Dim Segundos As Double 'segundos
        Dim A As Double 'variavel temporaria
        A = AngGMS
        Graus = Fix(A)
        ' Rounding to 14 decimals removes float noise, so .022943 × 100 yields minutes of exactly
        ' 2 before the seconds are taken.
        A = System.Math.Round((A - Graus) * 100, 14)
        Minutos = Fix(A)
        Segundos = (A - Minutos) * 100
        DEG = (Graus + Minutos / 60 + Segundos / 3600) * Sinal
        GMSDEG = DEG
        Exit Function

    End Function

    ''' <summary>
    ''' Inverse hyperbolic tangent, ln((1+v)/(1−v))/2. |v| must stay below 1.
    ''' </summary>
    Function ATanH(ByVal value As Double) As Double
        ATanH = (Math.Log((1 + value) / (1 - value))) / 2
    End Function
    Function ASinH(ByVal value As Double) As Double
        ' ln(v + √(v² + 1)) is defined for every real v. The forward conversion uses it for η′ and
        ' for the isometric latitude.
        ASinH = Math.Log(value + Math.Sqrt(value * value + 1))
    End Function

    ''' <summary>
    ''' Shows the UTM zone for the chosen central meridian, signed by ComboBox3's current text. The
    ''' assignment from the combo text raises an exception if the text is not a number.
    ''' </summary>
    Private Sub ComboBox7_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox7.SelectedIndexChanged
        Dim VLMC As Integer

        VLMC = ComboBox7.Text
        If ComboBox3.Text = "W" Then
            VLMC = VLMC * -1
        End If
        ' Int floors: −45/6 = −7.5 gives −8 and zone 23, while 45/6 = 7.5 gives 7 and zone 38.
        ' Both agree with the 6·Z − 183 rule used in CALCULA_GEOUTM.
        TXTFUSO.Text = Int(VLMC / 6) + 31
    End Sub
End Class
