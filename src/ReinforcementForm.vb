Partial Friend Class ReinforcementForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' i_bizi is 1 while Text9_TextChanged is parsing, which stops a nested call from re-entering
    ''' it. rej is 1 only while Button1_Click runs its calculation and 0 otherwise.
    ''' </summary>
    Dim i_bizi, rej As Short

    Public WithEvents Text9 As System.Windows.Forms.TextBox
    Public WithEvents CompressionPositiveCheck As System.Windows.Forms.CheckBox
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents Check2 As System.Windows.Forms.CheckBox
    Public WithEvents Text8 As System.Windows.Forms.TextBox
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents Command4 As System.Windows.Forms.Button
    Public WithEvents BarsGrid As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents Text2 As System.Windows.Forms.TextBox
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents AxialForceText As System.Windows.Forms.TextBox
    Public WithEvents HeightText As System.Windows.Forms.TextBox
    Public WithEvents WidthText As System.Windows.Forms.TextBox
    Public WithEvents Image1 As System.Windows.Forms.PictureBox
    Public WithEvents CountText As System.Windows.Forms.TextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents _Toolbar1_Button1 As System.Windows.Forms.ToolStripButton
    Public WithEvents _Toolbar1_Button2 As System.Windows.Forms.ToolStripButton
    Public WithEvents _Toolbar1_Button3 As System.Windows.Forms.ToolStripButton
    Public WithEvents _Toolbar1_Button4 As System.Windows.Forms.ToolStripButton
    Public WithEvents _Toolbar1_Button5 As System.Windows.Forms.ToolStripButton
    Public WithEvents _Toolbar1_Button6 As System.Windows.Forms.ToolStripButton
    Public WithEvents _Toolbar1_Button7 As System.Windows.Forms.ToolStripButton
    Public WithEvents Toolbar1 As System.Windows.Forms.ToolStrip
    Public WithEvents Label1 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents Text5 As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Public WithEvents TextBox2 As System.Windows.Forms.TextBox
    Public WithEvents Label27 As System.Windows.Forms.Label
    Public WithEvents TextBox1 As System.Windows.Forms.TextBox
    Public WithEvents Label26 As System.Windows.Forms.Label

    ''' <summary>
    ''' Parses the "|"-separated packed string in Text9, fills the form and grid, and runs
    ''' Command1_Click once per load set. Fields -4 to 0 form a header: output sign, two values
    ''' stored as i_bur_diam_ndm and i_bur_d_ndm, a mode flag and the load-set count. Fields 1
    ''' onward carry the section values, loads, material choice and reinforcement rows. The combined
    ''' factors replace the text, followed by "|!".
    ''' </summary>
    Private Sub Text9_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text9.TextChanged
        If i_bizi = 1 Then Exit Sub
        i_bizi = 1
        i_ndm = 1

        Dim fieldNo, comma As Short

        Dim pileMode As Short

        Dim concreteSection As Boolean

        Dim rowField, nz, i, j, setNo, setCount As Short
        Dim nkfn_, nkfm_ As Single
        Dim packed As String = Text9.Text
        ' A string starting with "end" in any case shuts down. When running as ndm_sys it first
        ' closes Form5 and prodav, then End stops the whole process.
        If LCase(Microsoft.VisualBasic.Left(packed, 3)) = "end" Then

            If LCase(My.Application.Info.AssemblyName) = "ndm_sys" Then
                Form5.Close()
                prodav.Close()

            End If
            End
        End If

        ' A trailing "!" marks text this method wrote back as a result, so it is never parsed
        ' again as input; the busy flag is cleared so that the next input is read.
        If LCase(Microsoft.VisualBasic.Right(packed, 1)) = "!" Then
            i_bizi = 0
            Exit Sub
        End If
        Dim field As String
        field = ""
        j = 1

        ' Each pass of this loop handles one load set. The first pass starts at field -4; later
        ' passes restart at field 1 and skip the header.
        fieldNo = -4
        Do

            ' Builds field one character at a time until it ends with "|". The field is then
            ' handled, and field is cleared for the next one.
            For i = j To Len(packed)

                field = field & Mid(packed, i, 1)
                If Microsoft.VisualBasic.Right(field, 1) = "|" Then
                    field = Microsoft.VisualBasic.Left(field, Len(field) - 1)
                    comma = InStr(1, field, ",", CompareMethod.Text)
                    ' Only the first comma becomes a period, so Val reads "2,5" as 2.5. Val stops
                    ' at a comma, so without this "2,5" would give 2.
                    If comma > 0 Then field = Microsoft.VisualBasic.Left(field, comma - 1) & "." & Microsoft.VisualBasic.Right(field, Len(field) - comma)
                    Select Case fieldNo
                        Case -4
                            ' A value of zero or more checks both sign boxes; a negative value
                            ' clears both.
                            i_ndm_otch = Val(field)
                            If Val(field) >= 0 Then
                                CompressionPositiveCheck.Checked = True
                                CheckBox1.Checked = True
                            Else

                                CompressionPositiveCheck.Checked = False
                                CheckBox1.Checked = False
                            End If
                        Case -3
                            i_bur_diam_ndm = Val(field)
                            jugol = 0
                        Case -2
                            i_bur_d_ndm = Val(field)
                        Case -1
                            ' The mode flag picks toolbar item 1 when it is 0 and item 6
                            ' otherwise. Item 6 is the layout whose only enabled input is
                            ' Text5(4), which field 2 fills when pileMode is 1.
                            pileMode = Val(field)
                            If Val(field) = 0 Then
                                Toolbar1_ButtonClick(Toolbar1.Items(1), New System.EventArgs())
                                CType(Toolbar1.Items(1), ToolStripButton).Checked = True
                                CType(Toolbar1.Items(2), ToolStripButton).Checked = False
                                CType(Toolbar1.Items(3), ToolStripButton).Checked = False
                                CType(Toolbar1.Items(4), ToolStripButton).Checked = False
                                CType(Toolbar1.Items(5), ToolStripButton).Checked = False
                                CType(Toolbar1.Items(6), ToolStripButton).Checked = False
                            Else
                                Toolbar1_ButtonClick(Toolbar1.Items(6), New System.EventArgs())
                                CType(Toolbar1.Items(1), ToolStripButton).Checked = False
                                CType(Toolbar1.Items(2), ToolStripButton).Checked = False
                                CType(Toolbar1.Items(3), ToolStripButton).Checked = False
                                CType(Toolbar1.Items(4), ToolStripButton).Checked = False
                                CType(Toolbar1.Items(5), ToolStripButton).Checked = False
                                CType(Toolbar1.Items(6), ToolStripButton).Checked = True

                            End If

                        Case 0
                            ' setCount is the number of load sets in the string, and setNo counts
                            ' the set being parsed, starting at 1.
                            setCount = Val(field)
                            setNo = 1
                        Case 1
                            WidthText.Text = field

                        Case 2
                            HeightText.Text = field
                            ' In mode 1, field 2 also goes to Text5(4), and i_bur_d_ndm becomes
                            ' the field value minus twice the header value. For example, 400 with
                            ' a header value of 50 gives 400 - 100 = 300.
                            If pileMode = 1 Then
                                Text5(4).Text = field
                                i_bur_d_ndm = Val(field) - i_bur_d_ndm * 2
                            End If
                        Case 3
                            AxialForceText.Text = field
                        Case 4
                            Text1.Text = field

                        Case 5
                            Text2.Text = field
                        Case 6
                            balka.Text1(5).Text = field
                        Case 7

                            balka.Text1(6).Text = field

                        Case 8

                            ' Leaves only the entry whose index equals the field value checked,
                            ' and clears all 16 when the value is 0 or outside 1..16.
                            For nz = 1 To 16
                                If nz < 5 Or Val(field) <> nz Then
                                    balka.m(nz).Checked = False
                                End If
                                If Val(field) = 0 Then
                                    balka.m(nz).Checked = False
                                End If
                                If Val(field) = nz Then
                                    balka.m(nz).Checked = True
                                End If
                            Next

                        Case 9

                            If Val(field) = 0 Then
                                ' concreteSection chooses whether field 10 and the next field go to
                                ' TextBox1 and TextBox2 or describe reinforcement rows.
                                concreteSection = False
                            Else
                                concreteSection = True

                            End If
                        Case 10

                            ' Setting Rows to 1 and then 2 drops every earlier data row and leaves
                            ' one empty row under the header, with Row placed on it.
                            BarsGrid.Rows = 1
                            BarsGrid.Rows = 2
                            BarsGrid.Row = 1
                            nz = -1
                            If concreteSection = True Then

                                TextBox1.Text = field
                            Else
                                ' For n rows the grid gets n + 2 rows: the header, data rows 1..n,
                                ' and one spare row. Row Rows - 2 is therefore the last data row.
                                ' A count of 0 ends this set's parsing with no rows.
                                If Val(field) > 0 Then BarsGrid.Rows = Val(field) + 2
                                If Val(field) = 0 Then Exit For

                                rowField = 0

                                ' In mode 1 the count is stored in i_bur_kol_ndm, the grid is
                                ' emptied again, and Command4_Click takes over instead of reading
                                ' row fields.
                                If pileMode = 1 Then
                                    i_bur_kol_ndm = Val(field)
                                    BarsGrid.Rows = 1
                                    BarsGrid.Rows = 2
                                    Command4_Click(Command4, New System.EventArgs())
                                    Exit For
                                End If
                            End If


                        ' nz is set to -1 at field 10 in both paths. Because nz and fieldNo then grow
                        ' together, 11 + nz equals fieldNo for every later field of the set, so Qy or
                        ' each row field lands here.
                        Case 11 + nz
                            If concreteSection = True Then
                                TextBox2.Text = field
                                Exit For

                            End If
                            ' rowField counts the fields of one row, 1 to 5. Str puts a space before a
                            ' positive number, so row 1 is written as " 1" in column 0.
                            If rowField = 1 Then '  Тестим то количество.
                                BarsGrid.Col = 0
                                BarsGrid.Text = Str(BarsGrid.Row)
                                BarsGrid.Col = 1
                                BarsGrid.Text = field
                            End If
                            If rowField > 1 And rowField < 4 Then
                                BarsGrid.Col = rowField
                                BarsGrid.Text = field
                            End If
                            ' Fields 4 and 5 go to columns 5 and 6, so column 4 is left untouched.
                            ' With field 5, column 7 also gets the fixed text "0.025".
                            If rowField >= 4 Then
                                BarsGrid.Col = rowField + 1
                                BarsGrid.Text = field
                                If rowField = 5 Then
                                    BarsGrid.Col = 7
                                    BarsGrid.Text = "0.025"
                                End If
                            End If


                            ' After five fields the next row starts, unless this was the last data
                            ' row. With a count of 2, ten row fields fill rows 1 and 2, and then
                            ' parsing of the set stops.
                            If rowField = 5 Then
                                If BarsGrid.Row < BarsGrid.Rows - 2 Then
                                    rowField = 0
                                    BarsGrid.Row = BarsGrid.Row + 1
                                Else
                                    Exit For
                                End If
                            End If


                    End Select

                    ' These counters advance once per field for every field, whichever case
                    ' matched.
                    nz = nz + 1
                    rowField = rowField + 1
                    field = ""
                    fieldNo = fieldNo + 1

                End If


            Next
            ' The next set's scan starts just after the "|" where the previous scan stopped. If
            ' the scan reached the end of the text, j lies past it and the next scan reads
            ' nothing.
            j = i + 1

            ' The factors are zeroed before each calculation so that a value from the previous set
            ' is never carried into this one.
            nkfn = 0
            nkfm = 0

            Command1_Click(Command1, New System.EventArgs())

            ' The first set of several seeds the running results. Each later set keeps the larger
            ' factor, but once a result is -1 it stays -1.
            If (setCount > 1 And setNo = 1) Then
                nkfn_ = nkfn
                nkfm_ = nkfm
            End If
            If (setCount > 1 And setNo > 1) Then
                If nkfn_ < nkfn And nkfn_ <> -1 Then nkfn_ = nkfn
                If nkfm_ < nkfm And nkfm_ <> -1 Then nkfm_ = nkfm
                If nkfn = -1 Then nkfn_ = -1
                If nkfm = -1 Then nkfm_ = -1
            End If
            ' Any factor above 1 is reported as -1. For sets giving 0.4, 0.7 and 1.3, the running
            ' maximum becomes 1.3 and is then written as -1.0. The -1 condition on later sets
            ' keeps it there.
            If nkfm > 1 Then nkfm = -1
            If nkfn > 1 Then nkfn = -1
            If nkfm_ > 1 Then nkfm_ = -1
            If nkfn_ > 1 Then nkfn_ = -1
            ' With a single set the two factors are written, for example "0.725|-1.0|!", and the
            ' method goes on to write the file.
            If setCount = 1 Then
                Text9.Text = Format(nkfn, "0.0##") & "|" & Format(nkfm, "0.0##") & "|!"
                Exit Do
            End If
            ' After the last of several sets the combined factors are returned in Text9, with no
            ' file written.
            If setNo = setCount Then
                Text9.Text = Format(nkfn_, "0.0##") & "|" & Format(nkfm_, "0.0##") & "|!"
                i_bizi = 0
                Exit Sub
            End If
            setNo = setNo + 1
            fieldNo = 1
            field = ""
        Loop

        ' Only the single-set result reaches the file ndm_tr_xxx under stempdir_. Form5.TextBox1
        ' is then set to "123".
        FileOpen(1, stempdir_ & "ndm_tr_xxx", OpenMode.Output)
        WriteLine(1, Text9.Text)
        FileClose(1)
        Form5.TextBox1.Text = "123"

        i_bizi = 0
    End Sub
    ''' <summary>
    ''' Checked is Boolean, and True compares equal to -1, so each of the first seven branches is
    ''' taken when the item at index N is not yet checked. Those branches only mark
    ''' _Toolbar1_ButtonN as checked. The layout code under Else runs only for an item that is
    ''' already checked.
    ''' </summary>
    Private Sub Toolbar1_ButtonClick(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles _Toolbar1_Button1.Click, _Toolbar1_Button2.Click, _Toolbar1_Button3.Click, _Toolbar1_Button4.Click, _Toolbar1_Button5.Click, _Toolbar1_Button6.Click, _Toolbar1_Button7.Click
        Dim Button As ToolStripItem = eventSender

        If Button.Owner.Items.IndexOf(Button) = 1 And _Toolbar1_Button1.Checked <> -1 Then
            _Toolbar1_Button1.Checked = True
        ElseIf Button.Owner.Items.IndexOf(Button) = 2 And _Toolbar1_Button2.Checked <> -1 Then
            _Toolbar1_Button2.Checked = True

        ElseIf Button.Owner.Items.IndexOf(Button) = 3 And _Toolbar1_Button3.Checked <> -1 Then
            _Toolbar1_Button3.Checked = True
        ElseIf Button.Owner.Items.IndexOf(Button) = 4 And _Toolbar1_Button4.Checked <> -1 Then
            _Toolbar1_Button4.Checked = True
        ElseIf Button.Owner.Items.IndexOf(Button) = 5 And _Toolbar1_Button5.Checked <> -1 Then
            _Toolbar1_Button5.Checked = True
        ElseIf Button.Owner.Items.IndexOf(Button) = 6 And _Toolbar1_Button6.Checked <> -1 Then
            _Toolbar1_Button6.Checked = True
        ElseIf Button.Owner.Items.IndexOf(Button) = 7 And _Toolbar1_Button7.Checked <> -1 Then
            _Toolbar1_Button7.Checked = True
        Else
            Dim i As Short
            ' For item 1, all of Label1(1..7), CountText and Text5(0..5) are disabled, and only
            ' WidthText and HeightText stay enabled. Every other item clears Check2, and
            ' Check2_CheckedChanged pairs Check2 with _Toolbar1_Button1.
            If Button.Owner.Items.IndexOf(Button) = 1 Then
                Image1.Image = Image.FromFile(sdir_ + "s1-1.gif")
                For i = 1 To 7
                    Label1(i).Enabled = False
                Next i
                CountText.Enabled = False
                For i = 0 To 5
                    Text5(i).Enabled = False
                Next i

                Label1(0).Enabled = True
                Label2.Enabled = True
                WidthText.Enabled = True
                HeightText.Enabled = True
                _Toolbar1_Button2.Checked = False
                _Toolbar1_Button3.Checked = False
                _Toolbar1_Button4.Checked = False
                _Toolbar1_Button5.Checked = False
                _Toolbar1_Button6.Checked = False
                _Toolbar1_Button7.Checked = False
            Else
                Check2.Checked = False
            End If

            ' Items 2 and 3 enable CountText. Item 2 also enables Label1(1..4) and Text5(0..2);
            ' item 3 enables Label1(1..5) and Text5(0..3).
            If Button.Owner.Items.IndexOf(Button) = 2 Then
                Image1.Image = Image.FromFile(sdir_ + "s2-1.gif")
                For i = 1 To 4
                    Label1(i).Enabled = True
                Next i
                For i = 5 To 7
                    Label1(i).Enabled = False
                Next i

                CountText.Enabled = True
                For i = 0 To 2
                    Text5(i).Enabled = True
                Next i
                For i = 3 To 5
                    Text5(i).Enabled = False
                Next i

                Label1(0).Enabled = True
                Label2.Enabled = True
                WidthText.Enabled = True
                HeightText.Enabled = True
                _Toolbar1_Button1.Checked = False
                _Toolbar1_Button3.Checked = False
                _Toolbar1_Button4.Checked = False
                _Toolbar1_Button5.Checked = False
                _Toolbar1_Button6.Checked = False
                _Toolbar1_Button7.Checked = False
            End If
            If Button.Owner.Items.IndexOf(Button) = 3 Then
                Image1.Image = Image.FromFile(sdir_ + "s3-1.gif")
                For i = 1 To 5
                    Label1(i).Enabled = True
                Next i
                For i = 6 To 7
                    Label1(i).Enabled = False
                Next i

                CountText.Enabled = True
                For i = 0 To 3
                    Text5(i).Enabled = True
                Next i
                For i = 4 To 5
                    Text5(i).Enabled = False
                Next i

                Label1(0).Enabled = True
                Label2.Enabled = True
                WidthText.Enabled = True
                HeightText.Enabled = True
                _Toolbar1_Button2.Checked = False
                _Toolbar1_Button1.Checked = False
                _Toolbar1_Button4.Checked = False
                _Toolbar1_Button5.Checked = False
                _Toolbar1_Button6.Checked = False
                _Toolbar1_Button7.Checked = False
            End If

            ' Items 4 and 5 enable Text5(0..3) but disable CountText, HeightText, Label2 and
            ' Label1(1).
            If Button.Owner.Items.IndexOf(Button) = 4 Or Button.Owner.Items.IndexOf(Button) = 5 Then

                If Button.Owner.Items.IndexOf(Button) = 4 Then
                    Image1.Image = Image.FromFile(sdir_ + "s4-1.gif")
                    _Toolbar1_Button2.Checked = False
                    _Toolbar1_Button3.Checked = False
                    _Toolbar1_Button1.Checked = False
                    _Toolbar1_Button5.Checked = False
                    _Toolbar1_Button6.Checked = False
                    _Toolbar1_Button7.Checked = False
                End If

                If Button.Owner.Items.IndexOf(Button) = 5 Then
                    Image1.Image = Image.FromFile(sdir_ + "s5-1.gif")
                    _Toolbar1_Button2.Checked = False
                    _Toolbar1_Button3.Checked = False
                    _Toolbar1_Button4.Checked = False
                    _Toolbar1_Button1.Checked = False
                    _Toolbar1_Button6.Checked = False
                    _Toolbar1_Button7.Checked = False
                End If
                For i = 1 To 5
                    Label1(i).Enabled = True
                Next i
                For i = 6 To 7
                    Label1(i).Enabled = False
                Next i

                CountText.Enabled = False
                For i = 0 To 3
                    Text5(i).Enabled = True
                Next i
                For i = 4 To 5
                    Text5(i).Enabled = False
                Next i

                Label1(0).Enabled = True
                Label2.Enabled = False
                Label1(1).Enabled = False
                Text5(0).Enabled = True
                WidthText.Enabled = True
                HeightText.Enabled = False
            End If

            ' Items 6 and 7 disable the width and height inputs and switch to Label1(6..7) and
            ' Text5(4..5).
            If Button.Owner.Items.IndexOf(Button) = 6 Or Button.Owner.Items.IndexOf(Button) = 7 Then

                If Button.Owner.Items.IndexOf(Button) = 6 Then
                    Image1.Image = Image.FromFile(sdir_ + "s6-1.gif")
                    _Toolbar1_Button2.Checked = False
                    _Toolbar1_Button3.Checked = False
                    _Toolbar1_Button4.Checked = False
                    _Toolbar1_Button5.Checked = False
                    _Toolbar1_Button1.Checked = False
                    _Toolbar1_Button7.Checked = False
                End If

                If Button.Owner.Items.IndexOf(Button) = 7 Then
                    Image1.Image = Image.FromFile(sdir_ + "s7-1.gif")
                    _Toolbar1_Button2.Checked = False
                    _Toolbar1_Button3.Checked = False
                    _Toolbar1_Button4.Checked = False
                    _Toolbar1_Button5.Checked = False
                    _Toolbar1_Button6.Checked = False
                    _Toolbar1_Button1.Checked = False
                End If

                For i = 1 To 5
                    Label1(i).Enabled = False
                Next i
                For i = 6 To 7
                    Label1(i).Enabled = True
                Next i

                CountText.Enabled = False
                For i = 0 To 3
                    Text5(i).Enabled = False
                Next i
                For i = 4 To 5
                    Text5(i).Enabled = True
                Next i

                Label1(0).Enabled = False
                Label2.Enabled = False
                WidthText.Enabled = False
                HeightText.Enabled = False
                ' Item 6 leaves only Label1(6) and Text5(4) enabled.
                If Button.Owner.Items.IndexOf(Button) = 6 Then
                    For i = 7 To 7
                        Label1(i).Enabled = False
                    Next i
                    For i = 5 To 5
                        Text5(i).Enabled = False
                    Next i
                End If
            End If

        End If
    End Sub
    Private Sub ReinforcementForm_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.LocationChanged

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer disables itself, so this runs once. It shows the form, repaints it and hides
        ' it again.
        Timer1.Enabled = False
        Opacity = 100
        Me.Visible = True
        Refresh()
        Me.Visible = False
    End Sub


    Private Sub Label25_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label25.Click
        ' The answer is written, as Format(Val(ss), "0"), into column 3 of every data row
        ' 1..Rows-2. The spare last row is skipped, and a cancelled or empty answer writes "0".
        ss = InputBox("Задайте новое значение d, мм", "d")
        Dim i As Short
        BarsGrid.Col = 3
        For i = 1 To BarsGrid.Rows - 2
            BarsGrid.Row = i
            BarsGrid.Text = Format(Val(ss), "0")
        Next i
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim savedMx, savedMy As String
        savedMx = Text1.Text
        savedMy = Text2.Text
        ' Text1 and Text2 are blanked while rej is 1 for the calculation. Afterwards the user's
        ' text is put back, and Label17 and Text8 are hidden.
        Text1.Text = ""
        Text2.Text = ""

        rej = 1
        Command1_Click(Command1, New System.EventArgs())

        rej = 0
        Label17.Visible = False
        Text8.Visible = False
        Text1.Text = savedMx
        Text2.Text = savedMy

    End Sub


    Private Sub Command1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click
        Dim savedMx, savedMy, savedN As String
        ' AxialForceText, Text1 and Text2 are saved here and restored after ndm_ras, so any change
        ' the calculation makes to them is undone.
        savedN = AxialForceText.Text
        savedMx = Text1.Text
        savedMy = Text2.Text
        ' With only one grid row after the header and item 1 checked, Check2 is set, which
        ' Check2_CheckedChanged uses to enable TextBox1 and TextBox2.
        If BarsGrid.Rows = 2 And _Toolbar1_Button1.Checked = True Then Check2.Checked = True
        ndm_ras()
        AxialForceText.Text = savedN
        Text1.Text = savedMx
        Text2.Text = savedMy
    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        MsgBox("Нагрузки следует задавать относительной условного цента X0Y системы осей.", MsgBoxStyle.Information, "Нагрузки")

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        MsgBox("Для бетонного прямоугольного сечения для проверки требований п.7.1.4 СП63.13330.2018 задайте значение поперечной силы Qx и Qy. Усилия Qx и Qy действуют в плоскости моментов Mx и My соответственно.", MsgBoxStyle.Information, "Нагрузки")

    End Sub

    Private Sub Check2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check2.CheckedChanged

        ' The two extra inputs are usable only when both toolbar item 1 and Check2 are checked.
        If _Toolbar1_Button1.Checked = True And Check2.Checked = True Then
            Label26.Enabled = True
            Label27.Enabled = True
            TextBox1.Enabled = True
            TextBox2.Enabled = True
        Else
            Label26.Enabled = False
            Label27.Enabled = False
            TextBox1.Enabled = False
            TextBox2.Enabled = False
        End If


    End Sub

    Private Sub TextBox1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TextBox1.TextChanged

        Dim value As String
        Dim comma As Short
        value = TextBox1.Text
        comma = InStr(1, value, ",", CompareMethod.Text)
        ' The first comma is replaced with a period, and the caret goes right after it. For
        ' example, "1,5" gives "1.5" with the caret at position 2. Setting Text raises this event
        ' again, but no comma is left, so it stops.
        If comma > 0 Then

            value = Microsoft.VisualBasic.Left(value, comma - 1) & "." & Microsoft.VisualBasic.Right(value, Len(value) - comma)
            TextBox1.Text = value
            TextBox1.SelectionStart = comma
            TextBox1.SelectionLength = 0
        End If


    End Sub


    Private Sub TextBox2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TextBox2.TextChanged
        Dim value As String
        Dim comma As Short
        value = TextBox2.Text
        comma = InStr(1, value, ",", CompareMethod.Text)
        ' This mirrors TextBox1_TextChanged: the first comma becomes a period and the caret is
        ' placed after it.
        If comma > 0 Then

            value = Microsoft.VisualBasic.Left(value, comma - 1) & "." & Microsoft.VisualBasic.Right(value, Len(value) - comma)
            TextBox2.Text = value
            TextBox2.SelectionStart = comma
            TextBox2.SelectionLength = 0
        End If

    End Sub

    ''' <summary>
    ''' Places i_bur_kol_ndm bars of diameter i_bur_diam_ndm evenly on a circle of diameter
    ''' i_bur_d_ndm about X0Y, the first at jugol degrees, with the steel of balka.Text1(5) and (6).
    ''' </summary>
    Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
        Dim i, c As Short
        Dim fi As Double
        BarsGrid.Rows = i_bur_kol_ndm + 2
        For i = 1 To i_bur_kol_ndm
            fi = (jugol + 360 * (i - 1) / i_bur_kol_ndm) * Math.PI / 180
            Dim Cells() As String = {Str(i), Format(i_bur_d_ndm / 2 * Math.Cos(fi), "0.0"), Format(i_bur_d_ndm / 2 * Math.Sin(fi), "0.0"), CStr(i_bur_diam_ndm), "", balka.Text1(5).Text, balka.Text1(6).Text, "0.025"}
            BarsGrid.Row = i
            For c = 0 To 7
                BarsGrid.Col = c
                BarsGrid.Text = Cells(c)
            Next c
        Next i
    End Sub

End Class
