''' <summary>
''' The globals that ReinforcementForm and its Text9 parser share, the program's start and the
''' section check ndm_ras.
''' </summary>
Module Module1
    Public i_ndm, i_ndm_otch, i_bur_kol_ndm As Short
    Public i_bur_diam_ndm, i_bur_d_ndm, jugol As Single
    ''' <summary>Utilization factors of the last check: concrete (nkfn) and reinforcement (nkfm).</summary>
    Public nkfn, nkfm As Single
    Public ss As String
    ''' <summary>The program's folder and the temp folder, each ending in the path separator.</summary>
    Public sdir_ As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c) & IO.Path.DirectorySeparatorChar
    Public stempdir_ As String = IO.Path.GetTempPath()

    Public Sub Main()
        Application.Run(ReinforcementForm)
    End Sub

    ''' <summary>
    ''' Checks the section by the nonlinear deformation model of SP 63.13330.2018 (plane sections)
    ''' and sets nkfn (concrete) and nkfm (reinforcement), or -1 for both when no equilibrium is
    ''' found. Units mm, kN, kN·m, MPa; x to the right and y up from X0Y, the centre of the shape's
    ''' bounding box. Strains and stresses are positive in tension.
    ''' </summary>
    Public Sub ndm_ras()
        Const Es As Double = 200000, Cells As Integer = 50
        Dim RbTable() As Double = {6, 7.5, 8.5, 11.5, 14.5, 17, 19.5, 22, 25, 27.5, 30, 33, 37, 41, 44, 47.5}
        Dim RbtTable() As Double = {0.56, 0.66, 0.75, 0.9, 1.05, 1.15, 1.3, 1.4, 1.5, 1.6, 1.7, 1.8, 1.9, 2.1, 2.15, 2.2}
        Dim shape, n, i, j, k, nf, nb, pass As Integer
        Dim b, h, t1, t2, t3, t4, Dout, Din, bw, bh, x, y, Rb, Rbt, e, E0, Ln, scale, delta As Double
        Dim inside As Boolean
        Dim g As AxMSFlexGridLib.AxMSFlexGrid = ReinforcementForm.BarsGrid
        Dim Cell = Function(c As Integer) As Double
                       g.Col = c
                       Return Val(g.Text)
                   End Function
        ' Fibers: the concrete cells, then the bars. fRt and fRc cap the stress in tension and in
        ' compression, fE0 is the initial modulus, fEu the bar's ultimate strain and fRow its grid row.
        Dim nMax As Integer = Cells * Cells + g.Rows
        Dim fx(nMax), fy(nMax), fa(nMax), fE0(nMax), fRt(nMax), fRc(nMax), fEu(nMax) As Double
        Dim fRow(nMax) As Integer
        Dim settled As Boolean
        ' The strain of a fiber, and its stress by the two-line diagram of its material.
        Dim p() As Double = {0, 0, 0}
        Dim Strain = Function(fiber As Integer) p(0) + p(1) * fy(fiber) + p(2) * fx(fiber)
        Dim Stress = Function(fiber As Integer, eps As Double) Math.Max(-fRc(fiber), Math.Min(fRt(fiber), fE0(fiber) * eps))

        For i = 1 To 16
            If balka.m(i).Checked Then
                Rb = RbTable(i - 1)
                Rbt = RbtTable(i - 1)
                Exit For
            End If
        Next i
        With ReinforcementForm
            For shape = 1 To 7
                If CType(.Toolbar1.Items(shape), ToolStripButton).Checked Then Exit For
            Next shape
            b = Val(.WidthText.Text)
            h = Val(.HeightText.Text)
            n = Math.Max(1, CInt(Val(.CountText.Text)))
            t1 = Val(.Text5(0).Text)
            t2 = Val(.Text5(1).Text)
            t3 = Val(.Text5(2).Text)
            t4 = Val(.Text5(3).Text)
            Dout = Val(.Text5(4).Text)
            Din = Val(.Text5(5).Text)
            ' The bounding box of each shape.
            Select Case shape
                Case 1 : bw = b : bh = h
                Case 2 : bw = Math.Max(t1, (n - 1) * t3 + b) : bh = h
                Case 3 : bw = Math.Max(t1, t3) : bh = h
                Case 4, 5 : bw = b : bh = t1
                Case 6, 7 : bw = Dout : bh = Dout
            End Select
            ' The box is meshed into Cells x Cells cells; those whose centres lie in the shape are kept.
            For i = 0 To Cells - 1
                For j = 0 To Cells - 1
                    x = (i + 0.5) * bw / Cells - bw / 2
                    y = (j + 0.5) * bh / Cells - bh / 2
                    Select Case shape
                        Case 1
                            inside = True
                        Case 2
                            inside = bh / 2 - y <= t2 And Math.Abs(x) <= t1 / 2
                            For k = 0 To n - 1
                                If Math.Abs(x - (k - (n - 1) / 2) * t3) <= b / 2 Then inside = True
                            Next k
                        Case 3
                            inside = (bh / 2 - y <= t2 And Math.Abs(x) <= t1 / 2) Or (y + bh / 2 <= t4 And Math.Abs(x) <= t3 / 2)
                            For k = 0 To n - 1
                                If Math.Abs(x - If(n = 1, 0, (k / (n - 1) - 0.5) * (Math.Min(t1, t3) - b))) <= b / 2 Then inside = True
                            Next k
                        Case 4
                            inside = y + bh / 2 <= t2 Or x + bw / 2 <= t3 Or bw / 2 - x <= t4
                        Case 5
                            inside = bh / 2 - y <= t2 Or y + bh / 2 <= t3 Or Math.Abs(x) >= bw / 2 - t4
                        Case 6, 7
                            inside = x * x + y * y <= Dout * Dout / 4 And (shape = 6 Or x * x + y * y >= Din * Din / 4)
                        Case Else
                            inside = False
                    End Select
                    If inside Then
                        fx(nf) = x : fy(nf) = y : fa(nf) = bw * bh / Cells / Cells
                        fE0(nf) = Rb / 0.0015 : fRt(nf) = 0 : fRc(nf) = Rb
                        nf = nf + 1
                    End If
                Next j
            Next i
            For i = 1 To g.Rows - 2
                g.Row = i
                If Cell(3) > 0 Then
                    fx(nf) = Cell(1) : fy(nf) = Cell(2) : fa(nf) = Math.PI * Cell(3) ^ 2 / 4
                    fE0(nf) = Es : fRt(nf) = Cell(5) : fRc(nf) = Cell(6)
                    fEu(nf) = If(Cell(7) > 0, Cell(7), 0.025)
                    fRow(nf) = i
                    nf = nf + 1 : nb = nb + 1
                End If
            Next i
            For k = 0 To nf - 1
                Ln = Math.Max(Ln, Math.Max(Math.Abs(fx(k)), Math.Abs(fy(k))))
            Next k

            ' Loads in N and N·mm, tension positive.
            Dim F() As Double = {Val(.AxialForceText.Text) * 1000 * If(.CompressionPositiveCheck.Checked, -1, 1), Val(.Text1.Text) * 1000000.0, Val(.Text2.Text) * 1000000.0}
            Dim Km(2, 2) As Double
            ' Strain e = p(0) + p(1)·y + p(2)·x; each pass solves Km·p = F with the fibers' secant moduli.
            For pass = 1 To 500
                Array.Clear(Km, 0, Km.Length)
                For k = 0 To nf - 1
                    e = Strain(k)
                    E0 = fa(k) * If(e = 0, fE0(k), Stress(k, e) / e)
                    Km(0, 0) += E0 : Km(0, 1) += E0 * fy(k) : Km(0, 2) += E0 * fx(k)
                    Km(1, 1) += E0 * fy(k) * fy(k) : Km(1, 2) += E0 * fx(k) * fy(k) : Km(2, 2) += E0 * fx(k) * fx(k)
                Next k
                Km(1, 0) = Km(0, 1) : Km(2, 0) = Km(0, 2) : Km(2, 1) = Km(1, 2)
                e = Det3(Km, -1, F)
                If e = 0 Then Exit For
                delta = 0 : scale = 0
                For i = 0 To 2
                    E0 = Det3(Km, i, F) / e
                    delta += Math.Abs(E0 - p(i)) * If(i = 0, 1, Ln)
                    scale += Math.Abs(E0) * If(i = 0, 1, Ln)
                    p(i) = E0
                Next i
                settled = scale <= 1 And delta <= 0.000001 * scale
                If settled Or Not scale <= 1 Then Exit For
            Next pass

            If Not settled Then
                nkfn = -1
                nkfm = -1
            Else
                ' The concrete's largest compressive strain against 0.0035, or, with the whole
                ' section compressed, against 0.0035 - 0.0015·(smallest / largest).
                Dim eMax, eMin As Double
                eMin = Double.MaxValue
                nkfm = 0
                For k = 0 To nf - 1
                    e = Strain(k)
                    If fRow(k) > 0 Then
                        nkfm = Math.Max(nkfm, Math.Abs(e) / fEu(k))
                        g.Row = fRow(k) : g.Col = 4
                        g.Text = Format(Stress(k, e) * If(.CheckBox1.Checked, -1, 1), "0.0")
                    Else
                        eMax = Math.Max(eMax, -e)
                        eMin = Math.Min(eMin, -e)
                    End If
                Next k
                nkfn = eMax / If(eMin > 0, 0.0035 - 0.0015 * eMin / eMax, 0.0035)
                ' A concrete rectangle without bars: the shear check of 7.1.4 takes the place of the bars' factor.
                If nb = 0 And .Check2.Checked And shape = 1 Then nkfm = Math.Max(Math.Abs(Val(.TextBox1.Text)), Math.Abs(Val(.TextBox2.Text))) * 1000 / (0.5 * Rbt * b * h)
            End If
            .Text8.Text = Format(nkfn, "0.0##") & "; " & Format(nkfm, "0.0##")
            .Label17.Visible = True
            .Text8.Visible = True
        End With
    End Sub

    ''' <summary>The determinant of K with column col replaced by r (col = -1: K itself).</summary>
    Private Function Det3(ByVal K(,) As Double, ByVal col As Integer, ByVal r() As Double) As Double
        Dim m(2, 2) As Double
        Dim i, j As Integer
        For i = 0 To 2
            For j = 0 To 2
                m(i, j) = If(j = col, r(i), K(i, j))
            Next j
        Next i
        Return m(0, 0) * (m(1, 1) * m(2, 2) - m(1, 2) * m(2, 1)) - m(0, 1) * (m(1, 0) * m(2, 2) - m(1, 2) * m(2, 0)) + m(0, 2) * (m(1, 0) * m(2, 1) - m(1, 1) * m(2, 0))
    End Function
End Module
