''' <summary>
''' Document header helpers for the webshop links.
''' </summary>
Public Class cls_pt_t_bizonylatfej

    ''' <summary>
    ''' Document types by their pt_x_bizonylattipus id. The number given as text (CType(.., String))
    ''' is what pt.Nev2Biztip turns back into the type id.
    ''' </summary>
    Public Enum te
        szamla = pt.Biztip.Szamla
    End Enum
End Class
