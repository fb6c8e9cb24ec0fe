<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class ReinforcementForm
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        'Lays the form out as the checked item 1.
        Toolbar1_ButtonClick(_Toolbar1_Button1, New System.EventArgs())
    End Sub

    Private components As System.ComponentModel.IContainer
    Public WithEvents _Toolbar1_Separator1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents _Label1_0 As System.Windows.Forms.Label
    Public WithEvents _Label1_1 As System.Windows.Forms.Label
    Public WithEvents _Label1_2 As System.Windows.Forms.Label
    Public WithEvents _Label1_3 As System.Windows.Forms.Label
    Public WithEvents _Label1_4 As System.Windows.Forms.Label
    Public WithEvents _Label1_5 As System.Windows.Forms.Label
    Public WithEvents _Label1_6 As System.Windows.Forms.Label
    Public WithEvents _Label1_7 As System.Windows.Forms.Label
    Public WithEvents _Text5_0 As System.Windows.Forms.TextBox
    Public WithEvents _Text5_1 As System.Windows.Forms.TextBox
    Public WithEvents _Text5_2 As System.Windows.Forms.TextBox
    Public WithEvents _Text5_3 As System.Windows.Forms.TextBox
    Public WithEvents _Text5_4 As System.Windows.Forms.TextBox
    Public WithEvents _Text5_5 As System.Windows.Forms.TextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label25 As System.Windows.Forms.Label
    Public WithEvents Button1 As System.Windows.Forms.Button
    Public WithEvents Button2 As System.Windows.Forms.Button
    Public WithEvents Button3 As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Toolbar1 = New System.Windows.Forms.ToolStrip()
        Me._Toolbar1_Separator1 = New System.Windows.Forms.ToolStripSeparator()
        Me._Toolbar1_Button1 = New System.Windows.Forms.ToolStripButton()
        Me._Toolbar1_Button2 = New System.Windows.Forms.ToolStripButton()
        Me._Toolbar1_Button3 = New System.Windows.Forms.ToolStripButton()
        Me._Toolbar1_Button4 = New System.Windows.Forms.ToolStripButton()
        Me._Toolbar1_Button5 = New System.Windows.Forms.ToolStripButton()
        Me._Toolbar1_Button6 = New System.Windows.Forms.ToolStripButton()
        Me._Toolbar1_Button7 = New System.Windows.Forms.ToolStripButton()
        Me.Image1 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.Text5 = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me._Label1_0 = New System.Windows.Forms.Label()
        Me._Label1_1 = New System.Windows.Forms.Label()
        Me._Label1_2 = New System.Windows.Forms.Label()
        Me._Label1_3 = New System.Windows.Forms.Label()
        Me._Label1_4 = New System.Windows.Forms.Label()
        Me._Label1_5 = New System.Windows.Forms.Label()
        Me._Label1_6 = New System.Windows.Forms.Label()
        Me._Label1_7 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.WidthText = New System.Windows.Forms.TextBox()
        Me.HeightText = New System.Windows.Forms.TextBox()
        Me.CountText = New System.Windows.Forms.TextBox()
        Me._Text5_0 = New System.Windows.Forms.TextBox()
        Me._Text5_1 = New System.Windows.Forms.TextBox()
        Me._Text5_2 = New System.Windows.Forms.TextBox()
        Me._Text5_3 = New System.Windows.Forms.TextBox()
        Me._Text5_4 = New System.Windows.Forms.TextBox()
        Me._Text5_5 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.AxialForceText = New System.Windows.Forms.TextBox()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.Text2 = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.CompressionPositiveCheck = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Check2 = New System.Windows.Forms.CheckBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Command4 = New System.Windows.Forms.Button()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Text8 = New System.Windows.Forms.TextBox()
        Me.BarsGrid = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.Text9 = New System.Windows.Forms.TextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        '
        'Toolbar1
        '
        Me.Toolbar1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._Toolbar1_Separator1, Me._Toolbar1_Button1, Me._Toolbar1_Button2, Me._Toolbar1_Button3, Me._Toolbar1_Button4, Me._Toolbar1_Button5, Me._Toolbar1_Button6, Me._Toolbar1_Button7})
        Me._Toolbar1_Button1.CheckOnClick = True
        Me._Toolbar1_Button1.Checked = True
        Me._Toolbar1_Button1.Text = "Прямоугольник"
        Me._Toolbar1_Button2.CheckOnClick = True
        Me._Toolbar1_Button2.Text = "Тавр"
        Me._Toolbar1_Button3.CheckOnClick = True
        Me._Toolbar1_Button3.Text = "Двутавр"
        Me._Toolbar1_Button4.CheckOnClick = True
        Me._Toolbar1_Button4.Text = "Швеллер"
        Me._Toolbar1_Button5.CheckOnClick = True
        Me._Toolbar1_Button5.Text = "Коробка"
        Me._Toolbar1_Button6.CheckOnClick = True
        Me._Toolbar1_Button6.Text = "Круг"
        Me._Toolbar1_Button7.CheckOnClick = True
        Me._Toolbar1_Button7.Text = "Кольцо"
        '
        'Image1
        '
        Me.Image1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Image1.Location = New System.Drawing.Point(12, 35)
        Me.Image1.Size = New System.Drawing.Size(240, 240)
        Me.Image1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'Label1, Label2 and the section's inputs
        '
        Me._Label1_0.Location = New System.Drawing.Point(265, 38)
        Me._Label1_0.Text = "b, мм"
        Me.Label2.Location = New System.Drawing.Point(265, 63)
        Me.Label2.Text = "h, мм"
        Me._Label1_1.Location = New System.Drawing.Point(265, 88)
        Me._Label1_1.Text = "n"
        Me._Label1_2.Location = New System.Drawing.Point(265, 113)
        Me._Label1_2.Text = "t1, мм"
        Me._Label1_3.Location = New System.Drawing.Point(265, 138)
        Me._Label1_3.Text = "t2, мм"
        Me._Label1_4.Location = New System.Drawing.Point(265, 163)
        Me._Label1_4.Text = "t3, мм"
        Me._Label1_5.Location = New System.Drawing.Point(265, 188)
        Me._Label1_5.Text = "t4, мм"
        Me._Label1_6.Location = New System.Drawing.Point(265, 213)
        Me._Label1_6.Text = "D, мм"
        Me._Label1_7.Location = New System.Drawing.Point(265, 238)
        Me._Label1_7.Text = "d, мм"
        Me.Label1.SetIndex(Me._Label1_0, 0)
        Me.Label1.SetIndex(Me._Label1_1, 1)
        Me.Label1.SetIndex(Me._Label1_2, 2)
        Me.Label1.SetIndex(Me._Label1_3, 3)
        Me.Label1.SetIndex(Me._Label1_4, 4)
        Me.Label1.SetIndex(Me._Label1_5, 5)
        Me.Label1.SetIndex(Me._Label1_6, 6)
        Me.Label1.SetIndex(Me._Label1_7, 7)
        Me.WidthText.Location = New System.Drawing.Point(370, 35)
        Me.HeightText.Location = New System.Drawing.Point(370, 60)
        Me.CountText.Location = New System.Drawing.Point(370, 85)
        Me._Text5_0.Location = New System.Drawing.Point(370, 110)
        Me._Text5_1.Location = New System.Drawing.Point(370, 135)
        Me._Text5_2.Location = New System.Drawing.Point(370, 160)
        Me._Text5_3.Location = New System.Drawing.Point(370, 185)
        Me._Text5_4.Location = New System.Drawing.Point(370, 210)
        Me._Text5_5.Location = New System.Drawing.Point(370, 235)
        Me.Text5.SetIndex(Me._Text5_0, 0)
        Me.Text5.SetIndex(Me._Text5_1, 1)
        Me.Text5.SetIndex(Me._Text5_2, 2)
        Me.Text5.SetIndex(Me._Text5_3, 3)
        Me.Text5.SetIndex(Me._Text5_4, 4)
        Me.Text5.SetIndex(Me._Text5_5, 5)
        '
        'Loads
        '
        Me.Label3.Location = New System.Drawing.Point(485, 38)
        Me.Label3.Text = "N, кН"
        Me.AxialForceText.Location = New System.Drawing.Point(585, 35)
        Me.Label4.Location = New System.Drawing.Point(485, 63)
        Me.Label4.Text = "Mx, кН·м"
        Me.Text1.Location = New System.Drawing.Point(585, 60)
        Me.Label5.Location = New System.Drawing.Point(485, 88)
        Me.Label5.Text = "My, кН·м"
        Me.Text2.Location = New System.Drawing.Point(585, 85)
        Me.Button2.Location = New System.Drawing.Point(690, 60)
        Me.Button2.Size = New System.Drawing.Size(25, 23)
        Me.Button2.Text = "?"
        Me.CompressionPositiveCheck.AutoSize = True
        Me.CompressionPositiveCheck.Location = New System.Drawing.Point(485, 112)
        Me.CompressionPositiveCheck.Text = "Сжатие N > 0"
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(485, 137)
        Me.CheckBox1.Text = "Сжатие σs > 0"
        Me.Check2.AutoSize = True
        Me.Check2.Location = New System.Drawing.Point(485, 162)
        Me.Check2.Text = "Бетонное сечение: Qx, Qy"
        Me.Button3.Location = New System.Drawing.Point(690, 160)
        Me.Button3.Size = New System.Drawing.Size(25, 23)
        Me.Button3.Text = "?"
        Me.Label26.Enabled = False
        Me.Label26.Location = New System.Drawing.Point(485, 188)
        Me.Label26.Text = "Qx, кН"
        Me.TextBox1.Enabled = False
        Me.TextBox1.Location = New System.Drawing.Point(585, 185)
        Me.Label27.Enabled = False
        Me.Label27.Location = New System.Drawing.Point(485, 213)
        Me.Label27.Text = "Qy, кН"
        Me.TextBox2.Enabled = False
        Me.TextBox2.Location = New System.Drawing.Point(585, 210)
        '
        'Commands and the result
        '
        Me.Command1.Location = New System.Drawing.Point(715, 35)
        Me.Command1.Size = New System.Drawing.Size(180, 25)
        Me.Command1.Text = "Расчет"
        Me.Button1.Location = New System.Drawing.Point(715, 65)
        Me.Button1.Size = New System.Drawing.Size(180, 25)
        Me.Button1.Text = "Расчет на N"
        Me.Command4.Location = New System.Drawing.Point(715, 95)
        Me.Command4.Size = New System.Drawing.Size(180, 25)
        Me.Command4.Text = "Стержни по окружности"
        Me.Label25.AutoSize = True
        Me.Label25.ForeColor = System.Drawing.Color.Blue
        Me.Label25.Location = New System.Drawing.Point(715, 130)
        Me.Label25.Text = "Задать d всем стержням"
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(12, 288)
        Me.Label17.Text = "Коэффициенты использования: бетон, арматура"
        Me.Label17.Visible = False
        Me.Text8.Location = New System.Drawing.Point(330, 285)
        Me.Text8.Size = New System.Drawing.Size(200, 20)
        Me.Text8.Visible = False
        '
        'BarsGrid
        '
        Me.BarsGrid.FormatString = "№|X, мм|Y, мм|d, мм|σs, МПа|Rs, МПа|Rsc, МПа|εs,ult"
        Me.BarsGrid.Rows = 2
        Me.BarsGrid.Location = New System.Drawing.Point(12, 315)
        Me.BarsGrid.Size = New System.Drawing.Size(885, 200)
        '
        'Text9
        '
        Me.Text9.Location = New System.Drawing.Point(12, 525)
        Me.Text9.Size = New System.Drawing.Size(885, 20)
        '
        'ReinforcementForm
        '
        Me.ClientSize = New System.Drawing.Size(910, 555)
        Me.Controls.Add(Me.Toolbar1)
        Me.Controls.Add(Me.Image1)
        Me.Controls.Add(Me._Label1_0)
        Me.Controls.Add(Me._Label1_1)
        Me.Controls.Add(Me._Label1_2)
        Me.Controls.Add(Me._Label1_3)
        Me.Controls.Add(Me._Label1_4)
        Me.Controls.Add(Me._Label1_5)
        Me.Controls.Add(Me._Label1_6)
        Me.Controls.Add(Me._Label1_7)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.WidthText)
        Me.Controls.Add(Me.HeightText)
        Me.Controls.Add(Me.CountText)
        Me.Controls.Add(Me._Text5_0)
        Me.Controls.Add(Me._Text5_1)
        Me.Controls.Add(Me._Text5_2)
        Me.Controls.Add(Me._Text5_3)
        Me.Controls.Add(Me._Text5_4)
        Me.Controls.Add(Me._Text5_5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.AxialForceText)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.Text2)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.CompressionPositiveCheck)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Check2)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Command4)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Text8)
        Me.Controls.Add(Me.BarsGrid)
        Me.Controls.Add(Me.Text9)
        Me.Text = "Проверка армированного сечения"
    End Sub

End Class
