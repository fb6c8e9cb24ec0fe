' Feed packed strings into Text9, whose parser fills the form, runs the check and writes the
' result back into Text9. The result is two factors and "!", separated by "|". A header and a set
' count come first, and each set then gives the section, N and Mx, and the bars.
Imports RebarCalc.My

Public Class Text9Tests
    Const Header As String = "0|0|0|0|"
    ' Rectangle 400 × 400, B25, four Ø20 bars; N and Mx go between.
    Const Section As String = "400|400|"
    Const Bars As String = "|0|435|400|5|0|4|-150|-150|20|435|400|150|-150|20|435|400|-150|150|20|435|400|150|150|20|435|400|"

    Private Shared Function Parse(ByVal packed As String) As String
        Dim f = ReinforcementFormTests.NewForm()
        f.Text9.Text = packed
        Return f.Text9.Text
    End Function

    <Fact> Public Sub SingleSetWritesResultAndFile()
        Dim result = Parse(Header & "1|" & Section & "1000|50" & Bars)
        Dim factors() As String = result.Split("|"c)
        Assert.Equal("!", factors(2))
        Assert.InRange(Val(factors(0)), 0.01, 1)
        Assert.InRange(Val(factors(1)), 0.001, 1)
        Assert.Contains(result, IO.File.ReadAllText(stempdir_ & "ndm_tr_xxx"))
        Assert.Equal("123", MyProject.Forms.Form5.TextBox1.Text)
    End Sub

    <Fact> Public Sub SeveralSetsGiveLargerFactorsOrMinusOne()
        ' The first set strains the concrete more, the second (in tension) the bars.
        Dim first() As String = Parse(Header & "1|" & Section & "2500|0" & Bars).Split("|"c)
        Dim second() As String = Parse(Header & "1|" & Section & "-400|0" & Bars).Split("|"c)
        Dim both() As String = Parse(Header & "2|" & Section & "2500|0" & Bars & Section & "-400|0" & Bars).Split("|"c)
        Assert.True(Val(first(0)) > Val(second(0)) And Val(first(1)) < Val(second(1)))
        ' With two sets, each factor is the larger of the two sets' values: the concrete factor
        ' comes from the compressed set and the bars' factor from the set in tension.
        Assert.Equal(first(0), both(0))
        Assert.Equal(second(1), both(1))
        ' 9000 kN exceeds the section's capacity of about 14.5 · 160000 + 160000π N ≈ 2823 kN. One
        ' failing set makes both factors -1.0, even though the second set passes on its own.
        Assert.Equal("-1.0|-1.0|!", Parse(Header & "2|" & Section & "9000|0" & Bars & Section & "1000|50" & Bars))
    End Sub

    <Fact> Public Sub PileStringPlacesBarsOnCircle()
        Dim f = ReinforcementFormTests.NewForm()
        ' A result handed back first must not stop the next string from being read.
        f.Text9.Text = "0.5|0.5|!"
        f.Text9.Text = "0|20|50|1|1|0|600|1500|100|0|435|400|5|0|8|"
        Assert.True(f._Toolbar1_Button6.Checked)
        ' Eight bars plus the header and the spare row give ten rows.
        Assert.Equal(10, f.BarsGrid.Rows)
        f.BarsGrid.Row = 3
        f.BarsGrid.Col = 2
        Assert.Equal("250.0", f.BarsGrid.Text)
        Assert.InRange(Val(f.Text9.Text), 0.01, 1)
    End Sub

    <Fact> Public Sub ConcreteSetTakesQxQyAndShearFactor()
        Dim f = ReinforcementFormTests.NewForm()
        f.Text9.Text = Header & "1|400|600|500|0|0|435|400|5|1|30|20|"
        Assert.Equal("30", f.TextBox1.Text)
        Assert.Equal("20", f.TextBox2.Text)
        ' 30 kN / (0.5 · 1.05 MPa · 400 · 600 mm²)
        Assert.Equal(Format(30000 / 126000, "0.0##"), f.Text9.Text.Split("|"c)(1))
    End Sub

End Class
