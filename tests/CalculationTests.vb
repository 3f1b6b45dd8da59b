''' <summary>
''' Each test builds a Form1 through WithForm and fills its inputs with SetInputs. It then starts a
''' calculation with Button1's click or a pointer move over the form, and compares the text of
''' result boxes with fixed strings. Shown reads several boxes in one call, so a single assertion
''' covers a whole set of results. SetStripline and AssertStriplineFigures are shared so that the
''' click and the pointer move are held to the same stripline figures.
''' </summary>
Public Class CalculationTests
    ''' <summary>
    ''' The argument order does not follow the control numbers: laminate goes to ComboBox1, foil to
    ''' ComboBox4, weight to ComboBox2, line type to ComboBox5, frequency to TextBox9 and target to
    ''' TextBox8.
    ''' </summary>
    Private Shared Sub SetInputs(ByVal form As Form1, ByVal laminate As String, ByVal foil As String, ByVal weight As String, ByVal line As String, ByVal frequency As String, ByVal target As String)
        form.ComboBox1.Text = laminate
        form.ComboBox4.Text = foil
        form.ComboBox2.Text = weight
        form.ComboBox5.Text = line
        form.TextBox9.Text = frequency
        form.TextBox8.Text = target
    End Sub

    ''' <summary>TerraGreen-3.50, RTF, 1/2-Oz. stripline at 20 GHz, 40 ohms, gap 30.</summary>
    Private Shared Sub SetStripline(ByVal form As Form1)
        SetInputs(form, "TerraGreen-3.50", "RTF", "1/2-Oz.", "Stripline", "20", "40")
        form.TextBox19.Text = "30"
    End Sub

    Private Shared Sub AssertStriplineFigures(ByVal form As Form1)
        ' Both the button test and the pointer-move test rely on these six strings, matched in the
        ' order the boxes are given to Shown.
        Assert.Equal({"22.802", "40.000", "9.924", "6.831", "6.338", "23.093"}, Shown(form.TextBox6, form.TextBox17, form.TextBox10, form.TextBox11, form.TextBox20, form.TextBox12))
    End Sub

    ''' <summary>
    ''' The texts come back in argument order, so each expected array must list its values in the
    ''' same order as the boxes.
    ''' </summary>
    Private Shared Function Shown(ByVal ParamArray boxes As TextBox()) As String()
        Return boxes.Select(Function(box) box.Text).ToArray()
    End Function

    <Fact>
    Public Sub CalculateWithBlankSelectorsSolvesTheDefaultMicrostrip()
        WithForm(Sub(form)
                     ' No input is set, so the click itself puts the four default selections in
                     ' place and uses the default target of 50, seen as 50.000 in TextBox17.
                     form.Button1.PerformClick()
                     Assert.Equal({"I-Tera MT-3.38", "VLP-2", "1-Oz.", "Microstrip"}, {form.ComboBox1.Text, form.ComboBox4.Text, form.ComboBox2.Text, form.ComboBox5.Text})
                     Assert.Equal({"41.001", "50.000", "3.3776", "0.00280", "2.7847", "3.510"}, Shown(form.TextBox6, form.TextBox17, form.TextBox1, form.TextBox2, form.TextBox7, form.TextBox22))
                     Assert.Equal({"1.145", "1.357", "0.093", "2.594", "0.3521", "213.0", "130.00"}, Shown(form.TextBox10, form.TextBox11, form.TextBox20, form.TextBox12, form.TextBox15, form.TextBox16, form.TextBox18))
                 End Sub)
    End Sub

    <Fact>
    Public Sub CalculateTakesTheNarrowLineBranchForALineNarrowerThanTheSubstrate()
        WithForm(Sub(form)
                     SetInputs(form, "IS680-3.45", "RA", "2-Oz.", "Microstrip", "10", "75")
                     ' ComboBox3, TextBox13 and TextBox14 are inputs the stripline test expects
                     ' hidden; here they are set for the narrow-line case the test name describes.
                     form.ComboBox3.Text = "10"
                     form.TextBox13.Text = "110"
                     form.TextBox14.Text = "40"
                     form.Button1.PerformClick()
                     Assert.Equal({"7.705", "2.5100", "13.705", "6.6683", "10.5", "115.00"}, Shown(form.TextBox6, form.TextBox7, form.TextBox12, form.TextBox15, form.TextBox16, form.TextBox18))
                 End Sub)
    End Sub

    <Fact>
    Public Sub CalculateAndPointerMoveTakeTheOutOfPlaneConstantIntoTheEquivalentDk()
        WithForm(Sub(form)
                     SetInputs(form, "Astra MT-300", "VLP-2", "1-Oz.", "Microstrip", "3", "50")
                     form.Button1.PerformClick()
                     Assert.Equal({"3.108", "46.085"}, Shown(form.TextBox22, form.TextBox6))
                     form.ComboBox1.Text = "TerraGreen-3.20"
                     ' Only the laminate changes before the pointer move, so the move alone must
                     ' recalculate: TextBox22 goes from 3.108 to 3.321 and TextBox6 from 46.085 to
                     ' 42.751.
                     Raise(form, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 5, 5, 0))
                     Assert.Equal({"3.321", "42.751"}, Shown(form.TextBox22, form.TextBox6))
                 End Sub)
    End Sub

    <Fact>
    Public Sub CalculateSolvesAStriplineAndShowsItsFields()
        WithForm(Sub(form)
                     SetStripline(form)
                     form.Button1.PerformClick()
                     AssertStriplineFigures(form)
                     Assert.True(form.TextBox19.Visible And form.Label24.Visible)
                     Assert.False(form.TextBox13.Visible Or form.TextBox16.Visible Or form.ComboBox3.Visible Or form.Label19.Visible)
                 End Sub)
    End Sub

    <Fact>
    Public Sub StriplineNarrowerThanItsCopperLowersTheTargetAndTheFoil()
        WithForm(Sub(form)
                     SetInputs(form, "Astra MT-300", "HTE", "2-Oz.", "Stripline", "10", "90")
                     form.TextBox19.Text = "6"
                     ' No replies are queued, so the one dialog the calculation opens is accepted
                     ' blank; after it the target has dropped from 90 to 23.28 and the weight from
                     ' 2-Oz. to 1/2-Oz.
                     Dim answered = Answer({})
                     form.Button1.PerformClick()
                     Assert.Single(answered)
                     Assert.Equal({"23.28", "1/2-Oz.", "9.111", "23.277"}, {form.TextBox8.Text, form.ComboBox2.Text, form.TextBox6.Text, form.TextBox17.Text})
                     Raise(form, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 5, 5, 0))
                     ' Recalculating from the lowered inputs gives 9.110 and 23.280, one step off
                     ' the 9.111 and 23.277 shown right after the click, so the test pins both
                     ' results.
                     Assert.Equal({"9.110", "23.280"}, Shown(form.TextBox6, form.TextBox17))
                 End Sub)
    End Sub

    <Fact>
    Public Sub PointerMoveOverTheFormRecalculatesAsCalculateDoes()
        WithForm(Sub(form)
                     SetStripline(form)
                     Raise(form, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 5, 5, 0))
                     AssertStriplineFigures(form)
                 End Sub)
    End Sub
End Class
