' Rebuilds the history of per-movement unit prices in pt_raktar_tetel_atlagar for one warehouse by
' replaying its items' stock movements in time order. It also offers a lookup of the price
' recorded for an inter-warehouse issue, and a helper that copies a receipt's customer onto
' matching outbound movements. When no item is given, the rebuild calls itself once per item, so
' each item runs in its own transaction. For a single item it deletes the warehouse's price rows
' and replays every non-temporary movement through a CsAtlagHistKeszlet instance whose bound
' methods track stock and prices. Inter-warehouse issues wait in queues until their receipt is
' read, and the work commits only if the replayed stock matches the stored stock.
Imports Microsoft.VisualBasic.ControlChars

Partial Module pt_raktar

    Partial Private Class CsAtlagHistory
        ''' <summary>
        ''' Id of the warehouse being rebuilt; the rebuild reads it from here for every query,
        ''' delete and final check.
        ''' </summary>
        Public nPt_t_raktar_id As Integer

        Public Sub New(ByVal nPt_t_raktar_id As Integer)
            Me.nPt_t_raktar_id = nPt_t_raktar_id
        End Sub
    End Class

    Partial Private Class CsAtlagHistKeszlet
        ''' <summary>
        ''' Back reference to the run's warehouse holder; it is set once in the constructor.
        ''' </summary>
        Public _tvCsAtlag_History As CsAtlagHistory
        ''' <summary>
        ''' Replayed stock quantity per "warehouse:item" key; the final check reads the chosen
        ''' warehouse's entry and treats a missing key as zero.
        ''' </summary>
        Public kKeszlet As Dictionary(Of String, Decimal)
        Public kCsusztatottNettoBeszerzesiAtlagarEredmenyRaktarToroloFeltoltesAdatbazisba As Dictionary(Of String, Decimal)
        Public kKihagyjuk As Dictionary(Of String, Boolean)
        Public kBeszerzesiMozgastetelAzonositokRaktarToroloJelzesTombhoz As Dictionary(Of String, List(Of Decimal))
        Public kBeszerzesiMozgastetelAzonositokRaktarToroloJelzesHozzaadashoz As Dictionary(Of String, Integer)
        ''' <summary>
        ''' Reset to zero before the replay and shown in the completion message as the number of
        ''' price records created.
        ''' </summary>
        Public nCsusztatottAtlagArRekordokSzama As Integer
        ''' <summary>
        ''' Builds the string key for kKeszlet, e.g. warehouse 3 and item 17 give "3:17".
        ''' </summary>
        Public RaktarKeszletKulcs As Func(Of Integer, Integer, String)
        ''' <summary>
        ''' Same "a:b" format as RaktarKeszletKulcs, but with the movement head id first, e.g. head
        ''' 812 and item 17 give "812:17".
        ''' </summary>
        Public MozgasfejTetelKulcs As Func(Of Integer, Integer, String)
        ''' <summary>
        ''' Assigned a delegate bound to the instance's own KeszletModositasa method before the
        ''' replay starts.
        ''' </summary>
        Public tKeszletModositas As Action(Of Integer, Integer, DateTime, Decimal, String)

        Public Sub New(ByVal _tvCsAtlag_History As CsAtlagHistory)
            Me._tvCsAtlag_History = _tvCsAtlag_History
        End Sub
    End Class

    ''' <summary>
    ''' Returns the newest price recorded for a given item, source warehouse and movement head, or
    ''' -1 when no transaction is open, any id is not positive, or no row exists. It must run inside
    ''' an open transaction because it queries through the transaction connection.
    ''' </summary>
    Public Function CsusztatottNettoBeszerzesiAtlagarRaktarkoziKiadasLekerdezese(ByVal nPt_raktar_mozgas_fej_id_forras As Integer,
                                                                                 ByVal nPt_t_tetel_id As Integer,
                                                                                 ByVal nPt_t_raktarak_id_forras As Integer) As Decimal

        If Not SQL.lTransactionActive Then Return -1
        ' All three ids must be positive; for example, head 0 or warehouse 0 gives -1 without
        ' touching the database.
        If Not (nPt_raktar_mozgas_fej_id_forras > 0 AndAlso nPt_t_tetel_id > 0) OrElse Not (nPt_t_raktarak_id_forras > 0) Then Return -1
        ' Sorting by movement line id and then record id, both descending, with LIMIT 1 picks the
        ' latest record when a head has several lines for the item.
        Dim dt = SQL.Sql2DataTableTranzakcioban("SELECT pt_raktar_tetel_atlagar.[Csúsztatott nettó beszerzési átlagár KV] FROM pt_raktar_tetel_atlagar JOIN pt_raktar_mozgas_tetel ON pt_raktar_mozgas_tetel.[id]=pt_raktar_tetel_atlagar.[pt_raktar_mozgas_tetel_id] WHERE pt_raktar_mozgas_tetel.[pt_raktar_mozgas_fej_id]=" & nPt_raktar_mozgas_fej_id_forras & " AND pt_raktar_tetel_atlagar.[pt_t_tetel_id]=" & nPt_t_tetel_id & " AND pt_raktar_tetel_atlagar.[pt_t_raktarak_id]=" & nPt_t_raktarak_id_forras & " ORDER BY pt_raktar_tetel_atlagar.[pt_raktar_mozgas_tetel_id] DESC,pt_raktar_tetel_atlagar.[id] DESC LIMIT 1")
        If dt.Rows.Count <> 1 Then Return -1
        Return CDec(dt.Rows(0)("Csúsztatott nettó beszerzési átlagár KV"))

    End Function

    ''' <summary>
    ''' Rebuild entry point; with item 0 it processes every item of the warehouse, otherwise only
    ''' that item, and it returns False on any validation, transaction or replay failure.
    ''' lUzenetMegjelenjen controls both the info boxes and the error report.
    ''' </summary>
    Public Function CsusztatottNettoBeszerzesiAtlagarKezdoertekFeltoltese(ByVal nPt_t_raktar_id As Integer,
                                                                          Optional ByVal nPt_t_tetel_id As Integer = 0,
                                                                          Optional ByVal lUzenetMegjelenjen As Boolean = True) As Boolean

        Dim _tvCsAtlag_History As New CsAtlagHistory(nPt_t_raktar_id)
        Dim _tvCsAtlag_Hist_Keszlet As CsAtlagHistKeszlet
        ' Set only after this call opens its own transaction, so the Catch block rolls back only a
        ' transaction it started.
        Dim lTranzakcio As Boolean = False

        Try
            _tvCsAtlag_Hist_Keszlet = New CsAtlagHistKeszlet(_tvCsAtlag_History)
            If _tvCsAtlag_Hist_Keszlet._tvCsAtlag_History.nPt_t_raktar_id <= 0 Then
                pt_MsgBox.MsgBox("Nincs érvényes raktár kiválasztva.", MsgBoxStyle.Exclamation, "Átlagár újraszámítása")
                Return False
            End If

            If nPt_t_tetel_id < 0 Then
                pt_MsgBox.MsgBox("A megadott tételazonosító érvénytelen.", MsgBoxStyle.Exclamation, "Átlagár újraszámítása")
                Return False
            End If

            ' Refuses to start inside a caller's transaction, because the single-item path opens
            ' and commits its own.
            If SQL.lTransactionActive Then
                pt_MsgBox.MsgBox("Az átlagárak újraszámítása nem indítható el, mert másik adatbázis-tranzakció van folyamatban.", MsgBoxStyle.Exclamation, "Átlagár újraszámítása")
                Return False
            End If

            Dim dtRaktar = SQL.Sql2DataTable("SELECT [id] FROM pt_t_raktarak WHERE [id]=" & _tvCsAtlag_Hist_Keszlet._tvCsAtlag_History.nPt_t_raktar_id & " LIMIT 1", False, Nothing)
            If dtRaktar.Rows.Count <> 1 Then
                pt_MsgBox.MsgBox("A megadott raktár nem található.", MsgBoxStyle.Exclamation, "Átlagár újraszámítása")
                Return False
            End If

            ' The company's bookkeeping currency is required; it becomes the fallback currency for
            ' movement heads that have none.
            Dim strKvPenznem As String = Strim(drPt_t_cegadatok("Könyvvezetés pénznem"), "", False)
            If strKvPenznem = "" Then
                pt_MsgBox.MsgBox("A könyvvezetés pénzneme nincs beállítva.", MsgBoxStyle.Exclamation, "Átlagár újraszámítása")
                Return False
            End If

            If nPt_t_tetel_id = 0 Then
                ' Lists every positive item id that appears in a non-temporary movement touching
                ' the warehouse as base, partner or direct target warehouse, or that has a stock
                ' row there; UNION together with DISTINCT removes duplicates.
                Dim _dtHistTermekek = SQL.Sql2DataTable("SELECT DISTINCT [pt_t_tetel_id] FROM (SELECT pt_raktar_mozgas_tetel.[pt_t_tetel_id] FROM pt_raktar_mozgas_tetel JOIN pt_raktar_mozgas_fej ON pt_raktar_mozgas_fej.[id]=pt_raktar_mozgas_tetel.[pt_raktar_mozgas_fej_id] WHERE COALESCE(pt_raktar_mozgas_fej.[tmp],FALSE)=FALSE AND (pt_raktar_mozgas_fej.[Alap pt_t_raktarak_id]=" & _tvCsAtlag_Hist_Keszlet._tvCsAtlag_History.nPt_t_raktar_id & " OR pt_raktar_mozgas_fej.[Partner pt_t_raktarak_id]=" & _tvCsAtlag_Hist_Keszlet._tvCsAtlag_History.nPt_t_raktar_id & " OR pt_raktar_mozgas_fej.[Bizonylat nélküli alap pt_t_raktarak_id]=" & _tvCsAtlag_Hist_Keszlet._tvCsAtlag_History.nPt_t_raktar_id & ") UNION SELECT pt_raktar_keszlet.[pt_t_tetel_id] FROM pt_raktar_keszlet WHERE pt_raktar_keszlet.[pt_t_raktarak_id]=" & _tvCsAtlag_Hist_Keszlet._tvCsAtlag_History.nPt_t_raktar_id & " ) AS tetelek WHERE [pt_t_tetel_id]>0 ORDER BY [pt_t_tetel_id]", False, Nothing)
                If _dtHistTermekek.Rows.Count = 0 Then
                    If lUzenetMegjelenjen Then pt_MsgBox.MsgBox("A kiválasztott raktárhoz nem található feldolgozható készletmozgás.", MsgBoxStyle.Information, "Átlagár újraszámítása")
                    Return True
                End If

                ' A single item is handed straight to the single-item path, which shows its own
                ' detailed result message instead of the summary.
                If _dtHistTermekek.Rows.Count = 1 Then Return CsusztatottNettoBeszerzesiAtlagarKezdoertekFeltoltese(_tvCsAtlag_Hist_Keszlet._tvCsAtlag_History.nPt_t_raktar_id, CInt(_dtHistTermekek.Rows(0)("pt_t_tetel_id")), lUzenetMegjelenjen)

                Dim nFeldolgozottTermekSzam As Integer = 0
                Dim nKihagyottTermekSzam As Integer = 0
                Dim lsKihagyottTetelIdk As New List(Of Integer)
                For Each _drHistTermek As DataRow In _dtHistTermekek.Rows
                    ' Despite its name, this holds the item id passed to the per-item call.
                    Dim nKihagyasJelzes As Integer = CInt(_drHistTermek("pt_t_tetel_id"))
                    ' Each item runs in its own transaction with messages switched off, so a
                    ' failure of one item does not stop the others; the Boolean result only feeds
                    ' the counters.
                    If CsusztatottNettoBeszerzesiAtlagarKezdoertekFeltoltese(_tvCsAtlag_Hist_Keszlet._tvCsAtlag_History.nPt_t_raktar_id, nKihagyasJelzes, False) Then
                        nFeldolgozottTermekSzam += 1
                    Else
                        nKihagyottTermekSzam += 1
                        ' Only the first 50 skipped ids are kept for the message; the rest are
                        ' only counted.
                        If lsKihagyottTetelIdk.Count < 50 Then lsKihagyottTetelIdk.Add(nKihagyasJelzes)
                    End If
                Next

                If lUzenetMegjelenjen Then
                    Dim strHistInfo As String = "A csúsztatott nettó beszerzési átlagárak történeti újraszámítása befejeződött." & CrLf & CrLf &
                        "Sikeresen feldolgozott tételek száma: " & nFeldolgozottTermekSzam & CrLf &
                        "Kihagyott tételek száma: " & nKihagyottTermekSzam
                    If nKihagyottTermekSzam > 0 Then
                        strHistInfo &= CrLf & "Kihagyott tétel ID-k (legfeljebb az első " & 50 & "): " & String.Join(", ", lsKihagyottTetelIdk)
                        ' Reports how many skipped ids were not listed, e.g. 73 skipped with 50
                        ' listed adds a line saying 23 more.
                        If nKihagyottTermekSzam > lsKihagyottTetelIdk.Count Then strHistInfo &= CrLf & "További ki nem írt tétel ID-k száma: " & nKihagyottTermekSzam - lsKihagyottTetelIdk.Count
                    End If
                    pt_MsgBox.MsgBox(strHistInfo, MsgBoxStyle.Information, "Átlagár újraszámítása")
                End If

                ' The summary run reports success even when some items were skipped; the counts
                ' appear only in the message.
                Return True
            End If

            ' From here on the work for a single item runs in one transaction, so the delete and
            ' everything the replay writes are committed or rolled back together.
            If Not SQL.BeginTransaction("Csúsztatott nettó beszerzési átlagárak történeti újraszámítása.", IsolationLevel.ReadCommitted, Nothing) Then Return False
            lTranzakcio = True
            ' The share lock keeps other sessions from changing stock rows while they are read for
            ' the final comparison.
            If Not SQL.Add2Transaction("LOCK TABLE pt_raktar_keszlet IN SHARE MODE", -1, -1, False, "id") Then Return False
            ' Locks the price table for writing before its rows for this warehouse are deleted and
            ' rebuilt.
            If Not SQL.Add2Transaction("LOCK TABLE pt_raktar_tetel_atlagar IN SHARE ROW EXCLUSIVE MODE", -1, -1, False, "id") Then Return False
            If Not SQL.Add2Transaction("DELETE FROM pt_raktar_tetel_atlagar WHERE [pt_t_raktarak_id]=" & _tvCsAtlag_Hist_Keszlet._tvCsAtlag_History.nPt_t_raktar_id & " " &
                                       If(nPt_t_tetel_id > 0, "AND [pt_t_tetel_id]=" & nPt_t_tetel_id & " ", ""), -1, -1, False, "id") Then Return False

            ' Same item list as the summary query, narrowed to the requested item in both halves
            ' of the UNION, and read inside the transaction after the locks are taken.
            Dim dtHistMozgasTermekek = SQL.Sql2DataTableTranzakcioban("SELECT DISTINCT [pt_t_tetel_id] FROM (SELECT pt_raktar_mozgas_tetel.[pt_t_tetel_id] FROM pt_raktar_mozgas_tetel JOIN pt_raktar_mozgas_fej ON pt_raktar_mozgas_fej.[id]=pt_raktar_mozgas_tetel.[pt_raktar_mozgas_fej_id] WHERE COALESCE(pt_raktar_mozgas_fej.[tmp],FALSE)=FALSE AND (pt_raktar_mozgas_fej.[Alap pt_t_raktarak_id]=" & _tvCsAtlag_Hist_Keszlet._tvCsAtlag_History.nPt_t_raktar_id & " OR pt_raktar_mozgas_fej.[Partner pt_t_raktarak_id]=" & _tvCsAtlag_Hist_Keszlet._tvCsAtlag_History.nPt_t_raktar_id & " OR pt_raktar_mozgas_fej.[Bizonylat nélküli alap pt_t_raktarak_id]=" & _tvCsAtlag_Hist_Keszlet._tvCsAtlag_History.nPt_t_raktar_id & ") " &
                                     If(nPt_t_tetel_id > 0, "AND pt_raktar_mozgas_tetel.[pt_t_tetel_id]=" & nPt_t_tetel_id & " ", "") &
                                     "UNION SELECT pt_raktar_keszlet.[pt_t_tetel_id] FROM pt_raktar_keszlet WHERE pt_raktar_keszlet.[pt_t_raktarak_id]=" & _tvCsAtlag_Hist_Keszlet._tvCsAtlag_History.nPt_t_raktar_id & " " &
                                     If(nPt_t_tetel_id > 0, "AND pt_raktar_keszlet.[pt_t_tetel_id]=" & nPt_t_tetel_id & " ", "") &
                                     ") AS tetelek ORDER BY [pt_t_tetel_id]")

            If dtHistMozgasTermekek.Rows.Count = 0 Then
                ' Nothing to replay; the transaction holding only the delete is committed and the
                ' flag cleared so Catch will not roll it back.
                If Not SQL.EndTransaction() Then Return False
                lTranzakcio = False
                If lUzenetMegjelenjen Then pt_MsgBox.MsgBox("A kiválasztott raktárhoz nem található feldolgozható készletmozgás.", MsgBoxStyle.Information, "Átlagár újraszámítása")
                Return True
            End If

            ' Builds a comma-separated id list, e.g. "17,42", used in the IN clauses of the
            ' movement and stock queries.
            Dim strMozgasadatForras As String = ""
            For Each _drHistMozgasTermek As DataRow In dtHistMozgasTermekek.Rows
                If strMozgasadatForras <> "" Then strMozgasadatForras &= ","
                strMozgasadatForras &= CInt(_drHistMozgasTermek("pt_t_tetel_id"))
            Next

            ' Reads every non-temporary movement line of the listed items in all warehouses, not
            ' only the chosen one, so inter-warehouse issues from other warehouses are queued
            ' before their receipts here. Rows are ordered by record time (falling back to the
            ' issue date), then head id, then line id, which sets the replay order.
            Dim dtHistMozgasok As DataTable = SQL.Sql2DataTableTranzakcioban("SELECT pt_raktar_mozgas_fej.[id] AS [Mozgásfej ID],pt_raktar_mozgas_tetel.[id] AS [Mozgástétel ID],pt_raktar_mozgas_tetel.[pt_t_tetel_id],COALESCE(pt_raktar_mozgas_fej.[Rögzítés időpontja],CAST(pt_raktar_mozgas_fej.[Kelt] AS TIMESTAMP)) AS [Mozgás időpontja],pt_raktar_mozgas_fej.[Irány],COALESCE(pt_raktar_mozgas_fej.[Alap pt_t_raktarak_id],0) AS [Alap raktár ID],COALESCE(pt_raktar_mozgas_fej.[Partner pt_t_raktarak_id],0) AS [Partner raktár ID],COALESCE(pt_raktar_mozgas_fej.[Bizonylat nélküli alap pt_t_raktarak_id],0) AS [Azonnali célraktár ID],COALESCE(pt_raktar_mozgas_fej.[Érvénytelenített pt_raktar_mozgas_fej_id],0) AS [Érvénytelenített mozgásfej ID],COALESCE(pt_raktar_mozgas_fej.[Árfolyam],1) AS [Árfolyam],pt_raktar_mozgas_fej.[Pénznem KV],COALESCE(pt_raktar_mozgas_tetel.[Mennyiség],0) AS [Mennyiség],COALESCE(pt_raktar_mozgas_tetel.[Tétel nettó egységár],0) AS [Tétel nettó egységár],COALESCE(pt_raktar_mozgas_tetel.[pt_x_raktar_mozgas_muvelet_tipusa_id],0) AS [Művelettípus] FROM pt_raktar_mozgas_tetel JOIN pt_raktar_mozgas_fej ON pt_raktar_mozgas_fej.[id]=pt_raktar_mozgas_tetel.[pt_raktar_mozgas_fej_id] WHERE pt_raktar_mozgas_tetel.[pt_t_tetel_id] IN (" & strMozgasadatForras & ") AND COALESCE(pt_raktar_mozgas_fej.[tmp],FALSE)=FALSE ORDER BY COALESCE(pt_raktar_mozgas_fej.[Rögzítés időpontja],CAST(pt_raktar_mozgas_fej.[Kelt] AS TIMESTAMP)),pt_raktar_mozgas_fej.[id],pt_raktar_mozgas_tetel.[id]")

            _tvCsAtlag_Hist_Keszlet.kKeszlet = New Dictionary(Of String, Decimal)
            _tvCsAtlag_Hist_Keszlet.kCsusztatottNettoBeszerzesiAtlagarEredmenyRaktarToroloFeltoltesAdatbazisba = New Dictionary(Of String, Decimal)
            _tvCsAtlag_Hist_Keszlet.kKihagyjuk = New Dictionary(Of String, Boolean)
            _tvCsAtlag_Hist_Keszlet.kBeszerzesiMozgastetelAzonositokRaktarToroloJelzesTombhoz = New Dictionary(Of String, List(Of Decimal))
            _tvCsAtlag_Hist_Keszlet.kBeszerzesiMozgastetelAzonositokRaktarToroloJelzesHozzaadashoz = New Dictionary(Of String, Integer)

            ' Holds, per "source:target:item" key, the inter-warehouse issues not yet matched by a
            ' receipt, in the order they were read; each entry is {head id, absolute quantity,
            ' unit price}.
            Dim kVarakozoRaktarkoziKiadasSorok As New Dictionary(Of String, Queue(Of Decimal()))
            _tvCsAtlag_Hist_Keszlet.nCsusztatottAtlagArRekordokSzama = 0

            ' The key functions are stored on the state object so its bound methods and the final
            ' check build identical keys.
            _tvCsAtlag_Hist_Keszlet.RaktarKeszletKulcs = Function(nRaktarId As Integer, nTetelId As Integer) nRaktarId & ":" & nTetelId
            _tvCsAtlag_Hist_Keszlet.MozgasfejTetelKulcs = Function(nMozgasFejId As Integer, nTetelId As Integer) nMozgasFejId & ":" & nTetelId
            Dim kRaktarkoziKiadasVarakozoSorKulcs As Func(Of Integer, Integer, Integer, String) = Function(nForrasRaktarId As Integer, nCelRaktarId As Integer, nTetelId As Integer) nForrasRaktarId & ":" & nCelRaktarId & ":" & nTetelId

            ' These delegates are bound to the one state instance, so every call during the replay
            ' reads and updates the same dictionaries.
            Dim fnAtlagar As Func(Of Integer, Integer, Decimal) = AddressOf _tvCsAtlag_Hist_Keszlet.AktualisAtlagar
            Dim tMozgasfejAtlagarRogzitese As Action(Of Integer, Integer, Decimal) = AddressOf _tvCsAtlag_Hist_Keszlet.MozgasfejAtlagarRogzitese
            Dim fnMozgasfejAtlagar As Func(Of Integer, Integer, Decimal) = AddressOf _tvCsAtlag_Hist_Keszlet.MozgasfejAtlagar
            _tvCsAtlag_Hist_Keszlet.tKeszletModositas = New Action(Of Integer, Integer, DateTime, Decimal, String)(AddressOf _tvCsAtlag_Hist_Keszlet.KeszletModositasa)
            Dim tKeszletModositasAtlagarba As Action(Of Integer, Integer, Decimal, Decimal, Integer, DateTime, String) = AddressOf _tvCsAtlag_Hist_Keszlet.KeszletModositasaAtlagarba

            Dim nPt_raktar_mozgas_fej_id As Integer
            Dim nPt_raktar_mozgas_tetel_id As Integer
            Dim nHistTetelId As Integer
            Dim dtPt_raktar_mozgas As DateTime
            Dim nIrany As Integer
            Dim nAlapRaktarId As Integer
            Dim nCeloRaktarId As Integer
            Dim nAzonnaliCelRaktarId As Integer
            Dim nErvenytelenitettMozgasfejId As Integer
            Dim nMennyiseg As Decimal
            Dim nUjraSzamitottTetelNettoBeszerzesiEgysegar As Decimal

            ' Each row is processed in query order, and the prices each row uses depend on the
            ' stock and prices built up by the rows before it.
            For Each _drHistMozgas As DataRow In dtHistMozgasok.Rows
                Dim nMuveletTipus As Integer = CInt(_drHistMozgas("Művelettípus"))
                ' Any movement with a nonzero operation type aborts the whole run; the exception
                ' reaches Catch, which rolls back the delete.
                If nMuveletTipus <> 0 Then Throw New Exception("A történeti újraszámítás jelenleg nem kezeli a szétbontási vagy összeállítási mozgásokat." & CrLf &
                                                               "Mozgástétel ID: " & _drHistMozgas("Mozgástétel ID"))

                nPt_raktar_mozgas_fej_id = CInt(_drHistMozgas("Mozgásfej ID"))
                nPt_raktar_mozgas_tetel_id = CInt(_drHistMozgas("Mozgástétel ID"))
                nHistTetelId = CInt(_drHistMozgas("pt_t_tetel_id"))
                dtPt_raktar_mozgas = CDate(_drHistMozgas("Mozgás időpontja"))
                nIrany = CInt(_drHistMozgas("Irány"))
                nAlapRaktarId = CInt(_drHistMozgas("Alap raktár ID"))
                nCeloRaktarId = CInt(_drHistMozgas("Partner raktár ID"))
                nAzonnaliCelRaktarId = CInt(_drHistMozgas("Azonnali célraktár ID"))
                nErvenytelenitettMozgasfejId = CInt(_drHistMozgas("Érvénytelenített mozgásfej ID"))
                nMennyiseg = CDec(_drHistMozgas("Mennyiség"))

                ' A zero quantity changes neither stock nor price, so the row gets no price
                ' record.
                If nMennyiseg = 0 Then
                    Continue For
                End If

                ' Only directions 1 and -1 are accepted, because the direction is used as the sign
                ' of the stock change below.
                If nIrany <> 1 AndAlso nIrany <> -1 Then Throw New Exception("Ismeretlen raktármozgási irány: " & nIrany & CrLf &
                                                                             "Mozgástétel ID: " & nPt_raktar_mozgas_tetel_id)
                If nAlapRaktarId <= 0 Then Throw New Exception("A mozgáshoz nem tartozik érvényes raktár." & CrLf &
                                                               "Mozgástétel ID: " & nPt_raktar_mozgas_tetel_id)

                ' An empty head currency falls back to the bookkeeping currency read at the start.
                Dim strFejFeletiPenznem As String = Strim(_drHistMozgas("Pénznem KV"), "", False)
                If strFejFeletiPenznem = "" Then strFejFeletiPenznem = strKvPenznem

                ' Converts the document price with the head's exchange rate (1 when null), e.g. 10
                ' × 400 = 4000; only ordinary receipts use this value.
                Dim nBizonylatTetelEgysegarKonyvelesiPenznemben As Decimal = CDec(_drHistMozgas("Tétel nettó egységár")) * CDec(_drHistMozgas("Árfolyam"))
                ' Signed stock change, e.g. quantity 5 with direction -1 gives -5, while a
                ' negative quantity on an issue gives a positive change that marks a reversal.
                Dim nKeszletForgalom As Decimal = nMennyiseg * nIrany

                ' Inter-warehouse issue: the base warehouse gives stock to the partner warehouse.
                If nCeloRaktarId > 0 AndAlso nIrany = -1 Then

                    Dim nRaktarkoziKiadasNettoEgysegar As Decimal
                    ' A normal issue is priced at the source warehouse's current average; a
                    ' reversal (positive change) that points to an invalidated head reuses the
                    ' price recorded for that head.
                    If nKeszletForgalom < 0 Then
                        nRaktarkoziKiadasNettoEgysegar = fnAtlagar(nAlapRaktarId, nHistTetelId)
                    ElseIf nErvenytelenitettMozgasfejId > 0 Then
                        nRaktarkoziKiadasNettoEgysegar = fnMozgasfejAtlagar(nErvenytelenitettMozgasfejId, nHistTetelId)
                    Else
                        nRaktarkoziKiadasNettoEgysegar = fnAtlagar(nAlapRaktarId, nHistTetelId)
                    End If

                    ' The chosen price is stored under this head and item so later reversals of
                    ' this head can look it up.
                    tMozgasfejAtlagarRogzitese(nPt_raktar_mozgas_fej_id, nHistTetelId, nRaktarkoziKiadasNettoEgysegar)
                    tKeszletModositasAtlagarba(nAlapRaktarId,
                                               nHistTetelId,
                                               nKeszletForgalom,
                                               nRaktarkoziKiadasNettoEgysegar,
                                               nPt_raktar_mozgas_tetel_id,
                                               dtPt_raktar_mozgas,
                                               strFejFeletiPenznem)

                    ' With a direct target warehouse set, the goods arrive at once: the same
                    ' quantity is added there at the same price, and nothing is queued.
                    If nAzonnaliCelRaktarId > 0 Then
                        tKeszletModositasAtlagarba(nAzonnaliCelRaktarId,
                                                   nHistTetelId,
                                                   nKeszletForgalom * -1,
                                                   nRaktarkoziKiadasNettoEgysegar,
                                                   nPt_raktar_mozgas_tetel_id,
                                                   dtPt_raktar_mozgas,
                                                   strFejFeletiPenznem)
                    Else
                        ' Key order is source then target, e.g. 3 to 5 for item 17 gives "3:5:17";
                        ' the receipt side builds the same key with its partner first.
                        Dim kRaktarkoziKiadasVarakozoSorKulcs2 As String = kRaktarkoziKiadasVarakozoSorKulcs(nAlapRaktarId, nCeloRaktarId, nHistTetelId)

                        If nKeszletForgalom < 0 Then
                            If Not kVarakozoRaktarkoziKiadasSorok.ContainsKey(kRaktarkoziKiadasVarakozoSorKulcs2) Then kVarakozoRaktarkoziKiadasSorok.Add(kRaktarkoziKiadasVarakozoSorKulcs2, New Queue(Of Decimal()))
                            ' Parks the issue until a receipt with the same key and quantity
                            ' consumes it, e.g. {812, 5, 4000}.
                            kVarakozoRaktarkoziKiadasSorok.Item(kRaktarkoziKiadasVarakozoSorKulcs2).Enqueue({nPt_raktar_mozgas_fej_id, Math.Abs(nKeszletForgalom), nRaktarkoziKiadasNettoEgysegar})
                        ElseIf nErvenytelenitettMozgasfejId > 0 AndAlso kVarakozoRaktarkoziKiadasSorok.ContainsKey(kRaktarkoziKiadasVarakozoSorKulcs2) Then
                            Dim kTmpVarakozoRaktarkoziKiadasSorok As Queue(Of Decimal()) = kVarakozoRaktarkoziKiadasSorok.Item(kRaktarkoziKiadasVarakozoSorKulcs2)
                            Dim kUjVarakozoRaktarkoziKiadasSorok As Queue(Of Decimal()) = New Queue(Of Decimal())
                            Dim lErvenytelenitettKiadasTorolve As Boolean = False

                            ' Rebuilds the queue without the first entry whose head id matches,
                            ' keeping the order of all the others; later duplicates stay.
                            While kTmpVarakozoRaktarkoziKiadasSorok.Count > 0
                                Dim rKiadasAdat As Decimal() = kTmpVarakozoRaktarkoziKiadasSorok.Dequeue()
                                If Not lErvenytelenitettKiadasTorolve AndAlso Convert.ToInt32(rKiadasAdat(0)) = nErvenytelenitettMozgasfejId Then
                                    lErvenytelenitettKiadasTorolve = True
                                Else
                                    kUjVarakozoRaktarkoziKiadasSorok.Enqueue(rKiadasAdat)
                                End If
                            End While
                            kVarakozoRaktarkoziKiadasSorok.Item(kRaktarkoziKiadasVarakozoSorKulcs2) = kUjVarakozoRaktarkoziKiadasSorok

                        End If
                    End If

                ElseIf nCeloRaktarId > 0 AndAlso nIrany = 1 Then

                    Dim nForrasRaktarkoziKiadasNettoEGysegar As Decimal

                    ' A normal receipt must consume the oldest pending issue from the partner
                    ' warehouse; if none is waiting, the run aborts.
                    If nKeszletForgalom > 0 Then

                        Dim kRaktarkoziKiadasVarakozoSorKulcs2 As String = kRaktarkoziKiadasVarakozoSorKulcs(nCeloRaktarId, nAlapRaktarId, nHistTetelId)
                        If Not kVarakozoRaktarkoziKiadasSorok.ContainsKey(kRaktarkoziKiadasVarakozoSorKulcs2) OrElse kVarakozoRaktarkoziKiadasSorok.Item(kRaktarkoziKiadasVarakozoSorKulcs2).Count = 0 Then
                            Throw New Exception("A raktárközi bevételezéshez nem található korábbi forrásraktári kiadás." & CrLf &
                                                "Mozgástétel ID: " & nPt_raktar_mozgas_tetel_id)
                        End If

                        Dim kTmpVarakozoRaktarkoziKiadasSor As Decimal() = kVarakozoRaktarkoziKiadasSorok.Item(kRaktarkoziKiadasVarakozoSorKulcs2).Dequeue()
                        ' Quantities must agree within 0.00000001, e.g. an issue of 5 cannot be
                        ' received as 4.
                        If Math.Abs(kTmpVarakozoRaktarkoziKiadasSor(1) - nKeszletForgalom) > 0.00000001D Then
                            Throw New Exception("A raktárközi kiadás és bevételezés mennyisége eltér." & CrLf &
                                                "Mozgástétel ID: " & nPt_raktar_mozgas_tetel_id)
                        End If

                        ' The receipt takes over the price fixed when the source warehouse issued
                        ' the goods, e.g. 4000 from the queued entry.
                        nForrasRaktarkoziKiadasNettoEGysegar = kTmpVarakozoRaktarkoziKiadasSor(2)

                    ElseIf nErvenytelenitettMozgasfejId > 0 Then
                        ' A reversed receipt reuses the invalidated head's recorded price,
                        ' otherwise the receiving warehouse's current average.
                        nForrasRaktarkoziKiadasNettoEGysegar = fnMozgasfejAtlagar(nErvenytelenitettMozgasfejId, nHistTetelId)
                    Else
                        nForrasRaktarkoziKiadasNettoEGysegar = fnAtlagar(nAlapRaktarId, nHistTetelId)
                    End If

                    tMozgasfejAtlagarRogzitese(nPt_raktar_mozgas_fej_id, nHistTetelId, nForrasRaktarkoziKiadasNettoEGysegar)
                    tKeszletModositasAtlagarba(nAlapRaktarId,
                                               nHistTetelId,
                                               nKeszletForgalom,
                                               nForrasRaktarkoziKiadasNettoEGysegar,
                                               nPt_raktar_mozgas_tetel_id,
                                               dtPt_raktar_mozgas,
                                               strFejFeletiPenznem)

                Else

                    ' Ordinary movement: a reversal uses the invalidated head's price, a purchase
                    ' receipt uses the converted document price, and a negative-quantity issue
                    ' comes back at the current average.
                    If nKeszletForgalom > 0 Then
                        If nErvenytelenitettMozgasfejId > 0 Then
                            nUjraSzamitottTetelNettoBeszerzesiEgysegar = fnMozgasfejAtlagar(nErvenytelenitettMozgasfejId, nHistTetelId)
                        ElseIf nIrany = 1 Then
                            nUjraSzamitottTetelNettoBeszerzesiEgysegar = nBizonylatTetelEgysegarKonyvelesiPenznemben
                        Else
                            nUjraSzamitottTetelNettoBeszerzesiEgysegar = fnAtlagar(nAlapRaktarId, nHistTetelId)
                        End If
                    Else
                        ' Any stock decrease is valued at the current average of the base
                        ' warehouse.
                        nUjraSzamitottTetelNettoBeszerzesiEgysegar = fnAtlagar(nAlapRaktarId, nHistTetelId)
                    End If

                    tMozgasfejAtlagarRogzitese(nPt_raktar_mozgas_fej_id, nHistTetelId, nUjraSzamitottTetelNettoBeszerzesiEgysegar)
                    tKeszletModositasAtlagarba(nAlapRaktarId,
                                               nHistTetelId,
                                               nKeszletForgalom,
                                               nUjraSzamitottTetelNettoBeszerzesiEgysegar,
                                               nPt_raktar_mozgas_tetel_id,
                                               dtPt_raktar_mozgas,
                                               strFejFeletiPenznem)

                End If

            Next

            ' Összehasonlítom, hogy a számított készlet egyezik - e a jelenlegi készlettel?
            Dim dtJelenlegiKeszletAdatok As DataTable = SQL.Sql2DataTableTranzakcioban("SELECT [pt_t_tetel_id],SUM([Mennyiség]) AS [Mennyiség] FROM pt_raktar_keszlet WHERE [pt_t_raktarak_id]=" & _tvCsAtlag_Hist_Keszlet._tvCsAtlag_History.nPt_t_raktar_id & " AND [pt_t_tetel_id] IN (" & strMozgasadatForras & ") GROUP BY [pt_t_tetel_id]")
            ' Sums the stored quantities per item for the chosen warehouse; items with no stock
            ' rows are absent and count as zero below.
            Dim kJelenlegiKeszletek As New Dictionary(Of Integer, Decimal)
            For Each _drJelenlegiKeszletAdat As DataRow In dtJelenlegiKeszletAdatok.Rows
                kJelenlegiKeszletek.Add(CInt(_drJelenlegiKeszletAdat("pt_t_tetel_id")), CDec(_drJelenlegiKeszletAdat("Mennyiség")))
            Next
            ' Every listed item must end with replayed stock equal to stored stock within
            ' 0.00000001, e.g. replayed 12 against stored 10 aborts and rolls back.
            For Each _drHistMozgasTermek As DataRow In dtHistMozgasTermekek.Rows
                Dim nHistTermekId As Integer = CInt(_drHistMozgasTermek("pt_t_tetel_id"))
                Dim strHistKeszletKulcs As String = _tvCsAtlag_Hist_Keszlet.RaktarKeszletKulcs(_tvCsAtlag_Hist_Keszlet._tvCsAtlag_History.nPt_t_raktar_id, nHistTermekId)
                Dim nHistKeszletErtek As Decimal = 0
                Dim nJelenlegiKeszletErtek As Decimal = 0
                If _tvCsAtlag_Hist_Keszlet.kKeszlet.ContainsKey(strHistKeszletKulcs) Then nHistKeszletErtek = _tvCsAtlag_Hist_Keszlet.kKeszlet.Item(strHistKeszletKulcs)
                If kJelenlegiKeszletek.ContainsKey(nHistTermekId) Then nJelenlegiKeszletErtek = kJelenlegiKeszletek.Item(nHistTermekId)
                If Math.Abs(nHistKeszletErtek - nJelenlegiKeszletErtek) > 0.00000001D Then
                    Throw New Exception("A mozgásokból számított készlet nem egyezik a jelenlegi készlettel." & CrLf &
                                        "Tétel ID: " & nHistTermekId & CrLf &
                                        "Számított készlet: " & nHistKeszletErtek & CrLf &
                                        "Jelenlegi készlet: " & nJelenlegiKeszletErtek)
                End If
            Next

            ' Commits the delete and everything the replay wrote only after every item passes the
            ' stock check.
            If Not SQL.EndTransaction() Then Return False
            lTranzakcio = False
            If lUzenetMegjelenjen Then pt_MsgBox.MsgBox("A csúsztatott nettó beszerzési átlagárak történeti újraszámítása befejeződött." & CrLf & CrLf &
                                                        "Létrehozott átlagárrekordok száma: " & _tvCsAtlag_Hist_Keszlet.nCsusztatottAtlagArRekordokSzama, MsgBoxStyle.Information, "Átlagár újraszámítása")
            Return True

        Catch ex As Exception
            ' Rolls back only when this call began the transaction and it is still open, so a
            ' failure before BeginTransaction leaves other transactions alone.
            If lTranzakcio AndAlso SQL.lTransactionActive Then SQL.CancelTransaction()
            ' With messages off, as in the per-item calls of the summary loop, errors are silent
            ' and only the False result reports them.
            If lUzenetMegjelenjen Then HibaUz("A csúsztatott nettó beszerzési átlagárak történeti újraszámítása sikertelen.", ex, True, True, False, "")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Copies the customer id and name from a sales document onto outbound, non-temporary movement
    ''' heads whose note holds that document's receipt number; returns True only if at least one row
    ''' changed.
    ''' </summary>
    Public Function RaktarMozgasVevonekBeallitasaBizonylatAlapjan(ByVal nPt_m_bizonylat_fej_id As Integer) As Boolean

        ' The error handler is switched on only when Fejlesztes() returns False; otherwise runtime
        ' errors propagate to the caller.
        If Not Fejlesztes() Then On Error GoTo hiba

        Dim dt As DataTable = SQL.Sql2DataTable("SELECT [Nyugta sorszám],[pt_t_ugyfel_id],[Ügyfél neve] FROM pt_m_bizonylat_fej WHERE [id]=" & nPt_m_bizonylat_fej_id & " LIMIT 1", False, Nothing)
        If dt.Rows.Count <> 1 Then Return False

        Dim strNyugtaSorszam As String = Strim(dt.Rows(0)("Nyugta sorszám"), "", False)
        Dim nBizonylatUgyfelId As Integer = Sval(dt.Rows(0)("pt_t_ugyfel_id"))
        Dim strBizonylatUgyfelNeve As String = Strim(dt.Rows(0)("Ügyfél neve"), "", False)

        ' A document without a receipt number or with no positive customer id cannot be matched,
        ' so nothing is updated.
        If strNyugtaSorszam = "" Or nBizonylatUgyfelId <= 0 Then Return False

        ' Only heads with no partner yet (0) or already set to this customer are updated, so a
        ' second run changes the same rows again rather than overwriting a different customer.
        Dim nErintettRekordokSzama As Integer = SQL.Sql2Execute("UPDATE pt_raktar_mozgas_fej SET [Partner pt_t_ugyfel_id]=" & nBizonylatUgyfelId & ",[Partner ügyfél neve]='" & SqlT(strBizonylatUgyfelNeve, -1, -1) & "' WHERE [Bizonylat megjegyzés]='" & SqlT("Pénztárgépes nyugta sorszáma: " & strNyugtaSorszam, -1, -1) & "' AND [Irány]=-1 AND [tmp]=FALSE AND ([Partner pt_t_ugyfel_id]=0 OR [Partner pt_t_ugyfel_id]=" & nBizonylatUgyfelId & ")", False, -1, True, 60, -1, "", "id")
        Return nErintettRekordokSzama > 0

' Reached only through On Error; the normal path returns before this label.
hiba:
        HibaUz("A raktári mozgás vevőjének beállítása nem sikerült.", Err.GetException(), False, False, False, "")
        Return False

    End Function

End Module
