''' <summary>
''' Exports several tab-separated text files, each named with the export day as yyyyMMdd, into one
''' fixed folder: sales lines, order lines, inbound stock movements, current free stock and item
''' master data. The constructor creates the folder and loads the shared sales table dtTetel. The
''' sales export writes dtTetel directly, and the stock and item exports build their item id filter
''' from it, so those three files cover the same set of items. Each export writes a header line and
''' then one tab-joined line per row. It yields to the UI every 100 rows, steps the main form's
''' progress bar and then closes the file.
''' </summary>
Public Class cls_snxtn

    ''' <summary>
    ''' Every export writes under this folder, and the constructor creates it if it is absent.
    ''' </summary>
    Private cCelMappa As String = "P:\TMP\SINEXTON"
    ''' <summary>
    ''' Filled once in the constructor, so repeated exports from one instance reuse the same
    ''' snapshot rather than querying again.
    ''' </summary>
    Private dtTetel As DataTable

    Sub New()

        ' The folder must exist before any StreamWriter opens a file in it.
        If Not IO.Directory.Exists(cCelMappa) Then IO.Directory.CreateDirectory(cCelMappa)

        ' The unit price is derived as net value / quantity, e.g. 1500 / 3 = 500. The Mennyiség>0
        ' condition keeps the divisor nonzero. Because the LEFT JOINed view's Kelt appears in
        ' WHERE, sales lines with no matching movement drop out, since a NULL date fails the
        ' comparison. Rows come ordered by sale date.
        dtTetel = pt.SQL.Sql2DataTable("SELECT pt_v_m_bizonylat_tetel.[pt_t_tetel_id],pt_v_m_bizonylat_tetel.[Kelt],pt_v_m_bizonylat_tetel.[Mennyiség],pt_v_m_bizonylat_tetel.[Tétel nettó érték HUF] / pt_v_m_bizonylat_tetel.[Mennyiség] AS [Tétel nettó egységár HUF],pt_v_m_bizonylat_tetel.[Utolsó beszerzési nettó ár HUF] FROM pt_v_m_bizonylat_tetel LEFT JOIN pt_v_raktar_mozgas_tetel_utolso_mozgas_tetelenkent ON pt_v_raktar_mozgas_tetel_utolso_mozgas_tetelenkent.[pt_t_tetel_id]=pt_v_m_bizonylat_tetel.[pt_t_tetel_id] WHERE pt_v_m_bizonylat_tetel.[Kelt]>='" & pt.SQL.SqlDatum(Now.AddYears(-4), True, False) & "' AND pt_v_raktar_mozgas_tetel_utolso_mozgas_tetelenkent.[Kelt]>='" & pt.SQL.SqlDatum(Now.AddYears(-2), True, False) & "' AND pt_v_m_bizonylat_tetel.[Szolgáltatás]=FALSE AND pt_v_m_bizonylat_tetel.[Mennyiség]>0 AND pt_v_m_bizonylat_tetel.[Utolsó beszerzési nettó ár HUF]>0 ORDER BY pt_v_m_bizonylat_tetel.[Kelt]", False, Nothing)

    End Sub

    Sub Adatatadas_eladasi_adatok_1csv()

        ' The stream opens with append False, so running the export twice on the same day
        ' overwrites that day's file.
        Dim f As String = cCelMappa & "\data1_" & Format(Now, "yyyyMMdd") & ".csv"
        Dim fs As New IO.StreamWriter(f, False)
        pt.frm_Main_ref.ProgressBarStart(dtTetel.Rows.Count, f, False)
        Dim cSor As String = ""
        fs.Write("termék cikkszáma" & vbTab & "eladás dátuma" & vbTab & "eladott mennyiség" & vbTab & "eladási ár" & vbTab & "aktuális beszerzési ár" & vbCrLf)
        ' Quantity and unit price are rounded to 2 decimals, e.g. 2.345 becomes 2.34 under
        ' Math.Round's default banker's rounding, while the purchase price is written as stored.
        For i As Integer = 0 To dtTetel.Rows.Count - 1
            cSor = ""
            cSor &= dtTetel.Rows(i)("pt_t_tetel_id") & vbTab
            cSor &= Format(dtTetel.Rows(i)("Kelt"), "yyyy.MM.dd") & vbTab
            cSor &= Math.Round(dtTetel.Rows(i)("Mennyiség"), 2) & vbTab
            cSor &= Math.Round(dtTetel.Rows(i)("Tétel nettó egységár HUF"), 2) & vbTab
            cSor &= dtTetel.Rows(i)("Utolsó beszerzési nettó ár HUF") & vbCrLf
            ' This fires on rows 0, 100, 200 and so on, letting the form repaint the progress bar
            ' during long loops.
            If i Mod 100 = 0 Then Application.DoEvents()
            fs.Write(cSor)
            pt.frm_Main_ref.ProgressBarLepj()
        Next
        fs.Close()
        pt.frm_Main_ref.ProgressBarStop("", False)

    End Sub

    Sub Adatatadas_rendelesi_adatok_2csv()

        Dim f As String = cCelMappa & "\data2_" & Format(Now, "yyyyMMdd") & ".csv"
        Dim fs As New IO.StreamWriter(f, False)
        ' The supplier column is a constant 0 produced by the query itself, so every line carries
        ' 0 there.
        Dim dt As DataTable = pt.SQL.Sql2DataTable("Select [pt_t_tetel_id], [Kelt], [Mennyiség], 0 AS [Beszállító azonosítója] FROM pt_r_rendelesre_feladott_tetelek WHERE [Kelt]>='" & pt.SQL.SqlDatum(Now.AddYears(-4), True, False) & "' ORDER BY [Kelt]", False, Nothing)
        pt.frm_Main_ref.ProgressBarStart(dt.Rows.Count, f, False)
        Dim cSor As String = ""
        fs.Write("termék cikkszáma" & vbTab & "rendelés dátuma" & vbTab & "rendelt mennyiség" & vbTab & "beszállító azonosítója" & vbCrLf)
        For i As Integer = 0 To dt.Rows.Count - 1
            cSor = ""
            cSor &= dt.Rows(i)("pt_t_tetel_id") & vbTab
            cSor &= Format(dt.Rows(i)("Kelt"), "yyyy.MM.dd") & vbTab
            cSor &= Math.Round(dt.Rows(i)("Mennyiség"), 2) & vbTab
            cSor &= dt.Rows(i)("Beszállító azonosítója") & vbCrLf
            fs.Write(cSor)
            If i Mod 100 = 0 Then Application.DoEvents()
            pt.frm_Main_ref.ProgressBarLepj()
        Next
        fs.Close()
        pt.frm_Main_ref.ProgressBarStop("", False)

    End Sub

    Sub Adatatadas_beerkezesi_adatok_3csv()
        Dim f As String = cCelMappa & "\data3_" & Format(Now, "yyyyMMdd") & ".csv"
        Dim fs As New IO.StreamWriter(f, False)
        ' Rows are limited to Irány=1, positive quantity, non-tmp, non-invalid movements that have
        ' a partner id above zero. That partner id becomes the supplier column.
        Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT [pt_t_tetel_id],[Kelt],[Mennyiség],[Partner pt_t_ugyfel_id] FROM pt_v_raktar_mozgas_tetel WHERE [Kelt]>='" & pt.SQL.SqlDatum(Now.AddYears(-4), True, False) & "' AND [Irány]=1 AND [Mennyiség]>0 AND [tmp]=FALSE AND [Érvénytelen]=FALSE AND [Partner pt_t_ugyfel_id]>0 ORDER BY [Kelt]", False, Nothing)
        pt.frm_Main_ref.ProgressBarStart(dt.Rows.Count, f, False)
        Dim cSor As String = ""
        fs.Write("termék cikkszáma" & vbTab & "beérkezés dátuma" & vbTab & "beérkezett mennyiség" & vbTab & "beszállító azonosítója" & vbCrLf)
        For i As Integer = 0 To dt.Rows.Count - 1
            cSor = ""
            cSor &= dt.Rows(i)("pt_t_tetel_id") & vbTab
            cSor &= Format(dt.Rows(i)("Kelt"), "yyyy.MM.dd") & vbTab
            cSor &= Math.Round(dt.Rows(i)("Mennyiség"), 2) & vbTab
            cSor &= dt.Rows(i)("Partner pt_t_ugyfel_id") & vbCrLf
            fs.Write(cSor)
            If i Mod 100 = 0 Then Application.DoEvents()
            pt.frm_Main_ref.ProgressBarLepj()
        Next
        fs.Close()
        pt.frm_Main_ref.ProgressBarStop("", False)
    End Sub

    Sub Adatatadas_keszlet_4csv()
        Dim f As String = cCelMappa & "\data4_" & Format(Now, "yyyyMMdd") & ".csv"
        Dim fs As New IO.StreamWriter(f, False)
        ' Builds an SQL list such as "(12,15,40) " from dtTetel ids in row order. An item sold
        ' several times appears several times, which IN tolerates.
        Dim cTetelekFiltere As String = "("
        For i As Integer = 0 To dtTetel.Rows.Count - 1
            cTetelekFiltere &= dtTetel.Rows(i)("pt_t_tetel_id")
            If Not i = dtTetel.Rows.Count - 1 Then cTetelekFiltere &= ","
        Next
        cTetelekFiltere &= ") "
        ' The last-purchase cutoff is 120 months, which is ten years, much wider than the
        ' four-year window of the sales data.
        Dim dt As DataTable = pt.SQL.Sql2DataTable("Select [pt_t_tetel_id],[Szabad mennyiség] FROM pt_v_raktar_keszlet WHERE [Utolsó beszerzés kelt]>='" & pt.SQL.SqlDatum(Now.AddMonths(-120), True, False) & "' AND [pt_t_tetel_id] IN " & cTetelekFiltere, False, Nothing)
        pt.frm_Main_ref.ProgressBarStart(dt.Rows.Count, f, False)
        Dim cSor As String = ""
        fs.Write("termék cikkszáma" & vbTab & "dátum" & vbTab & "aktuális készlet" & vbCrLf)
        For i As Integer = 0 To dt.Rows.Count - 1
            cSor = ""
            cSor &= dt.Rows(i)("pt_t_tetel_id") & vbTab
            ' The date column is the export moment, not a database value, so all lines share one
            ' date.
            cSor &= Format(Now, "yyyy.MM.dd") & vbTab
            ' Rounds first, then clamps negatives to zero, e.g. -3.456 becomes -3.46 and then 0.
            cSor &= Math.Max(Math.Round(dt.Rows(i)("Szabad mennyiség"), 2), 0) & vbCrLf
            fs.Write(cSor)
            If i Mod 100 = 0 Then Application.DoEvents()
            pt.frm_Main_ref.ProgressBarLepj()
        Next
        fs.Close()
        pt.frm_Main_ref.ProgressBarStop("", False)
    End Sub

    Sub Adatatadas_termek_infok_5csv()
        Dim f As String = cCelMappa & "\data5_" & Format(Now, "yyyyMMdd") & ".csv"
        Dim fs As New IO.StreamWriter(f, False)
        ' Same id list construction as the stock export, so product info is limited to items that
        ' appear in dtTetel.
        Dim cTetelekFiltere As String = "("
        For i As Integer = 0 To dtTetel.Rows.Count - 1
            cTetelekFiltere &= dtTetel.Rows(i)("pt_t_tetel_id")
            If Not i = dtTetel.Rows.Count - 1 Then cTetelekFiltere &= ","
        Next
        cTetelekFiltere &= ") "
        Dim dt As DataTable = pt.SQL.Sql2DataTable("Select [pt_t_tetel_id],[Készlet minimum],[Mértékegység],[Aktív],[Beszerzési nettó egységár] FROM pt_v_t_tetel WHERE [pt_t_tetel_id] IN " & cTetelekFiltere, False, Nothing)
        pt.frm_Main_ref.ProgressBarStart(dt.Rows.Count, f, False)
        Dim cSor As String = ""
        cSor &= "cikkszám (item_id)" & vbTab
        cSor &= "minimum mennyiség(order_min)" & vbTab
        cSor &= "csomagolási egység(order_unit)" & vbTab
        cSor &= "szavatossági idő(time_expiry)" & vbTab
        cSor &= "aktuális beszerzési ár (price_buy)" & vbTab
        cSor &= "aktuális akciós eladási ár (price_sell)" & vbTab
        cSor &= "súly (weight)"
        cSor &= "extra rendelési mennyiség (order_extra)" & vbTab
        cSor &= "inaktív a termék? 1 = igen, 0 = nem (inactive)" & vbTab
        cSor &= "csak rendeléses- e a termék? 1= igen, 0 = nem (preorder_only)" & vbTab
        cSor &= "bizományosi-e a termék? 1 = igen, 0 = nem (consignee)" & vbCrLf
        fs.Write(cSor)
        For i As Integer = 0 To dt.Rows.Count - 1
            cSor = ""
            cSor &= dt.Rows(i)("pt_t_tetel_id") & vbTab
            cSor &= dt.Rows(i)("Készlet minimum") & vbTab
            cSor &= dt.Rows(i)("Mértékegység") & vbTab
            ' Columns with no source data are written as empty fields, keeping each value's
            ' position by its tab.
            cSor &= vbTab
            cSor &= Math.Round(dt.Rows(i)("Beszerzési nettó egységár"), 2) & vbTab
            cSor &= vbTab
            cSor &= ""
            cSor &= vbTab
            ' Inverts the Aktív flag to fit the inactive convention, so an active item writes 0
            ' and an inactive one writes 1.
            cSor &= IIf(dt.Rows(i)("Aktív"), 0, 1) & vbTab
            cSor &= vbTab
            cSor &= vbCrLf
            fs.Write(cSor)
            If i Mod 100 = 0 Then Application.DoEvents()
            pt.frm_Main_ref.ProgressBarLepj()
        Next
        fs.Close()
        pt.frm_Main_ref.ProgressBarStop("", False)
    End Sub

End Class
