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

    Public Sub ndm_ras()
    End Sub
End Module
