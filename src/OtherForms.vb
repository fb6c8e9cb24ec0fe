''' <summary>The form whose TextBox1 the Text9 parser sets to "123" after it writes a single set's result.</summary>
Friend Class Form5
    Inherits System.Windows.Forms.Form
    Public WithEvents TextBox1 As New System.Windows.Forms.TextBox

    Public Sub New()
        Me.Controls.Add(Me.TextBox1)
    End Sub
End Class

''' <summary>A plain form that the parser closes before ending the program.</summary>
Friend Class prodav
    Inherits System.Windows.Forms.Form
End Class

''' <summary>
''' Materials: Text1(5) and Text1(6) are Rs and Rsc, MPa, of the steel for bars that Command4
''' places; m(1)..m(16) are the concrete classes, the checked one is used.
''' </summary>
Friend Class balka
    Inherits System.Windows.Forms.Form
    Public Text1 As New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Nothing)
    Public m(16) As System.Windows.Forms.ToolStripMenuItem

    Public Sub New()
        Dim MenuStrip1 As New System.Windows.Forms.MenuStrip
        Dim Concrete As New System.Windows.Forms.ToolStripMenuItem("Бетон")
        Dim Classes() As String = {"B10", "B12.5", "B15", "B20", "B25", "B30", "B35", "B40", "B45", "B50", "B55", "B60", "B70", "B80", "B90", "B100"}
        Dim i As Short
        For i = 1 To 16
            Me.m(i) = New System.Windows.Forms.ToolStripMenuItem(Classes(i - 1))
            Me.m(i).CheckOnClick = True
            Concrete.DropDownItems.Add(Me.m(i))
        Next i
        Me.m(5).Checked = True
        MenuStrip1.Items.Add(Concrete)
        For i = 5 To 6
            Dim Caption As New System.Windows.Forms.Label
            Caption.Text = IIf(i = 5, "Rs, МПа", "Rsc, МПа")
            Caption.Location = New System.Drawing.Point(12, 40 + 30 * (i - 5))
            Me.Text1.SetIndex(New System.Windows.Forms.TextBox, i)
            Me.Text1(i).Location = New System.Drawing.Point(120, 40 + 30 * (i - 5))
            Me.Controls.Add(Caption)
            Me.Controls.Add(Me.Text1(i))
        Next i
        Me.Text1(5).Text = "435"
        Me.Text1(6).Text = "400"
        Me.Controls.Add(MenuStrip1)
        Me.MainMenuStrip = MenuStrip1
        Me.Text = "Материалы"
    End Sub
End Class
