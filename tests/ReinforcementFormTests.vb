' Drive the main window through its controls and check how its inputs react. The shape buttons of
' Toolbar1 enable the fields their shape uses and load Image1. Check2 opens the shear inputs only
' with the first shape, the shear input turns a comma into a point, and Button1 hides the result.
' Each test starts from NewForm, so no state carries over between tests.
Imports RebarCalc.My

Public Class ReinforcementFormTests

    ''' <summary>A fresh, shown default instance of the main window.</summary>
    Friend Shared Function NewForm() As ReinforcementForm
        ' Clearing both default instances makes the next access build new forms, so balka's
        ' concrete class is back at its default as well.
        MyProject.Forms.ReinforcementForm = Nothing
        MyProject.Forms.balka = Nothing
        Dim f As ReinforcementForm = MyProject.Forms.ReinforcementForm
        f.Show()
        Return f
    End Function

    <Fact> Public Sub ToolbarItemsLayTheFormOut()
        Dim f = NewForm()
        f._Toolbar1_Button6.PerformClick()
        Assert.True(f.Text5(4).Enabled)
        Assert.False(f.Text5(5).Enabled Or f.WidthText.Enabled Or f._Toolbar1_Button1.Checked)
        ' Cleared first so that the NotNull check below shows Button7 loaded a picture.
        f.Image1.Image = Nothing
        f._Toolbar1_Button7.PerformClick()
        Assert.True(f.Text5(5).Enabled And f.Label1(7).Enabled)
        Assert.False(f._Toolbar1_Button6.Checked)
        Assert.NotNull(f.Image1.Image)
        f._Toolbar1_Button1.PerformClick()
        Assert.True(f.WidthText.Enabled And f.HeightText.Enabled)
        Assert.False(f.Text5(4).Enabled Or f.CountText.Enabled Or f._Toolbar1_Button7.Checked)
    End Sub

    <Fact> Public Sub Check2EnablesShearInputsOnlyWithItem1()
        Dim f = NewForm()
        f.Check2.Checked = True
        Assert.True(f.TextBox1.Enabled And f.TextBox2.Enabled)
        f._Toolbar1_Button6.PerformClick()
        Assert.False(f.Check2.Checked)
        f.Check2.Checked = True
        Assert.False(f.TextBox1.Enabled Or f.TextBox2.Enabled)
    End Sub

    <Fact> Public Sub ShearInputTakesCommaAsPoint()
        Dim f = NewForm()
        f.TextBox1.Text = "1,5"
        Assert.Equal("1.5", f.TextBox1.Text)
    End Sub

    <Fact> Public Sub Button1PutsMomentsBackAndHidesResult()
        Dim f = NewForm()
        f.Text1.Text = "80"
        f.Text2.Text = "20"
        f.Label17.Visible = True
        f.Text8.Visible = True
        f.Button1.PerformClick()
        Assert.Equal("80", f.Text1.Text)
        Assert.Equal("20", f.Text2.Text)
        Assert.False(f.Label17.Visible Or f.Text8.Visible)
    End Sub

End Class
