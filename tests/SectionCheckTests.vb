' Run the section check ndm_ras through Command1 and the bar placement through Command4. The tests
' read the factors from Text8, the globals nkfn and nkfm, and the bar stresses in column 4 of
' BarsGrid. The concrete is balka's default class, whose Rb of 14.5 MPa the capacity sums use. An
' nkfn of -1 marks a load with no equilibrium.
Imports RebarCalc.My

Public Class SectionCheckTests

    ''' <summary>Puts four Ø20 bars (Rs 435, Rsc 400) at (±150, ±150) in the grid.</summary>
    Private Shared Sub FourBars(ByVal f As ReinforcementForm)
        Dim g = f.BarsGrid
        ' Six rows are the header, the four bars and a spare row, since ndm_ras reads rows 1 to
        ' Rows - 2. The columns are number, x, y, diameter, stress, Rs, Rsc and ultimate strain;
        ' the last is left blank so 0.025 applies. Rows 1 and 2 lie at y = -150, and rows 3 and 4
        ' at y = 150.
        g.Rows = 6
        For r = 1 To 4
            g.Row = r
            Dim v() As String = {CStr(r), If(r Mod 2 = 0, "150", "-150"), If(r > 2, "150", "-150"), "20", "", "435", "400", ""}
            For c = 0 To 7
                g.Col = c
                g.Text = v(c)
            Next
        Next
    End Sub

    <Fact> Public Sub Command1ChecksRectangleWithFourBars()
        Dim f = ReinforcementFormTests.NewForm()
        f.WidthText.Text = "400"
        f.HeightText.Text = "400"
        f.AxialForceText.Text = "500"
        f.Text1.Text = "100"
        ' With compression positive, 500 kN becomes -500000 N. CheckBox1 flips the sign of the
        ' stress written to column 4, so compressed bars show a positive value.
        f.CompressionPositiveCheck.Checked = True
        f.CheckBox1.Checked = True
        FourBars(f)
        f.Command1.PerformClick()
        Assert.True(f.Text8.Visible And f.Label17.Visible)
        Dim factors() As String = f.Text8.Text.Split(";"c)
        Assert.InRange(Val(factors(0)), 0.01, 0.99)
        Assert.InRange(Val(factors(1)), 0.01, 0.99)
        f.BarsGrid.Col = 4
        f.BarsGrid.Row = 1
        Assert.True(Val(f.BarsGrid.Text) > 0, "bottom bar compressed")
        f.BarsGrid.Row = 4
        Assert.True(Val(f.BarsGrid.Text) < 0, "top bar in tension")
    End Sub

    <Fact> Public Sub CentricCompressionJustUnderAndOverCapacity()
        ' shape, b, h, n, t1..t4, D, d; the concrete's area, mm², and its centroid's y about X0Y.
        ' Cells of 10 mm fit every edge, so the mesh holds the area exactly but for the circles.
        Dim cases(,) As Double = {
            {1, 400, 500, 0, 0, 0, 0, 0, 0, 0, 200000, 0},
            {2, 100, 500, 2, 500, 100, 300, 0, 0, 0, 130000, 600 / 13},
            {3, 100, 500, 2, 500, 100, 500, 100, 0, 0, 160000, 0},
            {4, 500, 0, 0, 500, 100, 100, 100, 0, 0, 130000, -600 / 13},
            {5, 500, 0, 0, 500, 100, 100, 100, 0, 0, 160000, 0},
            {6, 0, 0, 0, 0, 0, 0, 0, 500, 0, Math.PI * 250 ^ 2, 0},
            {7, 0, 0, 0, 0, 0, 0, 0, 500, 300, Math.PI * (250 ^ 2 - 150 ^ 2), 0}}
        For s = 0 To 6
            Dim f = ReinforcementFormTests.NewForm()
            f.Toolbar1.Items(CInt(cases(s, 0))).PerformClick()
            f.WidthText.Text = CStr(cases(s, 1))
            f.HeightText.Text = CStr(cases(s, 2))
            f.CountText.Text = CStr(cases(s, 3))
            For t = 0 To 5
                f.Text5(t).Text = CStr(cases(s, 4 + t))
            Next
            f.CompressionPositiveCheck.Checked = True
            FourBars(f)
            ' Rb·A + ΣRsc·As, kN, through the section's centroid.
            Dim capacity = (14.5 * cases(s, 10) + 400 * 4 * Math.PI * 100) / 1000
            For Each load In {0.96, 1.04}
                f.AxialForceText.Text = Str(load * capacity)
                ' This Mx cancels the moment about X0Y of the concrete's force acting at its
                ' centroid y, so the section is loaded centrically. The symmetric bars add no
                ' moment of their own.
                f.Text1.Text = Str(-load * 14.5 * cases(s, 10) * cases(s, 11) / 1000000.0)
                f.Command1.PerformClick()
                If load < 1 Then Assert.InRange(nkfn, 0.01, 1) Else Assert.Equal(-1, nkfn)
            Next
        Next
    End Sub

    <Fact> Public Sub TensionOnConcreteAloneFails()
        Dim f = ReinforcementFormTests.NewForm()
        f.WidthText.Text = "400"
        f.HeightText.Text = "400"
        f.AxialForceText.Text = "-10"
        f.CompressionPositiveCheck.Checked = True
        ' Concrete fibers cap tension at 0 and there are no bars, so no fiber can take the 10 kN
        ' tension and the iteration ends unsettled.
        f.Command1.PerformClick()
        Assert.Equal(-1, nkfn)
        Assert.Equal(-1, nkfm)
    End Sub

    <Fact> Public Sub Command4PlacesBarsOnCircle()
        Dim f = ReinforcementFormTests.NewForm()
        i_bur_kol_ndm = 4
        i_bur_diam_ndm = 20
        i_bur_d_ndm = 500
        jugol = 90
        f.Command4.PerformClick()
        Assert.Equal(6, f.BarsGrid.Rows)
        f.BarsGrid.Row = 2
        Dim expected() As String = {" 2", "-250.0", "0.0", "20", "", "435", "400", "0.025"}
        For c = 0 To 7
            f.BarsGrid.Col = c
            Assert.Equal(expected(c), f.BarsGrid.Text & "")
        Next
    End Sub

End Class
