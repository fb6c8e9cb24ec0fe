' Stand-in for the control arrays of the VB6 compatibility library (Microsoft.VisualBasic.Compatibility),
' which cannot be had here: controls kept by their Short index, as the designer sets them.
Namespace Global.Microsoft.VisualBasic.Compatibility.VB6

    Public Class BaseControlArray(Of T As Control)
        Private ReadOnly items As New Dictionary(Of Short, T)

        Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As Short) As T
            Get
                Return items(Index)
            End Get
        End Property

        Public Sub SetIndex(ByVal o As T, ByVal Index As Short)
            items(Index) = o
        End Sub
    End Class

    Public Class LabelArray
        Inherits BaseControlArray(Of Label)

        Public Sub New(ByVal Container As System.ComponentModel.IContainer)
            MyBase.New(Container)
        End Sub
    End Class

    Public Class TextBoxArray
        Inherits BaseControlArray(Of TextBox)

        Public Sub New(ByVal Container As System.ComponentModel.IContainer)
            MyBase.New(Container)
        End Sub
    End Class

End Namespace
