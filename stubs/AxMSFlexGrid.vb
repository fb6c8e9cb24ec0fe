' Stand-in for the MSFlexGrid ActiveX control (AxMSFlexGridLib.AxMSFlexGrid), which cannot be had
' here: a DataGridView addressed as the form's code addresses the grid. Rows counts header row 0,
' Row and Col pick the current cell, and Text is that cell's text (the header on row 0).
Namespace Global.AxMSFlexGridLib

    Public Class AxMSFlexGrid
        Inherits DataGridView

        Public Property Row As Integer
        Public Property Col As Integer

        Public Sub New()
            AllowUserToAddRows = False
            RowHeadersVisible = False
        End Sub

        ''' <summary>One column for each "|"-separated header.</summary>
        Public WriteOnly Property FormatString As String
            Set(ByVal value As String)
                Columns.Clear()
                For Each header As String In value.Split("|"c)
                    Columns.Add("c" & Columns.Count, header)
                Next
            End Set
        End Property

        ''' <summary>Setting n keeps the rows under n and adds blank ones up to n.</summary>
        Public Shadows Property Rows As Integer
            Get
                Return MyBase.Rows.Count + 1
            End Get
            Set(ByVal value As Integer)
                Do While MyBase.Rows.Count > value - 1
                    MyBase.Rows.RemoveAt(MyBase.Rows.Count - 1)
                Loop
                If MyBase.Rows.Count < value - 1 Then MyBase.Rows.Add(value - 1 - MyBase.Rows.Count)
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                If Row = 0 Then Return Columns(Col).HeaderText
                Return CStr(MyBase.Rows(Row - 1).Cells(Col).Value)
            End Get
            Set(ByVal value As String)
                If Row = 0 Then Columns(Col).HeaderText = value Else MyBase.Rows(Row - 1).Cells(Col).Value = value
            End Set
        End Property

        ''' <summary>The last row is the spare row: once the user types a bar into it, a new spare row follows.</summary>
        Protected Overrides Sub OnCellEndEdit(ByVal e As DataGridViewCellEventArgs)
            MyBase.OnCellEndEdit(e)
            If e.RowIndex = MyBase.Rows.Count - 1 And CStr(MyBase.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) <> "" Then MyBase.Rows.Add()
        End Sub
    End Class

End Namespace
