''' <summary>
''' Defines Atalakit, whose body is empty, so calling it does nothing.
''' </summary>
Module pt_ugyfeltorzs_kapcsolattarto_atalakitas_munkafile
    Public Sub Atalakit()

    End Sub
End Module
