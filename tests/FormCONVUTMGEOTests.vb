' Windows Forms under Mono is not thread-safe: the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test builds its own form and drives it only through its public controls, setting Text or
''' SelectedIndex and calling PerformClick as a user would, then checks the text the form writes
''' back; no test shares a form with another.
''' </summary>
Public Class FormCONVUTMGEOTests

    ' A shown form, so that Load has run and its buttons can be clicked.
    Private Shared Function ShownForm() As FormCONVUTMGEO
        Dim form As New FormCONVUTMGEO
        ' Show raises Load, which fills the combo boxes and the sample point; without it the
        ' defaults asserted below would be empty.
        form.Show()
        Return form
    End Function

    ''' <summary>
    ''' Arguments go longitude first, then latitude, each as degrees, minutes, seconds and
    ''' hemisphere letter, matching the order Geographic joins them in.
    ''' </summary>
    Private Shared Sub SetGeographic(ByVal form As FormCONVUTMGEO, ByVal lonDegrees As String, ByVal lonMinutes As String, ByVal lonSeconds As String, ByVal ew As String, ByVal latDegrees As String, ByVal latMinutes As String, ByVal latSeconds As String, ByVal ns As String)
        form.TXTLOG.Text = lonDegrees
        form.TXTLOM.Text = lonMinutes
        form.TXTLOS.Text = lonSeconds
        form.ComboBox5.Text = ew
        form.TXTLAG.Text = latDegrees
        form.TXTLAM.Text = latMinutes
        form.TXTLAS.Text = latSeconds
        form.ComboBox6.Text = ns
    End Sub

    ' UTM -> Geografica on the given datum, meridian and hemisphere, then CALCULAR.
    Private Shared Function ShownUtmToGeographic(ByVal datum As Integer, ByVal meridian As String, ByVal ns As String, ByVal x As String, ByVal y As String) As FormCONVUTMGEO
        Dim form = ShownForm()
        ' Index 1 is the UTM to geographic direction, which enables the UTM boxes and disables the
        ' geographic ones.
        form.ComboBox1.SelectedIndex = 1
        form.ComboBox2.SelectedIndex = datum
        form.ComboBox7.Text = meridian
        form.ComboBox4.Text = ns
        form.TXTUTMX.Text = x
        form.TXTUTMY.Text = y
        form.CMDCALCULA.PerformClick()
        Return form
    End Function

    ''' <summary>
    ''' Joins all eight geographic boxes as "deg min sec EW / deg min sec NS" so one assertion
    ''' covers them; with every box empty the result is four spaces, a slash and four spaces.
    ''' </summary>
    Private Shared Function Geographic(ByVal form As FormCONVUTMGEO) As String
        Return form.TXTLOG.Text & " " & form.TXTLOM.Text & " " & form.TXTLOS.Text & " " & form.ComboBox5.Text & " / " &
            form.TXTLAG.Text & " " & form.TXTLAM.Text & " " & form.TXTLAS.Text & " " & form.ComboBox6.Text
    End Function

    <Fact>
    Public Sub LoadShowsTheDefaultsAndTheSamplePoint()
        Using form = ShownForm()
            Assert.Equal("Geografica -> UTM", form.ComboBox1.Text)
            Assert.Equal("SIRGAS2000", form.ComboBox2.Text)
            Assert.Equal("45", form.ComboBox7.Text)
            Assert.Equal("23", form.TXTFUSO.Text)
            Assert.Equal("38 18 57.660 W / 5 2 29.430 S", Geographic(form))
        End Using
    End Sub

    <Fact>
    Public Sub GeographicToUtm()
        Using form = ShownForm()
            ' The sample point loaded by default is converted without any input being typed.
            form.CMDCALCULA.PerformClick()
            Assert.Equal("575819.517", form.TXTUTMX.Text)
            Assert.Equal("9442707.661", form.TXTUTMY.Text)
            Assert.Contains("UTM X  = 575819.517", form.RTCONV.Text)
            Assert.Contains("UTM Y  = 9442707.661", form.RTCONV.Text)

            form.ComboBox2.SelectedIndex = 2
            SetGeographic(form, "44", "45", "30.250", "E", "10", "30", "15.500", "N")
            form.CMDCALCULA.PerformClick()
            Assert.Equal("473563.802", form.TXTUTMX.Text)
            Assert.Equal("1161181.307", form.TXTUTMY.Text)

            ' An empty seconds box counts as 0 seconds.
            form.TXTLOS.Text = "0"
            form.CMDCALCULA.PerformClick()
            Dim zeroSeconds = form.TXTUTMX.Text
            form.TXTLOS.Text = ""
            form.CMDCALCULA.PerformClick()
            ' Shows that zero seconds really changed X from the 30.250-second result, so the
            ' equality below cannot pass merely because nothing was recomputed.
            Assert.NotEqual("473563.802", zeroSeconds)
            Assert.Equal(zeroSeconds, form.TXTUTMX.Text)
        End Using
    End Sub

    <Fact>
    Public Sub TheDatumChangesTheUtmCoordinates()
        Using form = ShownForm()
            form.ComboBox2.SelectedIndex = 1
            form.CMDCALCULA.PerformClick()
            ' Against the default datum's 575819.517 / 9442707.661, index 1 moves X by +2.992 and
            ' Y by -6.120.
            Assert.Equal("575822.509 / 9442701.541", form.TXTUTMX.Text & " / " & form.TXTUTMY.Text)
            form.ComboBox2.SelectedIndex = 0
            form.CMDCALCULA.PerformClick()
            ' Index 0 moves X by only +0.273 and Y by -1.919 from the default datum's result.
            Assert.Equal("575819.790 / 9442705.742", form.TXTUTMX.Text & " / " & form.TXTUTMY.Text)
        End Using
    End Sub

    <Fact>
    Public Sub UtmToGeographic()
        ' Feeds back the X and Y produced in GeographicToUtm and expects the sample point again.
        Using form = ShownUtmToGeographic(3, "39", "S", "575819.517", "9442707.661")
            Assert.Equal("38 18 57.660 W / 5 2 29.430 S", Geographic(form))
            Assert.StartsWith(vbCrLf & "UTM X ...... = 575819.517" & vbCrLf & "LONGITUDE = ", form.RTCONV.Text)
            ' West and south give negative decimal degrees: 38 + 18/60 + 57.66/3600 = 38.3160167,
            ' reported as -38.3160166666.
            Assert.Contains("-38.3160166666", form.RTCONV.Text)
            Assert.Contains("-5.0415083354", form.RTCONV.Text)
        End Using
        Using form = ShownUtmToGeographic(2, "45", "N", "420000", "1100000")
            ' A northern point; seconds are written with two integer digits, as in 00.900.
            Assert.Equal("45 43 47.379 W / 9 57 00.900 N", Geographic(form))
        End Using
    End Sub

    <Fact>
    Public Sub UtmToGeographicReportsTheConvergenceAndScaleFactorOfTheZoneMeridian()
        Using form = ShownUtmToGeographic(3, "39", "S", "575819.517", "9442707.661")
            ' Matching through the trailing CR LF checks the whole value, not just a prefix of it.
            Assert.Contains("Convergência Meridiana = -0°3'36.384"" " & vbCrLf, form.RTCONV.Text)
            Assert.Contains("Fator de Escala K = 0.99967068" & vbCrLf, form.RTCONV.Text)
        End Using
        Using form = ShownUtmToGeographic(2, "45", "N", "420000", "1100000")
            Assert.Contains("Convergência Meridiana = -0°7'33.993"" " & vbCrLf, form.RTCONV.Text)
            Assert.Contains("Fator de Escala K = 0.99967868" & vbCrLf, form.RTCONV.Text)
        End Using
    End Sub

    <Fact>
    Public Sub TheConversionTypeSwitchesTheInputs()
        Using form = ShownForm()
            form.ComboBox1.SelectedIndex = 1
            Assert.False(form.TXTLOG.Enabled)
            Assert.False(form.ComboBox5.Enabled)
            Assert.True(form.TXTUTMX.Enabled)
            Assert.True(form.ComboBox7.Visible)
            Assert.True(form.LBLHEMISFERIO.Visible)
            ' Switching to UTM input clears the geographic boxes.
            Assert.Equal("", form.TXTLOG.Text)

            ' X is filled first so that the switch back can be seen to clear it.
            form.TXTUTMX.Text = "575819.517"
            form.ComboBox1.SelectedIndex = 0
            Assert.True(form.TXTLOG.Enabled)
            Assert.False(form.TXTUTMY.Enabled)
            Assert.False(form.ComboBox7.Visible)
            Assert.False(form.ComboBox4.Visible)
            Assert.Equal("", form.TXTUTMX.Text)
        End Using
    End Sub

    <Fact>
    Public Sub TheMeridianShowsItsZone()
        Using form = ShownForm()
            ' Index 1 of the meridian list shows zone 24, where the default meridian 45 shows zone
            ' 23.
            form.ComboBox7.SelectedIndex = 1
            Assert.Equal("24", form.TXTFUSO.Text)
        End Using
    End Sub

    <Fact>
    Public Sub TypingAUtmCoordinateBlanksTheGeographicBoxes()
        Using form = ShownForm()
            form.TXTUTMX.Text = "5"
            Assert.Equal("    /    ", Geographic(form))
        End Using
        ' A fresh form for each box checks that either UTM box alone blanks the geographic input.
        Using form = ShownForm()
            form.TXTUTMY.Text = "5"
            Assert.Equal("    /    ", Geographic(form))
        End Using
    End Sub

    <Fact>
    Public Sub ValidatingFormatsTheUtmBoxes()
        Using form = ShownForm()
            form.ComboBox1.SelectedIndex = 1
            form.TXTUTMX.Text = "575819.5"
            form.TXTUTMY.Text = "abc"
            ' Raises Validating on each box: a number is rewritten with three decimals and text
            ' that is not a number becomes 0.000.
            form.ValidateChildren()
            Assert.Equal("575819.500", form.TXTUTMX.Text)
            Assert.Equal("0.000", form.TXTUTMY.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SairClosesTheForm()
        ' No Using block, because clicking Sair is expected to close and dispose the form by
        ' itself.
        Dim form = ShownForm()
        form.CMDSAIR.PerformClick()
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub DegreesConvertToAndFromPackedDegreesMinutesSeconds()
        ' These conversions do not need Load. Packed form is d.mmss: 0.0415083 × 60 = 2.490498
        ' minutes, and 0.490498 × 60 = 29.42988 seconds, giving 5.022942988. The sign carries
        ' through both ways.
        Using form As New FormCONVUTMGEO
            Assert.Equal(5.022942988, form.DEGGMS(5.0415083), 9)
            Assert.Equal(5.0415083, form.GMSDEG(5.022943), 7)
            Assert.Equal(-5.022942988, form.DEGGMS(-5.0415083), 9)
            Assert.Equal(-5.0415083, form.GMSDEG(-5.022943), 7)
        End Using
    End Sub

End Class
