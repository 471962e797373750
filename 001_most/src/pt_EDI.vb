''' <summary>
''' EDI (Ediport) segédfüggvények.
''' </summary>
Module pt_EDI

    ''' <summary>
    ''' True, ha a GLN kód az Alza partneré: az ezzel az EDI kóddal nyilvántartott ügyfél neve Alza.
    ''' </summary>
    Public Function GlnKodAlza(cGln As String) As Boolean
        If Strim(cGln) = "" Then Return False
        Dim dt As DataTable = SQL.Sql2DataTableP("SELECT [Számlázási név] FROM pt_t_ugyfel WHERE [EDI kód]=? LIMIT 1", {Strim(cGln)}, True)
        If dt.Rows.Count = 0 Then Return False
        Return UA(dt.Rows(0)(0)).StartsWith("ALZA")
    End Function

End Module
