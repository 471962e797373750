Partial Module pt_raktar

    ''' <summary>
    ''' A csúsztatott nettó beszerzési átlagár történeti újraszámításának futó állapota
    ''' (CsusztatottNettoBeszerzesiAtlagarKezdoertekFeltoltese): raktár:tétel kulcsonként a készlet és
    ''' az átlagár, mozgásfej:tétel kulcsonként a fejen rögzített ár(ak). A számítás ugyanaz, mint az
    ''' élő CsusztatottNettoBeszerzesiAtlagarFrissitese-ben.
    ''' </summary>
    Partial Private Class CsAtlagHistKeszlet

        ''' <summary>
        ''' A raktár:tétel aktuális átlagára; ha még nincs (nem volt értékelhető bevételezés), 0, és a
        ''' kulcs kihagyottnak jelölődik, így rá átlagár rekord nem íródik.
        ''' </summary>
        Public Function AktualisAtlagar(nRaktarId As Integer, nTetelId As Integer) As Decimal
            Dim cKulcs As String = RaktarKeszletKulcs(nRaktarId, nTetelId)
            If kCsusztatottNettoBeszerzesiAtlagarEredmenyRaktarToroloFeltoltesAdatbazisba.ContainsKey(cKulcs) Then
                Return kCsusztatottNettoBeszerzesiAtlagarEredmenyRaktarToroloFeltoltesAdatbazisba.Item(cKulcs)
            End If
            kKihagyjuk.Item(cKulcs) = True
            Return 0
        End Function

        ''' <summary>
        ''' A mozgásfejen a tételhez használt ár eltárolása (egy fejen több sor is lehet ugyanarra a tételre).
        ''' </summary>
        Public Sub MozgasfejAtlagarRogzitese(nMozgasFejId As Integer, nTetelId As Integer, nAr As Decimal)
            Dim cKulcs As String = MozgasfejTetelKulcs(nMozgasFejId, nTetelId)
            If Not kBeszerzesiMozgastetelAzonositokRaktarToroloJelzesTombhoz.ContainsKey(cKulcs) Then
                kBeszerzesiMozgastetelAzonositokRaktarToroloJelzesTombhoz.Add(cKulcs, New List(Of Decimal))
            End If
            kBeszerzesiMozgastetelAzonositokRaktarToroloJelzesTombhoz.Item(cKulcs).Add(nAr)
        End Sub

        ''' <summary>
        ''' Egy érvénytelenített mozgásfejen rögzített ár: a fej sorait sorrendben adja vissza (a már
        ''' felhasznált árak számát a ...Hozzaadashoz szótár tartja), az utolsó után az utolsót.
        ''' </summary>
        Public Function MozgasfejAtlagar(nMozgasFejId As Integer, nTetelId As Integer) As Decimal
            Dim cKulcs As String = MozgasfejTetelKulcs(nMozgasFejId, nTetelId)
            If Not kBeszerzesiMozgastetelAzonositokRaktarToroloJelzesTombhoz.ContainsKey(cKulcs) Then
                Throw New Exception("Az érvénytelenített raktármozgáshoz nem található rögzített átlagár." & vbCrLf &
                                    "Mozgásfej ID: " & nMozgasFejId & vbCrLf & "Tétel ID: " & nTetelId)
            End If
            Dim aArak As List(Of Decimal) = kBeszerzesiMozgastetelAzonositokRaktarToroloJelzesTombhoz.Item(cKulcs)
            Dim nFelhasznalt As Integer = 0
            kBeszerzesiMozgastetelAzonositokRaktarToroloJelzesHozzaadashoz.TryGetValue(cKulcs, nFelhasznalt)
            kBeszerzesiMozgastetelAzonositokRaktarToroloJelzesHozzaadashoz.Item(cKulcs) = nFelhasznalt + 1
            Return aArak(Math.Min(nFelhasznalt, aArak.Count - 1))
        End Function

        ''' <summary>
        ''' Csak a számított készletet módosítja (az átlagárat nem).
        ''' </summary>
        Public Sub KeszletModositasa(nRaktarId As Integer, nTetelId As Integer, dDatum As DateTime, nValtozas As Decimal, cPenznemKV As String)
            Dim cKulcs As String = RaktarKeszletKulcs(nRaktarId, nTetelId)
            Dim nKeszlet As Decimal = 0
            kKeszlet.TryGetValue(cKulcs, nKeszlet)
            kKeszlet.Item(cKulcs) = nKeszlet + nValtozas
        End Sub

        ''' <summary>
        ''' Készletváltozás az átlagárral együtt. Bevételezéskor súlyozott átlag (6 db 100-on + 4 db
        ''' 130-on = 112); üres raktárba a bevételi ár lesz az átlag; negatív előző készletnél vagy
        ''' ismeretlen átlagnál nem számolható (kihagyjuk). Kiadás az átlagot nem változtatja. Az
        ''' újraszámított raktár mozgássoraihoz átlagár rekord kerül a nyitott tranzakcióba.
        ''' </summary>
        Public Sub KeszletModositasaAtlagarba(nRaktarId As Integer, nTetelId As Integer, nValtozas As Decimal, nEgysegar As Decimal,
                                              nPt_raktar_mozgas_tetel_id As Integer, dDatum As DateTime, cPenznemKV As String)
            Dim cKulcs As String = RaktarKeszletKulcs(nRaktarId, nTetelId)
            Dim nElottiKeszlet As Decimal = 0
            kKeszlet.TryGetValue(cKulcs, nElottiKeszlet)
            tKeszletModositas(nRaktarId, nTetelId, dDatum, nValtozas, cPenznemKV)
            Dim nKeszlet As Decimal = kKeszlet.Item(cKulcs)
            Dim kAtlag As Dictionary(Of String, Decimal) = kCsusztatottNettoBeszerzesiAtlagarEredmenyRaktarToroloFeltoltesAdatbazisba

            If nValtozas > 0 Then
                If nElottiKeszlet = 0 Then
                    kAtlag.Item(cKulcs) = Math.Round(nEgysegar, 8, MidpointRounding.AwayFromZero)
                    kKihagyjuk.Item(cKulcs) = False
                ElseIf nElottiKeszlet > 0 AndAlso kAtlag.ContainsKey(cKulcs) AndAlso Not (kKihagyjuk.ContainsKey(cKulcs) AndAlso kKihagyjuk.Item(cKulcs)) Then
                    kAtlag.Item(cKulcs) = Math.Round((nElottiKeszlet * kAtlag.Item(cKulcs) + nValtozas * nEgysegar) / nKeszlet, 8, MidpointRounding.AwayFromZero)
                Else
                    kKihagyjuk.Item(cKulcs) = True
                End If
            End If

            If nRaktarId <> _tvCsAtlag_History.nPt_t_raktar_id OrElse Not kAtlag.ContainsKey(cKulcs) Then Exit Sub
            If kKihagyjuk.ContainsKey(cKulcs) AndAlso kKihagyjuk.Item(cKulcs) Then Exit Sub
            SQL.Add2TransactionP("DELETE FROM pt_raktar_tetel_atlagar WHERE [pt_raktar_mozgas_tetel_id]=? AND [pt_t_raktarak_id]=?", {nPt_raktar_mozgas_tetel_id, nRaktarId}, -1, -1, False, "id")
            SQL.Add2TransactionP("INSERT INTO pt_raktar_tetel_atlagar SET [Dátum]=?,[pt_raktar_mozgas_tetel_id]=?,[pt_t_tetel_id]=?,[pt_t_raktarak_id]=?,[Csúsztatott nettó beszerzési átlagár KV]=?,[Pénznem KV]=?",
                                 {dDatum, nPt_raktar_mozgas_tetel_id, nTetelId, nRaktarId, kAtlag.Item(cKulcs), Strim(cPenznemKV)}, -1, -1, False, "id")
            nCsusztatottAtlagArRekordokSzama += 1
        End Sub

    End Class

End Module
