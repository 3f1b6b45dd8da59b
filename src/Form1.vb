''' <summary>
''' Sizes a printed transmission line and estimates its loss. From a chosen laminate, copper foil,
''' copper weight, line type, height, frequency and target impedance, it works out a
''' frequency-adjusted dielectric constant and loss tangent, searches for the line width that meets
''' the target impedance, and writes width, impedance and losses back to the form, plus a heat and
''' power figure for microstrip. Button1_Click and Form1_MouseMove carry out the same computation
''' with their own local variables, so nothing is kept in fields between runs and the controls are
''' the only shared state. The MouseClick handlers on TextBox8, TextBox9, TextBox13, TextBox14 and
''' TextBox19 prompt for those numbers and hold them to a range, and the calculation reads the text
''' boxes back as Double, so they must hold numbers before it runs. Form1_Load attaches hover hints,
''' Button2 prints the form and Button3 closes it.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' Runs the whole calculation once per click, in a fixed order: visibility for the line type,
    ''' foil roughness, laminate constants, copper thickness, numeric inputs, frequency scaling of
    ''' De and TDelta, the width search, then the losses. Every text box is converted to Double
    ''' implicitly, so text that is not a number raises an exception at that read and the steps
    ''' after it do not run.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' All of these are locals that start at 0 on every click, so a value a branch does not set
        ' stays 0; results reach the next run only through the text boxes and combo boxes.
        Dim Freq, Loss_Total, Loss_Product, ls, De, TDelta, Er_Equiv, Er_Equiv0, De0, p3, Z_Micro, Er_Micro, Er_Strip, _
        a, Max_Temp, Ambient_Temp, PD_Micro, b, dz, _
        W, Skin_Depth, x, xx, h, hx, d, DCr As Double
        Dim s, dx, Zs, Es, Es_avg, Temp_Rise, Z_Target, erh, erp, Z0, _
        xi, xc, xz, xr, xq, Hr, Thick, Rsig_diff As Double
        ' Pass counter for both width searches, each capped at 5000 passes.
        Dim nr As Integer
        ' Shows the inputs that apply to the chosen line type: stripline hides the height selector
        ' and the two temperature boxes and shows the gap box TextBox19. Any other text is treated
        ' as microstrip and written back, so the later tests on ComboBox5 meet one of the two
        ' names.
        If (ComboBox5.Text = "Microstrip") Then
            Label19.Visible = True
            Label18.Visible = True
            TextBox12.Visible = True
            TextBox15.Visible = True
            TextBox16.Visible = True
            TextBox19.Visible = False
            Label15.Visible = True
            Label16.Visible = True
            Label17.Visible = True
            TextBox15.Visible = True
            Label24.Visible = False
            TextBox13.Visible = True
            TextBox14.Visible = True
            ComboBox3.Visible = True
        ElseIf (ComboBox5.Text = "Stripline") Then
            Label19.Visible = False
            Label18.Visible = False
            TextBox12.Visible = True
            TextBox15.Visible = False
            TextBox16.Visible = False
            TextBox19.Visible = True
            Label15.Visible = False
            Label16.Visible = False
            Label17.Visible = False
            TextBox15.Visible = False
            Label24.Visible = True
            TextBox13.Visible = False
            TextBox14.Visible = False
            ComboBox3.Visible = False
            Label26.Visible = False
            Label27.Visible = False
            TextBox21.Visible = False
            TextBox22.Visible = False
            ' hx is the stripline gap; setting d from it here only refreshes TextBox6, since the
            ' stripline branch below sets d from hx again before its search.
            hx = TextBox19.Text
            d = hx 'with stripline w=d
            TextBox6.Text = FormatNumber(d, 3)
        Else
            ComboBox5.Text = "Microstrip"
            Label19.Visible = True
            Label18.Visible = True
            TextBox12.Visible = True
            TextBox15.Visible = True
            TextBox16.Visible = True
            TextBox19.Visible = False
            Label15.Visible = True
            Label16.Visible = True
            Label17.Visible = True
            TextBox15.Visible = True
            Label24.Visible = False
            TextBox13.Visible = True
            TextBox14.Visible = True
            ComboBox3.Visible = True
        End If

        ' Rsig_diff is the roughness value for the chosen foil, later set against Skin_Depth. An
        ' empty choice is filled with the first name so the combo shows the value actually used.
        If (ComboBox4.Text = "VLP-2") Then
            Rsig_diff = 0.4
        ElseIf (ComboBox4.Text = "HTE") Then
            Rsig_diff = 2.5
        ElseIf (ComboBox4.Text = "RA") Then
            Rsig_diff = 0.5
        ElseIf (ComboBox4.Text = "VLP") Then
            Rsig_diff = 1.5
        ElseIf (ComboBox4.Text = "RTF") Then
            Rsig_diff = 1.4
        ElseIf (ComboBox4.Text = "") Then
            ComboBox4.Text = "VLP-2"
            Rsig_diff = 0.4
        End If

        ' Per-laminate table. De and TDelta are the base dielectric constant and dissipation
        ' factor, DCr feeds the heat estimate, and PD_Micro is shown as the thermal rating.
        ' Er_Strip and Er_Micro give the anisotropic Er_Equiv and the ratio Z_Micro used to
        ' scale the height.
        If (ComboBox1.Text = "I-Tera MT-3.38") Then
            De = 3.38
            TDelta = 0.0028
            DCr = 0.61
            PD_Micro = 130.0
            Er_Strip = 3.38 'strip es 3.38
            Er_Micro = 3.65 'MS es 3.65
            ' Er_Equiv is the geometric mean of the two permittivities and Z_Micro their ratio.
            ' For this entry sqrt(3.38*3.65) ≈ 3.512 and 3.65/3.38 ≈ 1.080.
            Er_Equiv = Math.Sqrt(Er_Strip * Er_Micro)
            Z_Micro = Er_Micro / Er_Strip

        ElseIf (ComboBox1.Text = "Astra MT-300") Then
            De = 3.05
            TDelta = 0.0017
            DCr = 0.45
            PD_Micro = 130.0
            Er_Strip = 3.05 'strip es 3.05
            Er_Micro = 3.17 'MS es 3.17
            Er_Equiv = Math.Sqrt(Er_Strip * Er_Micro)
            Z_Micro = Er_Micro / Er_Strip

        ElseIf (ComboBox1.Text = "I-Tera MT-3.20") Then
            De = 3.2
            TDelta = 0.0025
            DCr = 0.58
            PD_Micro = 130.0
            Er_Strip = 3.2
            Er_Micro = 3.47
            Er_Equiv = Math.Sqrt(Er_Strip * Er_Micro)
            Z_Micro = Er_Micro / Er_Strip

        ElseIf (ComboBox1.Text = "I-Tera MT-3.50") Then
            De = 3.5
            TDelta = 0.0029
            DCr = 0.62
            PD_Micro = 130.0
            Er_Strip = 3.5
            Er_Micro = 3.89
            Er_Equiv = Math.Sqrt(Er_Strip * Er_Micro)
            Z_Micro = Er_Micro / Er_Strip

        ElseIf (ComboBox1.Text = "I-Tera MT-3.68") Then
            De = 3.68
            TDelta = 0.0032
            DCr = 0.64
            PD_Micro = 130.0
            Er_Strip = 3.68
            Er_Micro = 3.95
            Er_Equiv = Math.Sqrt(Er_Strip * Er_Micro)
            Z_Micro = Er_Micro / Er_Strip

        ElseIf (ComboBox1.Text = "IS680-3.38") Then
            De = 3.38
            TDelta = 0.0032
            DCr = 0.34
            PD_Micro = 115.0
            Er_Strip = 3.38
            Er_Micro = 3.75
            Er_Equiv = Math.Sqrt(Er_Strip * Er_Micro)
            Z_Micro = Er_Micro / Er_Strip

        ElseIf (ComboBox1.Text = "IS680-3.45") Then
            De = 3.45
            TDelta = 0.0038
            DCr = 0.36
            PD_Micro = 115.0
            Er_Strip = 3.45
            Er_Micro = 3.8
            Er_Equiv = Math.Sqrt(Er_Strip * Er_Micro)
            Z_Micro = Er_Micro / Er_Strip

        ElseIf (ComboBox1.Text = "IS680-3.20") Then
            De = 3.2
            TDelta = 0.0028
            DCr = 0.31
            PD_Micro = 115.0
            Er_Strip = 3.24
            Er_Micro = 3.47
            Er_Equiv = Math.Sqrt(Er_Strip * Er_Micro)
            Z_Micro = Er_Micro / Er_Strip

        ElseIf (ComboBox1.Text = "TerraGreen-3.20") Then
            De = 3.2
            TDelta = 0.0024
            DCr = 0.54
            PD_Micro = 130.0
            Er_Strip = 3.2
            Er_Micro = 3.45
            Er_Equiv = Math.Sqrt(Er_Strip * Er_Micro)
            Z_Micro = Er_Micro / Er_Strip

        ElseIf (ComboBox1.Text = "TerraGreen-3.50") Then
            De = 3.5
            TDelta = 0.0029
            DCr = 0.57
            PD_Micro = 130.0
            Er_Strip = 3.5
            Er_Micro = 3.8
            Er_Equiv = Math.Sqrt(Er_Strip * Er_Micro)
            Z_Micro = Er_Micro / Er_Strip

        ElseIf (ComboBox1.Text = "TerraGreen-3.38") Then
            De = 3.38
            TDelta = 0.0025
            DCr = 0.55
            PD_Micro = 130.0
            Er_Strip = 3.38
            Er_Micro = 3.6
            Er_Equiv = Math.Sqrt(Er_Strip * Er_Micro)
            Z_Micro = Er_Micro / Er_Strip

        ElseIf (ComboBox1.Text = "IS680-300HP") Then
            De = 3.0
            TDelta = 0.0017
            DCr = 0.3
            PD_Micro = 115.0
            Er_Strip = 2.97
            Er_Micro = 3.18
            Er_Equiv = Math.Sqrt(Er_Strip * Er_Micro)
            Z_Micro = Er_Micro / Er_Strip

        ElseIf (ComboBox1.Text = "IS680-280HP") Then
            ' Here Er_Micro is below Er_Strip, so Z_Micro is under 1 and the scaled height h
            ' computed later comes out taller than Hr.
            De = 2.8
            TDelta = 0.0017
            DCr = 0.28
            PD_Micro = 115.0
            Er_Strip = 2.96
            Er_Micro = 2.87
            Er_Equiv = Math.Sqrt(Er_Strip * Er_Micro)
            Z_Micro = Er_Micro / Er_Strip

        ElseIf (ComboBox1.Text = "") Then
            ComboBox1.Text = "I-Tera MT-3.38"
            De = 3.38
            TDelta = 0.0028
            DCr = 0.61
            PD_Micro = 130.0
            Er_Strip = 3.38
            Er_Micro = 3.65
            Er_Equiv = Math.Sqrt(Er_Strip * Er_Micro)
            Z_Micro = Er_Micro / Er_Strip
        End If

        ' Thick is the copper thickness shown in TextBox5; an empty choice becomes 1-Oz., and a
        ' name not listed leaves Thick at 0.
        If (ComboBox2.Text = "1-Oz.") Then
            Thick = 1.37
        ElseIf (ComboBox2.Text = "1/2-Oz.") Then
            Thick = 0.7
        ElseIf (ComboBox2.Text = "2-Oz.") Then
            Thick = 2.8
        ElseIf (ComboBox2.Text = "") Then
            ComboBox2.Text = "1-Oz."
            Thick = 1.37
        End If
        TextBox5.Text = FormatNumber(Thick, 2)

        ' This value is replaced by a start width in both line-type branches below, but the
        ' conversion still needs numeric text in TextBox6.
        d = TextBox6.Text
        ' Hr is the substrate height. Empty gives 20; otherwise the text is compared as a number,
        ' so a value of 2 or less leaves Hr at 0.
        If (ComboBox3.Text = "") Then
            Hr = 20
        ElseIf (ComboBox3.Text > 2) Then
            Hr = CDbl(ComboBox3.Text)
        End If

        ' Freq is in GHz; Max_Temp and Ambient_Temp are used only in the microstrip output.
        Freq = TextBox9.Text
        Max_Temp = TextBox13.Text
        Ambient_Temp = TextBox14.Text

        ' solve for all the PCB parameters required to find the The RF loss of a printed microstrip circuit.
        Loss_Product = TDelta * De
        ' Loss_Product holds the loss product TDelta*De and must be taken before De is overwritten below.
        ' TDelta is then recovered as Loss_Product/De, so the product stays fixed while De moves with
        ' frequency. Example for the first laminate: Loss_Product = 0.0028*3.38 = 0.009464, ls =
        ' 0.009464*11/(π/2)*ln10 ≈ 0.1526.
        ls = Loss_Product * 11 / (Math.PI / 2) * Math.Log(10.0#)

        ' Er_Equiv and De are pulled down by the same fixed amount, then pushed back up by ls/11/ln10 per
        ' natural-log step of 1000/(2π)/Freq. Both therefore fall slowly as Freq rises.
        ' Example with De = 3.38 and Freq = 3: De0 ≈ 3.3536, De ≈ 3.3536 + 0.006025*ln(53.05) ≈
        ' 3.3775, and TDelta ≈ 0.009464/3.3775 ≈ 0.002802. Freq must be above zero for the
        ' logarithm; the TextBox9 prompt enforces that.
        Er_Equiv0 = Er_Equiv - ls * Math.Log(500 / (2 * Math.PI)) / 11 / Math.Log(10.0#)
        De0 = De - ls * Math.Log(500 / (2 * Math.PI)) / 11 / Math.Log(10.0#)
        ' Because De0 removed the term for 500/(2π), De returns to its table value when
        ' 1000/(2π)/Freq equals 500/(2π), that is at Freq = 2. Above 2 GHz De falls below the
        ' table value and below 2 GHz it rises above it.
        De = De0 + ls / 11 / Math.Log(10.0#) * Math.Log(1000 / (2 * Math.PI) / Freq)
        Er_Equiv = Er_Equiv0 + ls / 11 / Math.Log(10.0#) * Math.Log(1000 / (2 * Math.PI) / Freq)
        ' At Freq = 2 this gives back the table TDelta; at other frequencies TDelta moves opposite
        ' to De, since their product is held fixed.
        TDelta = Loss_Product / De

        ' Frequency-adjusted De and TDelta are shown before the solve; TextBox3 and TextBox4
        ' receive the raw roughness and DCr values through implicit string conversion.
        TextBox1.Text = FormatNumber(De, 4)
        TextBox2.Text = FormatNumber(TDelta, 5)
        TextBox3.Text = Rsig_diff
        TextBox4.Text = DCr

        ' Target impedance in ohms; the TextBox8 prompt keeps it strictly between 19 and 111.
        Z_Target = TextBox8.Text

        ' The line type is tested again because the width search and outputs differ by type; the
        ' visibility settings repeat those at the top.
        If (ComboBox5.Text = "Microstrip") Then
            Label19.Visible = True
            Label18.Visible = True
            TextBox12.Visible = True
            TextBox15.Visible = True
            TextBox16.Visible = True
            TextBox19.Visible = False
            Label15.Visible = True
            Label16.Visible = True
            Label17.Visible = True
            TextBox15.Visible = True
            Label24.Visible = False
            TextBox13.Visible = True
            TextBox14.Visible = True
            ComboBox3.Visible = True
            ' h rescales Hr by 1/sqrt(Z_Micro), and the search starts at twice that. With Hr = 20
            ' and Z_Micro ≈ 1.080, h ≈ 19.25 and d ≈ 38.5, so d/Hr ≈ 1.92 and the first pass takes
            ' the wide-line branches.
            h = Math.Sqrt(1 / Z_Micro) * Hr
            d = 2 * h
            TextBox21.Visible = False
            Label26.Visible = False
            Label27.Visible = True
            ' TextBox21 receives Z_Micro while hidden; TextBox22 shows Er_Equiv after the
            ' frequency shift.
            TextBox21.Text = FormatNumber(Z_Micro, 3)
            TextBox22.Visible = True
            TextBox22.Text = FormatNumber(Er_Equiv, 3)

            ' Shows the start width before the loop; the solved width replaces it after the loop.
            TextBox6.Text = FormatNumber(d, 3)
            ' Fixed-point search for the width d. Each pass rebuilds erh and Z0 from d and moves d
            ' by a tenth of the impedance error, widening the line while Z0 is above the target
            ' Z_Target. It stops when the error is below 0.0001 Ω. Otherwise it stops after 5000 passes
            ' and the last d is reported as is.
            For nr = 1 To 5000
                ' Narrow and wide lines use different formulas, split at d = Hr. When d/Hr is
                ' exactly 1, neither branch runs and erh, erp and xx keep the previous pass's
                ' values, or 0 on the first pass.
                If d / Hr < 1 Then
                    ' Effective permittivity of the usual quasi-static microstrip form, with the
                    ' anisotropic Er_Equiv standing in for the substrate permittivity. erp and
                    ' xx are the same expression taken with h and with Hr.
                    erh = (Er_Equiv + 1) / 2 + (Er_Equiv - 1) / 2 * (((1 + 12 * h / d) ^ (-1 / 2)) + 0.02 * (Er_Equiv - 1) * ((1 - d / h) ^ 2))
                    ' erp is built with h and xx with Hr. Their ratio, applied below, is exactly 1
                    ' when h equals Hr, that is when Z_Micro is 1.
                    erp = 2 * Math.PI * 8.854E-12 / (Math.Log(8 * h / d + d / 4 / h))
                    xx = 2 * Math.PI * 8.854E-12 / (Math.Log(8 * Hr / d + d / 4 / Hr))
                ElseIf (d / Hr > 1) Then
                    erh = (Er_Equiv + 1) / 2 + (Er_Equiv - 1) / 2 * ((1 + 12 * h / d) ^ (-1 / 2))
                    erp = ((8.854 * 10 ^ -12) * ((d / h) + 1.393 + 0.667 * Math.Log((d / h) + 1.444)))
                    xx = ((8.854 * 10 ^ -12) * ((d / Hr) + 1.393 + 0.667 * Math.Log((d / Hr) + 1.444)))
                End If

                ' Copper thickness lowers the effective permittivity in proportion to Thick/h and
                ' to 1/sqrt(d/h), so thick copper on a narrow line has the largest effect. This
                ' must come before the erp/xx scaling, which multiplies the corrected value.
                erh = erh - (Er_Equiv - 1) / 4.6 / (d / h) ^ (1 / 2) * (Thick / h)
                erh = erh * erp / xx

                ' dz is the width widened by the copper thickness, with one formula for d/Hr under
                ' 0.1594 and another above; d/Hr of exactly 0.1594 keeps the previous pass's dz.
                If d / Hr < 0.1594 Then
                    dz = d + (1.25 * Thick / Math.PI) * (1 + Math.Log((4 * Math.PI * d / Thick)))
                ElseIf d / Hr > 0.1594 Then
                    dz = d + (1.25 * Thick / Math.PI) * (1 + Math.Log((2 * h / Thick)))
                End If

                ' W is the impedance the strip would have in air, taken from dz and h; the split
                ' tests d against Hr, and d exactly equal to Hr keeps the previous W.
                If d < Hr Then
                    W = 60 * Math.Log(8 * h / dz + dz / 4 / h)
                ElseIf d > Hr Then
                    W = ((120 * Math.PI) / (dz / h + 1.393 + 0.667 * Math.Log((dz / h + 1.444))))
                End If

                ' Frequency dispersion: xq grows with Freq and Hr, and erh is moved from its static
                ' value toward Er_Equiv. At xq = 0, erh is left unchanged. Freq*Hr*0.00254 is the frequency
                ' in GHz times the height converted from mils to cm.
                xi = 1.0# + 2.751 * (1.0# - Math.Exp(-((Er_Equiv / 15.916) ^ 8.0#)))
                ' The first exponential falls by a factor e for every 0.00055 of d/Hr (4.6/0.00254
                ' ≈ 1811 per unit), so xc only contributes for very narrow lines; at d/Hr = 0.01
                ' that factor is already about 1.4e-8.
                xc = 0.0363 * Math.Exp(-4.6 * d / Hr / 0.001 / 2.54) * (1.0# - Math.Exp(-((Freq * Hr * 0.001 * 2.54 / 3.87) ^ 4.97)))
                xz = 0.33622 * (1.0# - Math.Exp(-0.03442 * Er_Equiv))
                xr = 0.27488 + (0.6315 + (0.525 / ((1.0# + (0.157 * Freq * Hr * 0.00254)) ^ 20.0#))) * d / Hr - 0.065683 * Math.Exp(-8.7513 * d / Hr)
                ' xq is the dispersion factor and rises roughly as the 1.58 power of Freq*Hr, so
                ' high frequency on a thick substrate pulls erh furthest toward Er_Equiv. With xq
                ' = 1 the gap is halved: erh = 2.8 and Er_Equiv = 3.51 give 3.155.
                xq = (xr * xz) * ((0.1844 + (xc * xi)) * 10.0# * Freq * Hr * 0.00254) ^ 1.5763
                'Lets try the comp equations
                erh = Er_Equiv - ((Er_Equiv - erh) / (1 + xq))
                ' TextBox7 is rewritten on every pass, so after the loop it shows the erh of the
                ' last pass.
                TextBox7.Text = FormatNumber(erh, 4)
                ' Z0 is the air impedance W divided by sqrt(erh).
                Z0 = W / (erh ^ 0.5)
                'and now the error
                dx = Z0 - Z_Target
                ' A positive dx (impedance too high) widens the line, which lowers Z0. With Z0 =
                ' 52 and Z_Target = 50, dx = 2 and d grows by 0.2.
                d = d + dx / 10
                ' The test uses dx from before the step, so the reported d has had one more step
                ' of under 0.00001 applied.
                If (Math.Abs(dx) < 0.0001) Then
                    Exit For
                End If
            Next

        ElseIf (ComboBox5.Text = "Stripline") Then
            Label19.Visible = False
            Label18.Visible = False
            TextBox12.Visible = True
            TextBox15.Visible = False
            TextBox16.Visible = False
            TextBox19.Visible = True
            Label15.Visible = False
            Label16.Visible = False
            Label17.Visible = False
            TextBox15.Visible = False
            Label24.Visible = True
            TextBox13.Visible = False
            TextBox14.Visible = False
            ComboBox3.Visible = False
            Label26.Visible = False
            Label27.Visible = False
            TextBox21.Visible = False
            TextBox22.Visible = False
            ' The search starts with d equal to the gap, so d/hx starts at 1 and the first pass
            ' takes the wide-strip formula.
            hx = TextBox19.Text
            d = hx 'with stripline w=d
            TextBox6.Text = FormatNumber(d, 3)

            ' Stripline width search. It starts from d equal to the gap hx and moves d by one
            ' fiftieth of the impedance error, widening while Zs is above Z_Target. It uses the same
            ' 0.0001 Ω stop and the same 5000-pass limit.
            For nr = 1 To 5000
                ' Narrow and wide strips split at d/hx = 0.35; a ratio of exactly 0.35 keeps the
                ' previous pass's W and Zs.
                If d / hx < 0.35 Then
                    ' W here is an effective width of the thick strip, and Zs comes from the log
                    ' of 4*hx/(π*W).
                    W = d / 2 * (1 + Thick / d / Math.PI * (1 + Math.Log(4 * Math.PI * d / Thick)) + 0.255 * (Thick / d) ^ 2)
                    Zs = 60 / Math.Sqrt(De) * Math.Log(4 * hx / W / Math.PI)
                ElseIf d / hx > 0.35 Then
                    ' In this branch W depends only on Thick/hx, so Zs changes with d only through
                    ' the d/hx term of its denominator.
                    W = (2 / (1 - (Thick / hx))) * Math.Log(1 / (1 - Thick / hx) + 1) - ((1 / (1 - Thick / hx)) - 1) * Math.Log(1 / (1 - Thick / hx) ^ 2 - 1)
                    Zs = 94.15 / De ^ 0.5 / (((d / hx) / (1 - Thick / hx)) + (W / Math.PI))
                End If
                ' When the copper is thicker than the strip is wide, the user is told, the target
                ' is set 10 Ω under the current Zs, and copper drops to half-ounce, with TextBox8
                ' and TextBox5 updated to match. The test runs on every pass, so the message can
                ' appear on more than one pass of the same search.
                If (Thick / d > 1) Then
                    MsgBox("t/w must be <1.0, reducing target impedance and copper thickness")
                    Z_Target = Zs - 10
                    ComboBox2.Text = "1/2-Oz."
                    Thick = 0.7
                    TextBox8.Text = FormatNumber(Z_Target, 2)
                    TextBox5.Text = FormatNumber(Thick, 1)
                End If
                'and now the error
                dx = Zs - Z_Target
                'and now for the convergence
                d = d + dx / 50
                ' Stops on the error measured before the last step, as in the microstrip search.
                If (Math.Abs(dx) < 0.0001) Then
                    Exit For
                End If
            Next
        End If

        ' Outputs go out for the chosen type, and the two picture boxes switch so that only one is
        ' visible.
        If (ComboBox5.Text = "Microstrip") Then
            TextBox17.Text = FormatNumber(Z0, 3)
            TextBox6.Text = FormatNumber(d, 3)

            PictureBox2.Visible = True
            PictureBox3.Visible = False

            ' Free-space wavelength in metres at Freq GHz: about 0.0999 at 3 GHz.
            x = 299792458 / Freq / 1000000000     '  c/(F*10^9)   In GHz
            ' a is the dielectric loss: the filling factor
            ' Er_Equiv*(erh-1)/(sqrt(erh)*(Er_Equiv-1)) times TDelta, divided by the wavelength x.
            ' It uses the erh left by the last pass of the search.
            a = 27.3 * Er_Equiv * (erh - 1) * TDelta / Math.Sqrt(erh) / (Er_Equiv - 1) / x
            TextBox10.Text = FormatNumber(a, 3)
            ' b is the smooth-conductor loss; it grows with sqrt(Freq) and falls as dz, Z0 and
            ' sqrt(erh) grow.
            b = 0.072 * Math.Sqrt(Freq) / (dz * 0.001 * Z0) * 100 / 2.54 / Math.Sqrt(erh)

            Skin_Depth = 2.5 * (1 / Freq) ^ 0.5
            ' Roughness factor, between 1 and 2, so the roughness loss p3 is a fraction of b, at
            ' most b itself. Example with Freq = 3 and VLP-2: Skin_Depth ≈ 1.443, factor ≈ 1.068, so p3 ≈
            ' 0.068*b. A foil name not in the list leaves Rsig_diff at 0, and p3 is then 0.
            p3 = 1 + (2 / (Math.PI)) * Math.Atan(1.4 * (Rsig_diff / Skin_Depth) ^ 2)
            ' Subtracting 1 leaves only the extra loss caused by roughness, as a share of b.
            p3 = (p3 - 1) * b
            TextBox20.Text = FormatNumber(p3, 3)

            TextBox11.Text = FormatNumber(b, 3)
            ' Total microstrip loss is the sum of conductor, dielectric and roughness parts.
            Loss_Total = b + a + p3
            ' Es is Z0/(2μ0·h), with μ0 = 4π×10⁻⁷ and Hr turned from mils into metres, expressed
            ' in GHz. With Z0 = 50 and Hr = 20: 50/(2·1.2566e-6·0.000508) ≈ 3.92e10, so Es ≈ 39.2.
            Es = Z0 / 2 / 4 / (Math.PI) / 0.0000001 / Hr / 0.001 / 0.0254 / 1000000000
            ' Es_avg lies between d and dz. It tends to dz when Freq is well below Es and to d when
            ' Freq is well above it.
            Es_avg = d + (dz - d) / (1 + ((Freq / Es) ^ 2))
            ' Temp_Rise scales with Hr/DCr and with the conductor loss per widened width plus half
            ' the dielectric loss per Es_avg; TextBox15 shows it as degrees per watt.
            Temp_Rise = 0.2303 / DCr * Hr * ((b + p3) / dz + a / Es_avg / 2)
            TextBox12.Text = FormatNumber(Loss_Total, 3)
            TextBox15.Text = FormatNumber(Temp_Rise, 4)
            ' The power figure is the allowed temperature span divided by Temp_Rise; with 100 and
            ' 25 entered and Temp_Rise = 0.5, it shows 150.0.
            TextBox16.Text = FormatNumber((Max_Temp - Ambient_Temp) / Temp_Rise, 1)
            ' The thermal rating from the laminate table is shown for both line types.
            TextBox18.Text = FormatNumber(PD_Micro, 2)
        ElseIf (ComboBox5.Text = "Stripline") Then
            PictureBox2.Visible = False
            PictureBox3.Visible = True
            TextBox17.Text = FormatNumber(Zs, 3)
            TextBox6.Text = FormatNumber(d, 3)
            ' Stripline shows De itself in TextBox7, since this type has no effective-permittivity
            ' step.
            TextBox7.Text = FormatNumber(De, 3)

            ' x is reused here for the dielectric loss, not a wavelength. With Freq = 3, TDelta ≈
            ' 0.002802 and De ≈ 3.3775: 2.318*3*0.002802*1.838 ≈ 0.0358, times 100/2.54 ≈ 1.41.
            x = 2.318 * Freq * TDelta * (De ^ 0.5) * 100 / 2.54
            TextBox10.Text = FormatNumber(x, 3)
            'loss in foil
            s = 1 / (1 - (Thick / hx))
            ' s = 1/(1 - Thick/hx) stays above 1 while Thick is positive and below hx, which keeps
            ' log((s+1)/(s-1)) finite and positive. b grows with De, Zs, sqrt(Freq) and d/hx.
            b = 0.00202 / hx * De * Zs * (Freq ^ 0.5) * (s + 2 * (d / hx) / ((1 - Thick / hx) ^ 2) + (1 / Math.PI) * (1 + Thick / hx) / ((1 - Thick / hx) ^ 2) * Math.Log((s + 1) / (s - 1)))
            Skin_Depth = 2.5 * (1 / Freq) ^ 0.5
            p3 = 1 + (2 / (Math.PI)) * Math.Atan(1.4 * (Rsig_diff / Skin_Depth) ^ 2)
            ' b is scaled by 100/2.54 before p3 is formed, so the roughness term comes out on the
            ' same scale; the microstrip b carries this factor inside its formula.
            b = b * 100 / 2.54
            p3 = (p3 - 1) * b
            TextBox20.Text = FormatNumber(p3, 3)

            TextBox11.Text = FormatNumber(b, 3)
            ' Total stripline loss; there is no temperature estimate for this type, and TextBox15
            ' and TextBox16 stay hidden.
            Loss_Total = b + x + p3
            TextBox12.Text = FormatNumber(Loss_Total, 3)
            TextBox18.Text = FormatNumber(PD_Micro, 2)
        End If
    End Sub

    ''' <summary>
    ''' Runs once as the form loads and only sets up hover hints; it reads no inputs and starts no
    ''' calculation.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A new ToolTip is created here and carries every hint set below.
        Dim ToolTip1 As New ToolTip


        ' Delays are in milliseconds: a hint appears 0.2 s after hovering and closes after 1.5 s.
        ' ShowAlways lets hints show even when the form is not the active window.
        ToolTip1.AutoPopDelay = 1500
        ToolTip1.InitialDelay = 200
        ToolTip1.ReshowDelay = 200
        ToolTip1.ShowAlways = True

        ToolTip1.SetToolTip(Button1, "Calculates the line width required to meet Impedance target and insertion loss")
        ToolTip1.SetToolTip(TextBox1, "Computed-frequency dependent Dielectric constant")
        ToolTip1.SetToolTip(ComboBox1, "Pelrirex product selector")
        ToolTip1.SetToolTip(TextBox2, "Computed-frequency dependent Dissipation factor")
        ToolTip1.SetToolTip(TextBox10, "Computed-frequency dependent Dielectric loss")
        ToolTip1.SetToolTip(TextBox11, "Computed-Conductor loss including the effect of surface roughness")
        ToolTip1.SetToolTip(TextBox12, "Computed-Total Insertion loss")
        ToolTip1.SetToolTip(TextBox22, "Computed-Equivalent Dielectric constant including the effect of anisotropy")
        ToolTip1.SetToolTip(ComboBox2, "Copper Foil thickness selector")
        ToolTip1.SetToolTip(TextBox5, "Copper foil thickness in mils")
        ToolTip1.SetToolTip(TextBox6, "Computed-line width based on target impedance")
        ToolTip1.SetToolTip(TextBox7, "Computed-Effective Dielectric constant")
        ToolTip1.SetToolTip(TextBox8, "Click mouse to Input target impedance")
        ToolTip1.SetToolTip(TextBox9, "Click mouse to Input Frequency in GHz")
        ToolTip1.SetToolTip(TextBox13, "Click mouse to Input desired maximum operating temperature in Deg C")
        ToolTip1.SetToolTip(TextBox14, "Click mouse to Input ambient temperature Deg C")
        ToolTip1.SetToolTip(TextBox15, "Computed increase in Temp - Deg C per Watt")
        ToolTip1.SetToolTip(TextBox17, "Computed-Impedance in Ohms")
        ToolTip1.SetToolTip(TextBox16, "Computed Average power handling in W/m")
        ToolTip1.SetToolTip(TextBox19, "Click mouse to Input - gap B for Striplines in mils")
        ToolTip1.SetToolTip(ComboBox5, "Transmision line selector")
        ToolTip1.SetToolTip(ComboBox3, "Substrate thickness Selector")
        ToolTip1.SetToolTip(ComboBox4, "Copper foil Selector")
        ToolTip1.SetToolTip(TextBox18, "UL Rating for Thermal Index in Deg C")
        ToolTip1.SetToolTip(Button2, "Prints the form on the default printer-Set orientation to Landscape")
        ToolTip1.SetToolTip(Button3, "Closes the program")

    End Sub

    ''' <summary>
    ''' Prints the form through the PrintForm1 component; the printout carries whatever the text
    ''' boxes held after the last calculation.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        PrintForm1.Print()
    End Sub

    ''' <summary>
    ''' Closes this form.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Repeats the Button1_Click calculation step for step each time the pointer moves over the
    ''' form's own surface, so outputs follow any change to the inputs without a click. Every move
    ''' reruns both lookup tables and up to 5000 passes of the width search, and in stripline mode
    ''' the thickness message box can show during a move.
    ''' </summary>
    Private Sub Form1_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles MyBase.MouseMove
        Dim Freq, Loss_Total, Loss_Product, ls, De, TDelta, Er_Equiv, Er_Equiv0, De0, p3, Z_Micro, Er_Micro, Er_Strip, _
        a, Max_Temp, Ambient_Temp, PD_Micro, b, dz, _
        W, Skin_Depth, x, xx, h, hx, d, DCr As Double
        Dim s, dx, Zs, Es, Es_avg, Temp_Rise, Z_Target, erh, erp, Z0, _
        xi, xc, xz, xr, xq, Hr, Thick, Rsig_diff As Double
        Dim nr As Integer
        ' Visibility is reapplied on every move, even when the line type has not changed.
        If (ComboBox5.Text = "Microstrip") Then
            Label19.Visible = True
            Label18.Visible = True
            TextBox12.Visible = True
            TextBox15.Visible = True
            TextBox16.Visible = True
            TextBox19.Visible = False
            Label15.Visible = True
            Label16.Visible = True
            Label17.Visible = True
            TextBox15.Visible = True
            Label24.Visible = False
            TextBox13.Visible = True
            TextBox14.Visible = True
            ComboBox3.Visible = True
        ElseIf (ComboBox5.Text = "Stripline") Then
            Label19.Visible = False
            Label18.Visible = False
            TextBox12.Visible = True
            TextBox15.Visible = False
            TextBox16.Visible = False
            TextBox19.Visible = True
            Label15.Visible = False
            Label16.Visible = False
            Label17.Visible = False
            TextBox15.Visible = False
            Label24.Visible = True
            TextBox13.Visible = False
            TextBox14.Visible = False
            ComboBox3.Visible = False
            Label26.Visible = False
            Label27.Visible = False
            TextBox21.Visible = False
            TextBox22.Visible = False
            hx = TextBox19.Text
            d = hx 'with stripline w=d
            TextBox6.Text = FormatNumber(d, 3)
        Else
            ComboBox5.Text = "Microstrip"
            Label19.Visible = True
            Label18.Visible = True
            TextBox12.Visible = True
            TextBox15.Visible = True
            TextBox16.Visible = True
            TextBox19.Visible = False
            Label15.Visible = True
            Label16.Visible = True
            Label17.Visible = True
            TextBox15.Visible = True
            Label24.Visible = False
            TextBox13.Visible = True
            TextBox14.Visible = True
            ComboBox3.Visible = True
        End If

        If (ComboBox4.Text = "VLP-2") Then
            Rsig_diff = 0.4
        ElseIf (ComboBox4.Text = "HTE") Then
            Rsig_diff = 2.5
        ElseIf (ComboBox4.Text = "RA") Then
            Rsig_diff = 0.5
        ElseIf (ComboBox4.Text = "VLP") Then
            Rsig_diff = 1.5
        ElseIf (ComboBox4.Text = "RTF") Then
            Rsig_diff = 1.4
        ElseIf (ComboBox4.Text = "") Then
            ComboBox4.Text = "VLP-2"
            Rsig_diff = 0.4
        End If

        If (ComboBox1.Text = "I-Tera MT-3.38") Then
            De = 3.38
            TDelta = 0.0028
            DCr = 0.61
            PD_Micro = 130.0
            Er_Strip = 3.38 'strip es 3.38
            Er_Micro = 3.65 'MS es 3.65
            Er_Equiv = Math.Sqrt(Er_Strip * Er_Micro)
            Z_Micro = Er_Micro / Er_Strip

        ElseIf (ComboBox1.Text = "Astra MT-300") Then
            De = 3.05
            TDelta = 0.0017
            DCr = 0.45
            PD_Micro = 130.0
            Er_Strip = 3.05 'strip es 3.05
            Er_Micro = 3.17 'MS es 3.17
            Er_Equiv = Math.Sqrt(Er_Strip * Er_Micro)
            Z_Micro = Er_Micro / Er_Strip

        ElseIf (ComboBox1.Text = "I-Tera MT-3.20") Then
            De = 3.2
            TDelta = 0.0025
            DCr = 0.58
            PD_Micro = 130.0
            Er_Strip = 3.2
            Er_Micro = 3.47
            Er_Equiv = Math.Sqrt(Er_Strip * Er_Micro)
            Z_Micro = Er_Micro / Er_Strip

        ElseIf (ComboBox1.Text = "I-Tera MT-3.50") Then
            De = 3.5
            TDelta = 0.0029
            DCr = 0.62
            PD_Micro = 130.0
            Er_Strip = 3.5
            Er_Micro = 3.89
            Er_Equiv = Math.Sqrt(Er_Strip * Er_Micro)
            Z_Micro = Er_Micro / Er_Strip

        ElseIf (ComboBox1.Text = "I-Tera MT-3.68") Then
            De = 3.68
            TDelta = 0.0032
            DCr = 0.64
            PD_Micro = 130.0
            Er_Strip = 3.68
            Er_Micro = 3.95
            Er_Equiv = Math.Sqrt(Er_Strip * Er_Micro)
            Z_Micro = Er_Micro / Er_Strip

        ElseIf (ComboBox1.Text = "IS680-3.38") Then
            De = 3.38
            TDelta = 0.0032
            DCr = 0.34
            PD_Micro = 115.0
            Er_Strip = 3.38
            Er_Micro = 3.75
            Er_Equiv = Math.Sqrt(Er_Strip * Er_Micro)
            Z_Micro = Er_Micro / Er_Strip

        ElseIf (ComboBox1.Text = "IS680-3.45") Then
            De = 3.45
            TDelta = 0.0038
            DCr = 0.36
            PD_Micro = 115.0
            Er_Strip = 3.45
            Er_Micro = 3.8
            Er_Equiv = Math.Sqrt(Er_Strip * Er_Micro)
            Z_Micro = Er_Micro / Er_Strip

        ElseIf (ComboBox1.Text = "IS680-3.20") Then
            De = 3.2
            TDelta = 0.0028
            DCr = 0.31
            PD_Micro = 115.0
            Er_Strip = 3.24
            Er_Micro = 3.47
            Er_Equiv = Math.Sqrt(Er_Strip * Er_Micro)
            Z_Micro = Er_Micro / Er_Strip

        ElseIf (ComboBox1.Text = "TerraGreen-3.20") Then
            De = 3.2
            TDelta = 0.0024
            DCr = 0.54
            PD_Micro = 130.0
            Er_Strip = 3.2
            Er_Micro = 3.45
            Er_Equiv = Math.Sqrt(Er_Strip * Er_Micro)
            Z_Micro = Er_Micro / Er_Strip

        ElseIf (ComboBox1.Text = "TerraGreen-3.50") Then
            De = 3.5
            TDelta = 0.0029
            DCr = 0.57
            PD_Micro = 130.0
            Er_Strip = 3.5
            Er_Micro = 3.8
            Er_Equiv = Math.Sqrt(Er_Strip * Er_Micro)
            Z_Micro = Er_Micro / Er_Strip

        ElseIf (ComboBox1.Text = "TerraGreen-3.38") Then
            De = 3.38
            TDelta = 0.0025
            DCr = 0.55
            PD_Micro = 130.0
            Er_Strip = 3.38
            Er_Micro = 3.6
            Er_Equiv = Math.Sqrt(Er_Strip * Er_Micro)
            Z_Micro = Er_Micro / Er_Strip

        ElseIf (ComboBox1.Text = "IS680-300HP") Then
            De = 3.0
            TDelta = 0.0017
            DCr = 0.3
            PD_Micro = 115.0
            Er_Strip = 2.97
            Er_Micro = 3.18
            Er_Equiv = Math.Sqrt(Er_Strip * Er_Micro)
            Z_Micro = Er_Micro / Er_Strip

        ElseIf (ComboBox1.Text = "IS680-280HP") Then
            De = 2.8
            TDelta = 0.0017
            DCr = 0.28
            PD_Micro = 115.0
            Er_Strip = 2.96
            Er_Micro = 2.87
            Er_Equiv = Math.Sqrt(Er_Strip * Er_Micro)
            Z_Micro = Er_Micro / Er_Strip

        ElseIf (ComboBox1.Text = "") Then
            ComboBox1.Text = "I-Tera MT-3.38"
            De = 3.38
            TDelta = 0.0028
            DCr = 0.61
            PD_Micro = 130.0
            Er_Strip = 3.38
            Er_Micro = 3.65
            Er_Equiv = Math.Sqrt(Er_Strip * Er_Micro)
            Z_Micro = Er_Micro / Er_Strip
        End If

        If (ComboBox2.Text = "1-Oz.") Then
            Thick = 1.37
        ElseIf (ComboBox2.Text = "1/2-Oz.") Then
            Thick = 0.7
        ElseIf (ComboBox2.Text = "2-Oz.") Then
            Thick = 2.8
        ElseIf (ComboBox2.Text = "") Then
            ComboBox2.Text = "1-Oz."
            Thick = 1.37
        End If
        TextBox5.Text = FormatNumber(Thick, 2)

        d = TextBox6.Text
        If (ComboBox3.Text = "") Then
            Hr = 20
        ElseIf (ComboBox3.Text > 2) Then
            Hr = CDbl(ComboBox3.Text)
        End If

        Freq = TextBox9.Text
        Max_Temp = TextBox13.Text
        Ambient_Temp = TextBox14.Text

        ' solve for all the PCB parameters required to find the The RF loss of a printed microstrip circuit.
        Loss_Product = TDelta * De
        ' Same loss product as in the click handler. For the laminate with De = 3.0 and TDelta =
        ' 0.0017, Loss_Product = 0.0051 and ls ≈ 0.0051*11/1.5708*2.3026 ≈ 0.0822.
        ls = Loss_Product * 11 / (Math.PI / 2) * Math.Log(10.0#)

        Er_Equiv0 = Er_Equiv - ls * Math.Log(500 / (2 * Math.PI)) / 11 / Math.Log(10.0#)
        De0 = De - ls * Math.Log(500 / (2 * Math.PI)) / 11 / Math.Log(10.0#)
        ' Example at Freq = 10 for the first laminate: De0 ≈ 3.3536 and ln(1000/(2π)/10) ≈ 2.767,
        ' so De ≈ 3.3536 + 0.006025*2.767 ≈ 3.3703 and TDelta ≈ 0.009464/3.3703 ≈ 0.002808.
        De = De0 + ls / 11 / Math.Log(10.0#) * Math.Log(1000 / (2 * Math.PI) / Freq)
        Er_Equiv = Er_Equiv0 + ls / 11 / Math.Log(10.0#) * Math.Log(1000 / (2 * Math.PI) / Freq)
        TDelta = Loss_Product / De

        TextBox1.Text = FormatNumber(De, 4)
        TextBox2.Text = FormatNumber(TDelta, 5)
        TextBox3.Text = Rsig_diff
        TextBox4.Text = DCr

        Z_Target = TextBox8.Text

        If (ComboBox5.Text = "Microstrip") Then
            Label19.Visible = True
            Label18.Visible = True
            TextBox12.Visible = True
            TextBox15.Visible = True
            TextBox16.Visible = True
            TextBox19.Visible = False
            Label15.Visible = True
            Label16.Visible = True
            Label17.Visible = True
            TextBox15.Visible = True
            Label24.Visible = False
            TextBox13.Visible = True
            TextBox14.Visible = True
            ComboBox3.Visible = True
            ' For the entry with Er_Strip 2.96 and Er_Micro 2.87, Z_Micro ≈ 0.970, so with Hr = 20
            ' the height h ≈ 20/0.985 ≈ 20.31 and d starts near 40.6.
            h = Math.Sqrt(1 / Z_Micro) * Hr
            d = 2 * h
            TextBox21.Visible = False
            Label26.Visible = False
            Label27.Visible = True
            TextBox21.Text = FormatNumber(Z_Micro, 3)
            TextBox22.Visible = True
            TextBox22.Text = FormatNumber(Er_Equiv, 3)

            TextBox6.Text = FormatNumber(d, 3)
            ' Each mouse move starts this search again from d = 2*h, not from the last solved
            ' width.
            For nr = 1 To 5000
                If d / Hr < 1 Then
                    erh = (Er_Equiv + 1) / 2 + (Er_Equiv - 1) / 2 * (((1 + 12 * h / d) ^ (-1 / 2)) + 0.02 * (Er_Equiv - 1) * ((1 - d / h) ^ 2))
                    erp = 2 * Math.PI * 8.854E-12 / (Math.Log(8 * h / d + d / 4 / h))
                    xx = 2 * Math.PI * 8.854E-12 / (Math.Log(8 * Hr / d + d / 4 / Hr))
                ElseIf (d / Hr > 1) Then
                    erh = (Er_Equiv + 1) / 2 + (Er_Equiv - 1) / 2 * ((1 + 12 * h / d) ^ (-1 / 2))
                    erp = ((8.854 * 10 ^ -12) * ((d / h) + 1.393 + 0.667 * Math.Log((d / h) + 1.444)))
                    xx = ((8.854 * 10 ^ -12) * ((d / Hr) + 1.393 + 0.667 * Math.Log((d / Hr) + 1.444)))
                End If

                erh = erh - (Er_Equiv - 1) / 4.6 / (d / h) ^ (1 / 2) * (Thick / h)
                erh = erh * erp / xx

                If d / Hr < 0.1594 Then
                    dz = d + (1.25 * Thick / Math.PI) * (1 + Math.Log((4 * Math.PI * d / Thick)))
                ElseIf d / Hr > 0.1594 Then
                    dz = d + (1.25 * Thick / Math.PI) * (1 + Math.Log((2 * h / Thick)))
                End If

                If d < Hr Then
                    W = 60 * Math.Log(8 * h / dz + dz / 4 / h)
                ElseIf d > Hr Then
                    W = ((120 * Math.PI) / (dz / h + 1.393 + 0.667 * Math.Log((dz / h + 1.444))))
                End If

                xi = 1.0# + 2.751 * (1.0# - Math.Exp(-((Er_Equiv / 15.916) ^ 8.0#)))
                xc = 0.0363 * Math.Exp(-4.6 * d / Hr / 0.001 / 2.54) * (1.0# - Math.Exp(-((Freq * Hr * 0.001 * 2.54 / 3.87) ^ 4.97)))
                xz = 0.33622 * (1.0# - Math.Exp(-0.03442 * Er_Equiv))
                xr = 0.27488 + (0.6315 + (0.525 / ((1.0# + (0.157 * Freq * Hr * 0.00254)) ^ 20.0#))) * d / Hr - 0.065683 * Math.Exp(-8.7513 * d / Hr)
                xq = (xr * xz) * ((0.1844 + (xc * xi)) * 10.0# * Freq * Hr * 0.00254) ^ 1.5763
                'Lets try the comp equations
                erh = Er_Equiv - ((Er_Equiv - erh) / (1 + xq))
                TextBox7.Text = FormatNumber(erh, 4)
                Z0 = W / (erh ^ 0.5)
                'and now the error
                dx = Z0 - Z_Target
                d = d + dx / 10
                If (Math.Abs(dx) < 0.0001) Then
                    Exit For
                End If
            Next

        ElseIf (ComboBox5.Text = "Stripline") Then
            Label19.Visible = False
            Label18.Visible = False
            TextBox12.Visible = True
            TextBox15.Visible = False
            TextBox16.Visible = False
            TextBox19.Visible = True
            Label15.Visible = False
            Label16.Visible = False
            Label17.Visible = False
            TextBox15.Visible = False
            Label24.Visible = True
            TextBox13.Visible = False
            TextBox14.Visible = False
            ComboBox3.Visible = False
            Label26.Visible = False
            Label27.Visible = False
            TextBox21.Visible = False
            TextBox22.Visible = False
            hx = TextBox19.Text
            d = hx 'with stripline w=d
            TextBox6.Text = FormatNumber(d, 3)

            For nr = 1 To 5000
                If d / hx < 0.35 Then
                    W = d / 2 * (1 + Thick / d / Math.PI * (1 + Math.Log(4 * Math.PI * d / Thick)) + 0.255 * (Thick / d) ^ 2)
                    Zs = 60 / Math.Sqrt(De) * Math.Log(4 * hx / W / Math.PI)
                ElseIf d / hx > 0.35 Then
                    W = (2 / (1 - (Thick / hx))) * Math.Log(1 / (1 - Thick / hx) + 1) - ((1 / (1 - Thick / hx)) - 1) * Math.Log(1 / (1 - Thick / hx) ^ 2 - 1)
                    ' First-pass example with Thick = 1.37, hx = 15 and De ≈ 3.3775: Thick/hx ≈
                    ' 0.0913, W ≈ 1.790, and the denominator ≈ 1.1005 + 0.570 = 1.670, so Zs ≈
                    ' 51.23/1.670 ≈ 30.7. Against a 50 Ω target, dx ≈ -19.3 and d shrinks by about
                    ' 0.39.
                    Zs = 94.15 / De ^ 0.5 / (((d / hx) / (1 - Thick / hx)) + (W / Math.PI))
                End If
                If (Thick / d > 1) Then
                    MsgBox("t/w must be <1.0, reducing target impedance and copper thickness")
                    Z_Target = Zs - 10
                    ComboBox2.Text = "1/2-Oz."
                    Thick = 0.7
                    TextBox8.Text = FormatNumber(Z_Target, 2)
                    TextBox5.Text = FormatNumber(Thick, 1)
                End If
                'and now the error
                dx = Zs - Z_Target
                'and now for the convergence
                d = d + dx / 50
                If (Math.Abs(dx) < 0.0001) Then
                    Exit For
                End If
            Next
        End If

        If (ComboBox5.Text = "Microstrip") Then
            TextBox17.Text = FormatNumber(Z0, 3)
            TextBox6.Text = FormatNumber(d, 3)

            PictureBox2.Visible = True
            PictureBox3.Visible = False

            x = 299792458 / Freq / 1000000000     '  c/(F*10^9)   In GHz
            a = 27.3 * Er_Equiv * (erh - 1) * TDelta / Math.Sqrt(erh) / (Er_Equiv - 1) / x
            TextBox10.Text = FormatNumber(a, 3)
            b = 0.072 * Math.Sqrt(Freq) / (dz * 0.001 * Z0) * 100 / 2.54 / Math.Sqrt(erh)

            Skin_Depth = 2.5 * (1 / Freq) ^ 0.5
            p3 = 1 + (2 / (Math.PI)) * Math.Atan(1.4 * (Rsig_diff / Skin_Depth) ^ 2)
            p3 = (p3 - 1) * b
            TextBox20.Text = FormatNumber(p3, 3)

            TextBox11.Text = FormatNumber(b, 3)
            Loss_Total = b + a + p3
            Es = Z0 / 2 / 4 / (Math.PI) / 0.0000001 / Hr / 0.001 / 0.0254 / 1000000000
            ' At Freq = 3 with Es ≈ 39.2, (Freq/Es)^2 ≈ 0.0059, so Es_avg sits within about 0.6%
            ' of the d-to-dz gap from dz.
            Es_avg = d + (dz - d) / (1 + ((Freq / Es) ^ 2))
            Temp_Rise = 0.2303 / DCr * Hr * ((b + p3) / dz + a / Es_avg / 2)
            TextBox12.Text = FormatNumber(Loss_Total, 3)
            TextBox15.Text = FormatNumber(Temp_Rise, 4)
            TextBox16.Text = FormatNumber((Max_Temp - Ambient_Temp) / Temp_Rise, 1)
            TextBox18.Text = FormatNumber(PD_Micro, 2)
        ElseIf (ComboBox5.Text = "Stripline") Then
            PictureBox2.Visible = False
            PictureBox3.Visible = True
            TextBox17.Text = FormatNumber(Zs, 3)
            TextBox6.Text = FormatNumber(d, 3)
            TextBox7.Text = FormatNumber(De, 3)

            x = 2.318 * Freq * TDelta * (De ^ 0.5) * 100 / 2.54
            TextBox10.Text = FormatNumber(x, 3)
            'loss in foil
            s = 1 / (1 - (Thick / hx))
            b = 0.00202 / hx * De * Zs * (Freq ^ 0.5) * (s + 2 * (d / hx) / ((1 - Thick / hx) ^ 2) + (1 / Math.PI) * (1 + Thick / hx) / ((1 - Thick / hx) ^ 2) * Math.Log((s + 1) / (s - 1)))
            Skin_Depth = 2.5 * (1 / Freq) ^ 0.5
            p3 = 1 + (2 / (Math.PI)) * Math.Atan(1.4 * (Rsig_diff / Skin_Depth) ^ 2)
            b = b * 100 / 2.54
            p3 = (p3 - 1) * b
            TextBox20.Text = FormatNumber(p3, 3)

            TextBox11.Text = FormatNumber(b, 3)
            Loss_Total = b + x + p3
            TextBox12.Text = FormatNumber(Loss_Total, 3)
            TextBox18.Text = FormatNumber(PD_Micro, 2)
        End If
    End Sub

    Private Sub TextBox8_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox8.MouseClick
        'Ensure proper input for target impedance
        Do
            ' InputBox returns an empty string on Cancel as well as on an empty entry, and either
            ' becomes 50. The loop then compares the text as a number, so non-numeric text raises
            ' an exception instead of prompting again; only values strictly between 19 and 111 end
            ' the loop.
            TextBox8.Text = InputBox("New Target impedance between 20-110", "Data Input", TextBox8.Text)
            If (TextBox8.Text = "") Then
                TextBox8.Text = 50
            End If
        Loop While Not (TextBox8.Text > 19 And TextBox8.Text < 111)
    End Sub

    Private Sub TextBox9_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox9.MouseClick
        'Ensure proper input for frequency
        Do
            ' Empty or non-positive entries become 3 before the range test, which keeps Freq above
            ' zero for the logarithms and square roots that use it. The loop exits only for values
            ' strictly between 0.1 and 82, so 0.05 prompts again.
            TextBox9.Text = InputBox("New frequency between 0.1-82GHz", "Data Input", TextBox9.Text)
            If (TextBox9.Text = "") Then
                TextBox9.Text = 3.0#
            ElseIf (TextBox9.Text <= 0) Then
                TextBox9.Text = 3.0#
            End If
        Loop While Not (TextBox9.Text > 0.1 And TextBox9.Text < 82)
    End Sub

    Private Sub TextBox13_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox13.MouseClick
        'Ensure proper input for operating temperature
        Do
            ' Empty becomes 100; the loop accepts only values strictly between 50 and 130, the
            ' largest thermal rating in the laminate table.
            TextBox13.Text = InputBox("Desired operating temp should be >50 and < UL RTI", "Data Input", TextBox13.Text)
            If (TextBox13.Text = "") Then
                TextBox13.Text = 100.0#
            End If
        Loop While Not (TextBox13.Text > 50 And TextBox13.Text < 130)
    End Sub

    Private Sub TextBox14_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox14.MouseClick
        'Ensure proper input for ambient temperature
        Do
            ' Empty becomes 25; only values strictly between -25 and 45 end the loop.
            TextBox14.Text = InputBox("Ambient temp", "Data Input", TextBox14.Text)
            If (TextBox14.Text = "") Then
                TextBox14.Text = 25.0#
            End If
        Loop While Not (TextBox14.Text > -25 And TextBox14.Text < 45)
    End Sub

    Private Sub TextBox19_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox19.MouseClick
        'Ensure proper input for stripline gap h
        Do
            ' Empty becomes 15. Any value above 5 is accepted, with no upper limit, and this value
            ' becomes hx and the starting stripline width.
            TextBox19.Text = InputBox("Input Height B", "Data Input", TextBox19.Text)
            If (TextBox19.Text = "") Then
                TextBox19.Text = 15
            End If
        Loop While Not (TextBox19.Text > 5)
    End Sub

    Private Sub ToolTip2_Popup(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PopupEventArgs) Handles ToolTip2.Popup

    End Sub

    Private Sub ToolTip1_Popup(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PopupEventArgs) Handles ToolTip1.Popup

    End Sub
End Class
