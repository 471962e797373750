Module pt_UzenoFalFuggvenyek

    ''' <summary>
    ''' Olyan hívások eredménye, amelyeket ha az üzenőfal kezdeményez, akkor egyes funkciókhoz az ablakot be kell zárni. Pl: NAV Online számla beállítás
    ''' </summary>
    Public lAkcioEredmeny As Boolean = False

    Private Sub UzenoFalBezarasa()
        '*****************************************************
        ' Ha van üzenőfal, akkor azt bezárom.
        For Each c As Object In Application.OpenForms
            If TypeOf c Is frm_UzenoFal Then c.Close() : Exit For

        Next
        '*****************************************************
    End Sub

    Public Sub NavOnlineSzamlaBeallitasa()

        UzenoFalBezarasa()

        frm_Main_ref.ÁFAKulcsokToolStripMenuItem.PerformClick()


    End Sub
End Module
