''' <summary>
''' Builds barcode images from text, choosing EAN-13, EAN-8 or automatic Code 128 when EzSzam
''' accepts the text, and Code 128 B otherwise. It also fills a label form's print list from item
''' ids with per-item label counts, then shows that form.
''' </summary>
Module pt_vonalkod
    Function Bc2Code128x(cBC As String, nSzelessegPx%, nMagassagPx%, Optional lForce128B As Boolean = False, Optional lHumanReadable As Boolean = True) As Image
        On Error GoTo L0
        Dim cg_BarCode As New vonalkod.Barcode
        ' lForce128B overrides the type choice, so "12345678" gives EAN-8 normally but Code 128 B
        ' when forced.
        If EzSzam(cBC, 50) And Not lForce128B Then
            'Numerikus vonalkódot csak 13 vagy 8 hosszúra...
            If cBC.Length = 13 Then
                cg_BarCode.Encode(vonalkod.TYPE.EAN13, cBC, nSzelessegPx, nMagassagPx)
            Else
                If cBC.Length = 8 Then
                    cg_BarCode.Encode(vonalkod.TYPE.EAN8, cBC, nSzelessegPx, nMagassagPx)
                Else
                    cg_BarCode.Encode(vonalkod.TYPE.CODE128_AUTO, cBC, nSzelessegPx, nMagassagPx)
                End If
            End If
        Else
            cg_BarCode.Encode(vonalkod.TYPE.CODE128_B, cBC, nSzelessegPx, nMagassagPx)
        End If
        Return cg_BarCode.EncodedImage
' Any error in the encoding steps jumps here, so the user sees a message and the caller receives
' Nothing instead of an image.
L0:
        HibaUz("Vonalkód generálása nem sikerült. Lehetséges, hogy a vonalkód túl sok karaktert tartalmaz a címke méretéhez képest.", Err.GetException(), False, True, False, "")
        Return Nothing
    End Function

    Sub TermekCimkenyomtatas2018(aPt_t_tetel_id%(), Optional aCimkekSzama%() = Nothing)
        Dim fn_Tpt As New frm_x_TermekCimkeNyomtato_Adatlap
        ReDim fn_Tpt.aNyomtatandoCimkeAdatok(UBound(aPt_t_tetel_id))
        For i% = 0 To UBound(aPt_t_tetel_id)
            fn_Tpt.aNyomtatandoCimkeAdatok(i).nPt_t_tetel_id = aPt_t_tetel_id(i)
            ' When aCimkekSzama is given, it is indexed by the same i, so it must be at least as
            ' long as the id array.
            If Not IsNothing(aCimkekSzama) Then
                fn_Tpt.aNyomtatandoCimkeAdatok(i).nCimkekSzama = aCimkekSzama(i)
            Else
                fn_Tpt.aNyomtatandoCimkeAdatok(i).nCimkekSzama = 1
            End If
        Next
        ShowForm(fn_Tpt, Nothing, Nothing, Nothing, True, True)
    End Sub
End Module
