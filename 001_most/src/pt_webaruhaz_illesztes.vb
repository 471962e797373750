''' <summary>
''' Connects the program to a configured web shop, routing item master download, stock, price and
''' name pushes, order downloads and order status write-backs to a matching client class (cls_Unas,
''' cls_ShopRenter) or to the pt_JalvoRa and pt_pritefen modules. Most routines branch on
''' WebaruhazTipusa, which caches the detected type in nWebarihazakBeallitott and, when the
''' ShopRenter setting is on, also fills the module-level clsSR that VanUjRendelesFigyelmeztetes and
''' TetelekLetolteseWebaruhazbol call directly. TetelMennyisegBeallitasWeben derives a displayable
''' free quantity per item and logs each push in pt_x_webszinkron_naplo. When SQL.lTransactionActive
''' is set, it queues its reads and writes in the caller's open transaction. BizonylatTxt2Bizonylat
''' turns one downloaded order into customer, item, header and line rows inside a single
''' transaction, then assigns the final document number.
''' </summary>
Module pt_webaruhaz_illesztes

    Const cMostWebaruhazIllesztesLink As String = "https://vendor.example/webaruhaz-illesztes"

    ''' <summary>
    ''' When True, TetelMennyisegBeallitasWeben returns True straight away and pushes no quantities
    ''' at all, whatever shop type is configured.
    ''' </summary>
    Public lWebesMennyisegSzinkronKikapcsolasaMertWebrolToltjukLeKeszletetVan As Boolean = False

    ''' <summary>
    ''' Cached shop type as an Integer. A value of -1 means it is not yet determined, so
    ''' WebaruhazTipusa re-reads the settings only while it is -1, and resets it to -1 whenever
    ''' module 20 is absent.
    ''' </summary>
    Dim nWebarihazakBeallitott As Integer = -1

    ''' <summary>
    ''' Nincs shares -1 with the cache sentinel. Every real shop type is positive, which
    ''' TetelekLetolteseWebaruhazbol relies on with its nWebProfil &gt; 0 test.
    ''' </summary>
    Enum Webaruhazak
        Nincs = -1
        Egyedi = 1
        TxtAtadas = 2
        Unas = 3
        ShopRenter = 4
        WebApiEgyedi = 5
    End Enum

    ''' <summary>
    ''' Filled only inside WebaruhazTipusa when the ShopRenter setting is read. Callers that use
    ''' this field call WebaruhazTipusa first. Other routines declare a local clsSR that hides this
    ''' field.
    ''' </summary>
    Dim clsSR As cls_ShopRenter = Nothing

    ''' <summary>
    ''' True when the Unas or ShopRenter setting is on or either company check passes. Unlike
    ''' WebaruhazTipusa, it ignores module 20 and the Egyedi and Egyeb settings, so a TxtAtadas or
    ''' WebApiEgyedi configuration yields False here.
    ''' </summary>
    Public Function VanbeallitvaWebshop() As Boolean
      If BVal(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_rdo_WebaruhazUnas", "")) Then Return True
      If BVal(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_rdo_WebaruhazShopRenter", "")) Then Return True
      If CegPritefen() Then Return True
      If CegJalvora() Then Return True
      Return False
    End Function

    ''' <summary>
    ''' Only the Unas type supports the item master download from this entry point. It passes
    ''' Date.MinValue as the start date, whereas TetelekLetolteseWebaruhazbol forwards its caller's
    ''' date.
    ''' </summary>
    Sub TételtörzsLetöltéseÉsvagyFrissítéseWebáruházból()
      Select Case WebaruhazTipusa()
        Case Webaruhazak.Unas
          Dim clsUnas As New cls_Unas(0)
          clsUnas.TételtörzsLetöltéseÉsvagyFrissítéseWebáruházból(Date.MinValue)
        Case Else
          MsgBox("Ez a funkció az ön által használt webáruházzal nem használható. Amivel például igen: Unas.", vbExclamation, Nothing)
      End Select
    End Sub

    Function WebaruhazTipusa() As Webaruhazak
      ' Without module 20 the result is always Nincs, and the cache is cleared so the settings are
      ' read again once the module is present.
      If VanIlyenModul(20, False) = False Then nWebarihazakBeallitott = -1 : Return Webaruhazak.Nincs
      ' The settings are tested in a fixed order and each later hit overwrites the earlier one, so
      ' precedence runs Egyeb > ShopRenter > Unas > Egyedi. For example, with both Unas and
      ' ShopRenter switched on the result is ShopRenter. The set_sql_rdo_WebaruhazEgyedi setting
      ' maps to TxtAtadas, not to Webaruhazak.Egyedi.
      If nWebarihazakBeallitott = -1 Then
        nWebarihazakBeallitott = -1
        If BVal(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_rdo_WebaruhazEgyedi", "")) Then nWebarihazakBeallitott = Webaruhazak.TxtAtadas
        If BVal(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_rdo_WebaruhazUnas", "")) Then nWebarihazakBeallitott = Webaruhazak.Unas
        If BVal(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_rdo_WebaruhazShopRenter", "")) Then clsSR = New cls_ShopRenter("", "", "") : nWebarihazakBeallitott = Webaruhazak.ShopRenter
        If BVal(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_WebaruhazEgyeb", "")) Then nWebarihazakBeallitott = Webaruhazak.WebApiEgyedi
      End If
      ' This line sits outside the cache block, so on every call the two company checks override
      ' any configured type with Egyedi.
      If CegJalvora() Or CegPritefen() Then nWebarihazakBeallitott = Webaruhazak.Egyedi
      Return nWebarihazakBeallitott
    End Function

    ''' <summary>
    ''' Writes the invoice number and storno flag back to the web order as invoiced. Types other
    ''' than Unas fall into the empty Case Else and nothing is sent.
    ''' </summary>
    Sub WebesRendeleshezSzamlaSorszamBeirasa(cRendelesSorszama As String, cSzamlaSorszama As String, lStornoSzamla As Boolean)
      Select Case WebaruhazTipusa()
        Case Webaruhazak.Unas
          Dim clsUnas As New cls_Unas(0)
          clsUnas.setOrder(cRendelesSorszama, cls_Unas.UnasInvoiceStatus.Szamlazva, cSzamlaSorszama, lStornoSzamla)
        Case Else
      End Select
    End Sub

    ''' <summary>
    ''' Marks the web order close_ok when lLezarva is set and open_normal otherwise, for Unas only.
    ''' </summary>
    Sub WebesRendelesStatuszanakBeirasa(cRendelesSorszama As String, lLezarva As Boolean)
      Select Case WebaruhazTipusa()
        Case Webaruhazak.Unas
          Dim clsUnas As New cls_Unas(0)
          clsUnas.setOrderType(cRendelesSorszama, IIf(lLezarva, cls_Unas.UnasOrderTypes.close_ok, cls_Unas.UnasOrderTypes.open_normal))
        Case Else
      End Select
    End Sub

    Public Function WebesrendelesekLetoltese(Optional nPt_t_webaruhaz_id As Integer = 0) As Boolean
      ' Any runtime error, including the Err.Raise for an unknown type below, jumps to Katch,
      ' which reports the error and returns False.
      On Error GoTo Katch
      ' The Pritefen company uses its own form, whatever shop type is configured.
      If CegPritefen() Then
        ShowForm(New frm_PRITEFEN_RendelesekOlvasasaMySqlbol(), frm_Main_ref.ToolTip1, frm_Main_ref, frm_Main_ref.RendelésekLetöltéseWebáruházbólToolStripMenuItem, True, True)
        Return True
      End If
      Select Case WebaruhazTipusa()
        Case Webaruhazak.TxtAtadas
          MsgBox("Ez a funkció még nem elérhető, fejlesztés alatt.", vbInformation, Nothing)
          Return False
        Case Webaruhazak.Unas
          ' nPt_t_webaruhaz_id reaches only the Unas client; the ShopRenter branch ignores it.
          Dim clsUnas As New cls_Unas(nPt_t_webaruhaz_id)
          clsUnas.UjWebesRendelesekLetoltese()
        Case Webaruhazak.ShopRenter
          ' A fresh local instance is used here rather than the module-level clsSR.
          Dim clsSR As New cls_ShopRenter("", "", "")
          clsSR.UjWebesRendelesekLetoltese(False, "")
        Case Else
          ' Nincs, Egyedi and WebApiEgyedi all end up here when the CegPritefen check above did
          ' not apply.
          Err.Raise(1, , "Webáruház típusának megállapítása sikertelen.")
      End Select
      Return True
Katch:
      HibaUz("Webáruház rendelések letöltése nem sikerült.", Err.GetException, False, True, False, "")
      Return False
    End Function
    ''' <summary>
    ''' Pushes web-visible free stock for each item id. lRv changes only in the Unas branch, so the
    ''' return value and every log row's Eredmény reflect the latest Unas call, while other types
    ''' keep True.
    ''' </summary>
    Public Function TetelMennyisegBeallitasWeben(aPt_t_tetel_id() As Integer, Optional lForce As Boolean = False) As Boolean
      On Error GoTo Katch
      Dim lRv As Boolean = True
      ' The flag short-circuits before the shop check, so it returns True even when no shop is
      ' configured.
      If lWebesMennyisegSzinkronKikapcsolasaMertWebrolToltjukLeKeszletetVan = True Then Return True
      ' No shop configured yields False. This differs from the disabled-sync case below, which
      ' yields True.
      If VanbeallitvaWebshop() = False Then Return False
      ' Without lForce, a switched-off stock sync setting counts as success with nothing pushed.
      ' With lForce set, the push runs regardless of that setting.
      If lForce = False Then If BVal(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_Webaruhaz_KeszletAdatokFrissitese", "")) = False Then Return True

      For nIndex = 0 To UBound(aPt_t_tetel_id)
        Dim cSql As String = ""
        ' Sums free quantity over all stock rows of the item, counting only rows flagged both as
        ' shown in the shop and as shown in web stock. The display limits come back alongside the
        ' sum.
        cSql += "SELECT SUM(pt_v_raktar_keszlet.[Szabad mennyiség]) AS [Szabad mennyiség],[Cikkszám],[Maximum megjeleníthető mennyiség],[Minimum megjeleníthető mennyiség],[Webáruházban megjelenik] "
        cSql += "FROM pt_v_raktar_keszlet "
        cSql += "WHERE [pt_t_tetel_id]=" & CStr(aPt_t_tetel_id(nIndex)) & " "
        cSql += "AND [Webáruházban megjelenik]=TRUE "
        cSql += "AND [Webáruház készletén megjelenik]=TRUE "
        cSql += "GROUP BY [Cikkszám],[Maximum megjeleníthető mennyiség],[Minimum megjeleníthető mennyiség],[Webáruházban megjelenik] "
        cSql += "LIMIT 1"
        Dim dt As DataTable
        ' Like each write below, the read goes through the transaction-bound call when the caller
        ' has a transaction open.
        If SQL.lTransactionActive Then
          dt = SQL.Sql2DataTableTranzakcioban(cSql)
        Else
          dt = SQL.Sql2DataTable(cSql, False, Nothing)
        End If
        ' Items with no qualifying stock rows are skipped entirely: no log row and no push.
        If dt.Rows.Count = 0 Then Continue For
        ' The Integer target rounds a fractional sum. A positive maximum caps the value first,
        ' then the minimum is subtracted and the result clamped at zero. For example, free 50 with
        ' max 30 and min 5 gives 30, then 25. Free 3 with max 0 and min 5 stays 3, then max(-2, 0)
        ' gives 0.
        Dim nMennyiseg As Integer = dt.Rows(0)("Szabad mennyiség")
        If nMennyiseg > dt.Rows(0)("Maximum megjeleníthető mennyiség") AndAlso dt.Rows(0)("Maximum megjeleníthető mennyiség") > 0 Then nMennyiseg = dt.Rows(0)("Maximum megjeleníthető mennyiség")
        nMennyiseg = Math.Max(nMennyiseg - dt.Rows(0)("Minimum megjeleníthető mennyiség"), 0)

        cSql = ""
        Dim nPt_x_webszinkron_naplo_id As Integer = 0
        Dim cResult As String = "futott"

        ' The log row is inserted before the push. nPt_x_webszinkron_naplo_id receives its
        ' generated id, which the UPDATE below targets.
        cSql = "INSERT INTO pt_x_webszinkron_naplo SET [Művelet]='KészletWebre',[Tétel ID]=" & CStr(aPt_t_tetel_id(nIndex)) & ",[Mennyiség]=" & SqlSzam(nMennyiseg, False)
        If SQL.lTransactionActive Then
          SQL.Add2Transaction(cSql, nPt_x_webszinkron_naplo_id, -1, False, "id")
        Else
          SQL.Sql2Execute(cSql, False, nPt_x_webszinkron_naplo_id, True, 60, -1, "", "id")
        End If

        Select Case WebaruhazTipusa()
          Case Webaruhazak.ShopRenter
            ' For ShopRenter, the quantity is queued in pt_tmp_shoprenter_keszletszinkron by item
            ' code, and the background worker is (re)started to send it. This insert always runs
            ' outside any open transaction.
            If dt.Rows(0)("Webáruházban megjelenik") = True Then
              SQL.Sql2DataTable("INSERT INTO pt_tmp_shoprenter_keszletszinkron SET [Cikkszám]='" & SqlT(Strim(dt.Rows(0)("Cikkszám"), "", False), -1, -1) & "',[Mennyiség]=" & SqlSzam(nMennyiseg, False), False, Nothing)
              ' A busy worker is asked to cancel and polled up to 101 times with Delay(10) between
              ' checks. BackgroundWorker.RunWorkerAsync throws if the worker is still busy, and
              ' that error lands in Katch.
              If frm_Main_ref.bgw_ShopRenterWebSzinkron.IsBusy Then
                frm_Main_ref.bgw_ShopRenterWebSzinkron.CancelAsync()
                For n2 = 0 To 100
                  If frm_Main_ref.bgw_ShopRenterWebSzinkron.IsBusy = False Then Exit For
                  Delay(10, Nothing)
                Next
              End If
              frm_Main_ref.bgw_ShopRenterWebSzinkron.RunWorkerAsync()
            End If
          ' Sends one-element arrays of item code and quantity; the call's result becomes lRv.
          Case Webaruhazak.Unas
            Dim clsUnas As New cls_Unas(0)
            lRv = clsUnas.KeszletBeallitasa({Strim(dt.Rows(0)("Cikkszám"), "", False)}, {nMennyiseg})
          ' The two company checks are independent. JalvoRa receives only the item id and reads
          ' the quantity itself, while Pritefen receives the computed quantity.
          Case Webaruhazak.Egyedi
            If CegJalvora() Then
              pt_JalvoRa.KeszletSzinkron({aPt_t_tetel_id(nIndex)})
            End If
            If CegPritefen() Then
              pt_pritefen.KeszletSzinkron({aPt_t_tetel_id(nIndex)}, New Integer() {nMennyiseg})
            End If

        End Select
        ' Closes the log row with OK or ERROR according to lRv at this point.
        cSql = "UPDATE pt_x_webszinkron_naplo SET [Eredmény]='" & IIf(lRv, "OK", "ERROR") & "' WHERE [id]=" & CStr(nPt_x_webszinkron_naplo_id)
        If SQL.lTransactionActive Then
          SQL.Add2Transaction(cSql, nPt_x_webszinkron_naplo_id, -1, False, "id")
        Else
          SQL.Sql2Execute(cSql, False, nPt_x_webszinkron_naplo_id, True, 60, -1, "", "id")
        End If

        ' Prunes log rows older than three months, once for every item processed.
        cSql = "DELETE FROM pt_x_webszinkron_naplo WHERE [Kelt] < CURRENT_TIMESTAMP - INTERVAL '3 months'"
        If SQL.lTransactionActive Then
          SQL.Add2Transaction(cSql, -1, -1, False, "id")
        Else
          SQL.Sql2Execute(cSql, False, -1, True, 60, -1, "", "id")
        End If
      Next

      Return lRv
Katch:
      HibaUz("Tétel mennyiségének beállítása weben nem sikerült.", Err.GetException, False, True, False, "")
      Return False
    End Function

    ''' <summary>
    ''' Returns the number of new web orders, and only ShopRenter actually checks. For other types
    ''' nRv stays 0, so the function reports no new orders unless lCsakAkkorJelezzenHaVan suppresses
    ''' that message.
    ''' </summary>
    Public Function VanUjRendelesFigyelmeztetes(Optional lCsakAkkorJelezzenHaVan As Boolean = False) As Integer
      Dim nRv As Integer = 0
      If VanIlyenModul(20, False) = False Then Return 0
      ' A disabled web-invoicing menu item turns the check off.
      If frm_Main_ref.SzámlázásWebáruházbólToolStripMenuItem.Enabled = False Then Return 0

      If VanbeallitvaWebshop() = False Then Return 0
      Select Case WebaruhazTipusa()
        Case Webaruhazak.ShopRenter
          ' Uses the module-level clsSR filled by the WebaruhazTipusa call just above, then kicks
          ' off the background sync if it is idle.
          nRv = clsSR.UjWebesRendelesekLetoltese(True, "")
          If frm_Main_ref.bgw_ShopRenterWebSzinkron.IsBusy = False Then frm_Main_ref.bgw_ShopRenterWebSzinkron.RunWorkerAsync()
      End Select
      If nRv > 0 Then
        Dim cUz As String = ""
        cUz += "A webáruházban új, még nem letöltött rendelések vannak." & vbCrLf
        ' Counts above ten are shown as "10+", so 12 new orders display as 10+.
        cUz += "Rendelések száma: " & IIf(nRv <= 10, nRv, "10+")
        ' A Yes answer runs the full download, whose own error handling reports any failure.
        If MsgBox(cUz, vbQuestion + vbYesNo, Nothing) = vbYes Then
          WebesrendelesekLetoltese()
        End If
      Else
        If lCsakAkkorJelezzenHaVan = False Then
          MsgBox("Nincs új rendelés a webáruházban.", vbInformation, Nothing)
        End If
      End If
      Return nRv
    End Function

    ''' <summary>
    ''' Returns False only when module 105 is missing and the user chooses to open the info page. A
    ''' No answer continues with the download flow.
    ''' </summary>
    Public Function TetelekLetolteseWebaruhazbol(Optional dDateStart As Date = Nothing) As Boolean
      If VanIlyenModul(105, False) = False Then
        If MsgBox("A funkció használatához szükséges a webáruház modul jelenléte. További információ megnyitása weben?", vbQuestion + vbYesNo, Nothing) = vbYes Then Process.Start("https://vendor.example/webaruhaz_modul") : Return False
      End If
      Dim nWebProfil As Integer = WebaruhazTipusa()
      Dim nOsszDb As Integer = 0

      ' Nincs (-1) skips the download but still reaches the summary message with a count of 0.
      If nWebProfil > 0 Then
        If MsgBox("Tételek letöltése webáruházból indulhat?", vbYesNo, Nothing) = vbYes Then

          ' Dolgozom brackets the download as a busy state and is switched off again after either
          ' branch.
          Dolgozom(frm_Main_ref, True)
          ' Only ShopRenter and Unas return a count; other positive types leave nOsszDb at 0.
          Select Case nWebProfil
            Case Webaruhazak.ShopRenter
              nOsszDb = clsSR.TetelekLetolteseWewshopbol()
            Case Webaruhazak.Unas
              Dim clsUnas As New cls_Unas(0)
              ' The Unas download runs only when the client reports lOk after construction.
              If clsUnas.lOk Then
                nOsszDb = clsUnas.TételtörzsLetöltéseÉsvagyFrissítéseWebáruházból(dDateStart)
              End If
          End Select

          Dolgozom(frm_Main_ref, False)
        End If
      End If

      ' Shown on every path past the module check, including a declined prompt, and the function
      ' returns True regardless of the outcome.
      MsgBox("Tétetek letöltése webshopból megtörtént. Ellenőrzött, módosított és/vagy felvitt tételek száma összesen: " & nOsszDb & ".", vbInformation, Nothing)
      Return True
    End Function

    ''' <summary>
    ''' Sends prices for the given item ids that are flagged as shown in the shop.
    ''' </summary>
    Public Sub TetelArBeallitasaWeben(aPt_t_tetel_id() As Integer)
      Dim cSql As String = ""
      ' The web price falls back to the normal net price when it is zero. For example, a web price
      ' of 0 with a net price of 1200 sends 1200, while 950 with 1200 sends 950.
      cSql += "SELECT iif([Eladási nettó egységár weben]<>0,[Eladási nettó egységár weben],[Eladási nettó egységár]) AS [Webár],[Cikkszám],pt_t_afakulcs.[ÁFA kulcs] "
      cSql += "FROM pt_t_tetel "
      cSql += "LEFT JOIN pt_t_afakulcs ON pt_t_afakulcs.[id]=pt_t_tetel.[pt_t_afakulcs_id] "
      cSql += "WHERE pt_t_tetel.[id] IN ("
      ' Joins the ids with commas, adding none after the last one, to build the IN list.
      For n = 0 To UBound(aPt_t_tetel_id)
        cSql += aPt_t_tetel_id(n).ToString
        If n <> UBound(aPt_t_tetel_id) Then cSql += ","
      Next
      cSql += ") "
      cSql += "AND [Webáruházban megjelenik]=TRUE "
      Dim dt As DataTable = SQL.Sql2DataTable(cSql, False, Nothing)
      ' ShopRenter receives item code and price, and Unas also receives the VAT rate. For other
      ' types the query runs but nothing is sent.
      Select Case WebaruhazTipusa()
        Case Webaruhazak.ShopRenter
          Dim clsSR As New cls_ShopRenter("", "", "")
          For n = 0 To dt.Rows.Count - 1
            clsSR.TetelArBeallitasWeben(dt.Rows(n)("Cikkszám"), dt.Rows(n)("Webár"))
          Next
        Case Webaruhazak.Unas
          Dim clsUnas As New cls_Unas(0)
          For n = 0 To dt.Rows.Count - 1
            clsUnas.TetelArBeallitasWeben(dt.Rows(n)("Cikkszám"), dt.Rows(n)("Webár"), dt.Rows(n)("ÁFA kulcs"))
          Next
      End Select

    End Sub

    Public Sub TetelMegnevezesBeallitasaWeben(aPt_t_tetel_id() As Integer)
      ' Runs only when the name-sync setting is on, and only the Unas type acts on it below.
      If Not EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_Webaruhaz_tetelMegnevezesekFrissitese", "") Then Exit Sub
      Dim cSql As String = ""
      cSql += "SELECT [Cikkszám],[Megnevezés] "
      cSql += "FROM pt_t_tetel "
      cSql += "LEFT JOIN pt_t_afakulcs ON pt_t_afakulcs.[id]=pt_t_tetel.[pt_t_afakulcs_id] "
      cSql += "WHERE pt_t_tetel.[id] IN ("
      For n = 0 To UBound(aPt_t_tetel_id)
        cSql += aPt_t_tetel_id(n).ToString
        If n <> UBound(aPt_t_tetel_id) Then cSql += ","
      Next
      cSql += ") "
      cSql += "AND [Webáruházban megjelenik]=TRUE "
      Dim dt As DataTable = SQL.Sql2DataTable(cSql, False, Nothing)
      Select Case WebaruhazTipusa()
        Case Webaruhazak.Unas
          Dim clsUnas As New cls_Unas(0)
          For n = 0 To dt.Rows.Count - 1
            ' Sends item code and name, with Nothing as the third argument.
            clsUnas.TetelMegnevezesBeallitasWeben(dt.Rows(n)("Cikkszám"), dt.Rows(n)("Megnevezés"), Nothing)
          Next
      End Select
    End Sub

    ''' <summary>
    ''' Fills aMennyiseg from the web and builds aTetelId in parallel, index for index. An item code
    ''' not found in pt_t_tetel gets id 0 at its position, so the two arrays stay aligned.
    ''' </summary>
    Public Sub KeszletLekerese(ByRef aTetelId() As Integer, ByRef aMennyiseg() As Double)
      If VanbeallitvaWebshop() = False Then Exit Sub
      Select Case WebaruhazTipusa()
        Case Webaruhazak.Unas
          Dim clsUnas As New cls_Unas(0)
          Dim aCikkszam() As String = Nothing
          ' The client fills both the code array and the quantity array.
          clsUnas.KeszletLekerese(aCikkszam, aMennyiseg)
          For nIndex = 0 To UBound(aCikkszam)
            ' The id array grows by one slot per code, so it ends with the same length as
            ' aCikkszam.
            ReDim Preserve aTetelId(nIndex)
            Dim dt As DataTable = SQL.Sql2DataTable("SELECT [id] FROM pt_t_tetel WHERE [Cikkszám]='" & SqlT(aCikkszam(nIndex), -1, -1) & "' LIMIT 1", False, Nothing)
            If dt.Rows.Count = 1 Then
              aTetelId(nIndex) = dt.Rows(0)("id")
            Else
              aTetelId(nIndex) = 0
            End If
          Next
        Case Else
          MsgBox("Ez a funkció csak az UNAS webáruházzal működik.", vbInformation, Nothing)
      End Select
    End Sub


    ''' <summary>
    ''' Creates a document from a downloaded order. Lookup failures before the transaction raise
    ''' errors to the caller. Returns True on success and False on an unknown VAT name. On success
    ''' the output parameters carry the final document number and the header id.
    ''' </summary>
    Public Function BizonylatTxt2Bizonylat(r As cls_WebesAdatatvetel.EgeszBizonylat, ByRef cElkeszultSzamlaSorszama As String, ByRef nElkeszultSzamla_pt_m_bizonylat_fej_id As Integer) As Boolean
      Dim dtVevo As DataTable = Nothing
      Dim dtFizmod As DataTable = Nothing
      Dim dtBankszamla As DataTable = Nothing
      Dim dtTetel As DataTable = Nothing
      ' These totals stay zero, so the header is written with zero values.
      ' BizonylatNettoAfaBruttoErteke is called on the header once all lines exist.
      Dim nBizonylatNettoErteke As Single = 0
      Dim nBizonylatAfaErteke As Single = 0
      Dim nBizonylatBruttoErteke As Single = 0
      Dim nTetelekSzama As Single = 0
      Dim nTorzsAfa_id As Single = 0
      Dim dtTombok As DataTable = Nothing

      ' Any incoming issue date is replaced by the current time, which also serves as the default
      ' for the performance date, payment deadline and order date below.
      r.SzamlaParameterek.dKelt = Now()

      ' An empty order number falls back to the web identifier.
      If r.SzamlaParameterek.cRendelesSorszama = "" Then r.SzamlaParameterek.cRendelesSorszama = r.SzamlaParameterek.cWebesAzonosito
      Dim dtMennyisegiEgyseg As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_t_mennyisegiegyseg", False, Nothing)
      ' Sorting by Alapértelmezett descending picks the default account for the currency when
      ' there are several.
      dtBankszamla = SQL.Sql2DataTable("SELECT * FROM pt_t_penznemekesbankszamlak WHERE [Pénznem]='" & SqlT(r.SzamlaParameterek.cPenznem, -1, -1) & "' ORDER BY [Alapértelmezett] DESC LIMIT 1", False, Nothing)
      If dtBankszamla.Rows.Count = 0 Then Err.Raise(1, , "Nem talált '" & r.SzamlaParameterek.cPenznem & "' pénznemű bankszámla adatot (Törzsadatok / Pénznemek és bankszámlák menüpont).")

      ' A block named in the order is looked up among active, unmodified blocks in the same
      ' currency.
      If r.SzamlaParameterek.cTombElnevezese <> "" Then
        dtTombok = SQL.Sql2DataTable("SELECT * FROM pt_t_bizonylat_tombok WHERE [Pénznem]='" & SqlT(r.SzamlaParameterek.cPenznem, -1, -1) & "' AND [Tömb elnevezése]='" & SqlT(Sql2Rtf(r.SzamlaParameterek.cTombElnevezese), -1, -1) & "' AND [Aktív]=TRUE AND [Módosítva]=FALSE LIMIT 1", False, Nothing)
        If dtTombok.Rows.Count = 0 Then Err.Raise(1, , "Bizonylat tömböt elnevezés alapján nem találta: " & r.SzamlaParameterek.cTombElnevezese)
      End If

      ' A document type, when given, replaces any block found by name, so the type wins when both
      ' are present.
      If Strim(r.SzamlaParameterek.cBizonylatTipusa, "", False) <> "" Then
        dtTombok = SQL.Sql2DataTable("SELECT * FROM pt_t_bizonylat_tombok WHERE [Pénznem]='" & SqlT(r.SzamlaParameterek.cPenznem, -1, -1) & "' AND [pt_x_bizonylattipus_id]=" & Nev2Biztip(r.SzamlaParameterek.cBizonylatTipusa) & " AND [Aktív]=TRUE AND [Módosítva]=FALSE LIMIT 1", False, Nothing)
        If dtTombok.Rows.Count = 0 Then Err.Raise(1, , "Bizonylat tömböt típus/pénznem alapján nem találta: " & r.SzamlaParameterek.cBizonylatTipusa & "/" & r.SzamlaParameterek.cPenznem) : Return False
      End If
      ' Neither a block name nor a document type leaves dtTombok as Nothing, and the order is
      ' rejected.
      If IsNothing(dtTombok) Then Err.Raise(1, , "Bizonylat tömb nincs meghatározva, nem lehet eldönteni milyen bizonylatra van szükség.")

      ' The customer is matched in priority order: tax number, then EU tax number, then customer
      ' code, then billing name and address together. Only active customers qualify, and exactly
      ' one branch assigns dtVevo.
      If Strim(r.Vevo.EgyebVevoAdatok.cAdoszam, "", False) <> "" Then
        dtVevo = SQL.Sql2DataTable("SELECT * FROM pt_t_ugyfel WHERE [Adószám]='" & SqlT(r.Vevo.EgyebVevoAdatok.cAdoszam, -1, -1) & "' AND [Aktív]=TRUE LIMIT 1", False, Nothing)
      Else
        'nem adtak meg adószámot:
        If Strim(r.Vevo.EgyebVevoAdatok.cAdoszam_kozossegi, "", False) <> "" Then
          dtVevo = SQL.Sql2DataTable("SELECT * FROM pt_t_ugyfel WHERE [Adószám közösségi]='" & SqlT(r.Vevo.EgyebVevoAdatok.cAdoszam_kozossegi, -1, -1) & "' AND [Aktív]=TRUE LIMIT 1", False, Nothing)
        Else
          If Strim(r.Vevo.EgyebVevoAdatok.cUgyfelkod, "", False) <> "" Then
            dtVevo = SQL.Sql2DataTable("SELECT * FROM pt_t_ugyfel WHERE [Ügyfélkód]='" & SqlT(r.Vevo.EgyebVevoAdatok.cUgyfelkod, -1, -1) & "' AND [Aktív]=TRUE LIMIT 1", False, Nothing)
          Else
            dtVevo = SQL.Sql2DataTable("SELECT * FROM pt_t_ugyfel WHERE [Számlázási név]='" & SqlT(r.Vevo.SzamlazasiCim.cNev, -1, -1) & "' AND [Számlázási cím]='" & SqlT(r.Vevo.SzamlazasiCim.cCim, -1, -1) & "' AND [Aktív]=TRUE LIMIT 1", False, Nothing)
          End If
        End If
      End If

      ' The payment method is first matched case-insensitively on its name, then by a substring of
      ' its remark. Only when both miss is the order rejected.
      dtFizmod = SQL.Sql2DataTable("SELECT * FROM pt_t_fizetesimod WHERE [Fizetési mód] ILIKE '" & SqlT(r.SzamlaParameterek.cFizetesiMod, -1, -1) & "' LIMIT 1", False, Nothing)
      If dtFizmod.Rows.Count = 0 Then
        dtFizmod = SQL.Sql2DataTable("SELECT * FROM pt_t_fizetesimod WHERE [Megjegyzés] ILIKE '%" & SqlT(r.SzamlaParameterek.cFizetesiMod, -1, -1) & "%' LIMIT 1", False, Nothing)
      End If
      If dtFizmod.Rows.Count = 0 Then Err.Raise(1, , "Fizetési módot törzsben nem találta: " & r.SzamlaParameterek.cFizetesiMod)

      ' Everything from here on is queued in one transaction, so the lookup errors above leave
      ' nothing open.
      SQL.BeginTransaction("Új bizonylat rögzítése...", IsolationLevel.ReadCommitted, Nothing)

      Dim cUgyfelHozzaadasaUpdateSql As String = ""
      Dim cUgyfelHozzaadasaUpdateSetSql As String = ""
      Dim cUgyfelHozzaadasaUpdateWhereSql As String = ""
      Dim nVevo_pt_t_ugyfel_id As Integer

      ' The INSERT head ends with a comma so that the shared column list built below completes it.
      If dtVevo.Rows.Count = 0 Then
        'új vevő felvitele:
        cUgyfelHozzaadasaUpdateSql = ""
        cUgyfelHozzaadasaUpdateSql += "INSERT INTO pt_t_ugyfel SET "
        cUgyfelHozzaadasaUpdateSql += "[Megjegyzés megjelenítése bizonylat készítésekor]=FALSE,"
        cUgyfelHozzaadasaUpdateSql += "[Ügyfél példány küldése emailben]=FALSE,"
        cUgyfelHozzaadasaUpdateSql += "[Elektronikus számla kiállítása]=FALSE,"
        cUgyfelHozzaadasaUpdateSql += "[Kedvezmény százaléka]=0,"
        cUgyfelHozzaadasaUpdateSql += "[Alapértelmezett fizetési mód kötelező használata]=FALSE,"
        cUgyfelHozzaadasaUpdateSql += "[Alapértelmezett fizetési mód id]=0,"
        cUgyfelHozzaadasaUpdateSql += "[Alapértelmezett fizetési határidő napokban]=0,"
        cUgyfelHozzaadasaUpdateSql += "[Aktív]=TRUE,"

      Else
        'van már ilyen szövegesen azonosított vevő:
        nVevo_pt_t_ugyfel_id = dtVevo.Rows(0)("id")
        ' An existing customer is updated with the same column list.
        cUgyfelHozzaadasaUpdateSql = "UPDATE pt_t_ugyfel SET "
        ' When lLetezoUgyfeletNeModositsa is set, the appended AND 1=2 makes the UPDATE match no
        ' row. The existing customer stays unchanged while the flow continues as usual.
        cUgyfelHozzaadasaUpdateWhereSql = "WHERE [id]=" & CStr(dtVevo.Rows(0)("id")) & " "
        'ha nem módosíthat a letöltött adatokból az ügyfelet:
        If BVal(r.lLetezoUgyfeletNeModositsa) Then cUgyfelHozzaadasaUpdateWhereSql += " AND 1=2 "
      End If

      With r.Vevo
        ' This list serves both the INSERT and the UPDATE. Telefon and Email are left out when
        ' empty, so an update keeps the stored values, while every other field is overwritten even
        ' with an empty string.
        cUgyfelHozzaadasaUpdateSetSql = ""
        cUgyfelHozzaadasaUpdateSetSql += "[Ügyfélkód]='" & SqlT(.EgyebVevoAdatok.cUgyfelkod, -1, -1) & "',"
        cUgyfelHozzaadasaUpdateSetSql += "[Számlázási név]='" & SqlT(.SzamlazasiCim.cNev, -1, -1) & "',"
        cUgyfelHozzaadasaUpdateSetSql += "[Adószám]='" & SqlT(.EgyebVevoAdatok.cAdoszam, -1, -1) & "',"
        cUgyfelHozzaadasaUpdateSetSql += "[Csoportazonosító szám]='" & SqlT(.EgyebVevoAdatok.cAdoszam_csoportazonosito, -1, -1) & "',"
        cUgyfelHozzaadasaUpdateSetSql += "[Adószám közösségi]='" & SqlT(.EgyebVevoAdatok.cAdoszam_kozossegi, -1, -1) & "',"
        cUgyfelHozzaadasaUpdateSetSql += "[Számlázási település]='" & SqlT(.SzamlazasiCim.cTelepules, -1, -1) & "',"
        cUgyfelHozzaadasaUpdateSetSql += "[Számlázási irányítószám]='" & SqlT(.SzamlazasiCim.cIrszam, -1, -1) & "',"
        cUgyfelHozzaadasaUpdateSetSql += "[Számlázási ország]='" & SqlT(.SzamlazasiCim.cOrszag, -1, -1) & "',"
        cUgyfelHozzaadasaUpdateSetSql += "[Számlázási cím]='" & SqlT(.SzamlazasiCim.cCim, -1, -1) & "',"
        cUgyfelHozzaadasaUpdateSetSql += "[Postázási név]='" & SqlT(.PostazasiCim.cNev, -1, -1) & "',"
        cUgyfelHozzaadasaUpdateSetSql += "[Postázási település]='" & SqlT(.PostazasiCim.cTelepules, -1, -1) & "',"
        cUgyfelHozzaadasaUpdateSetSql += "[Postázási irányítószám]='" & SqlT(.PostazasiCim.cIrszam, -1, -1) & "',"
        cUgyfelHozzaadasaUpdateSetSql += "[Postázási ország]='" & SqlT(.PostazasiCim.cOrszag, -1, -1) & "',"
        cUgyfelHozzaadasaUpdateSetSql += "[Postázási cím]='" & SqlT(.PostazasiCim.cCim, -1, -1) & "',"
        cUgyfelHozzaadasaUpdateSetSql += "[Kapcsolattartó neve]='" & SqlT(.EgyebVevoAdatok.cKapcsolattarto, -1, -1) & "',"
        cUgyfelHozzaadasaUpdateSetSql += IIf(.EgyebVevoAdatok.cTel <> "", "[Telefon]='" & SqlT(.EgyebVevoAdatok.cTel, -1, -1) & "',", "")
        cUgyfelHozzaadasaUpdateSetSql += "[Fax]='" & SqlT(.EgyebVevoAdatok.cFax, -1, -1) & "',"
        cUgyfelHozzaadasaUpdateSetSql += IIf(.EgyebVevoAdatok.cEmail <> "", "[Email]='" & SqlT(.EgyebVevoAdatok.cEmail, -1, -1) & "',", "")
        cUgyfelHozzaadasaUpdateSetSql += "[Ügyfél bankszámla száma]='" & SqlT(.EgyebVevoAdatok.cBankszamlaszam, -1, -1) & "',"
        cUgyfelHozzaadasaUpdateSetSql += "[Ügyfél bank neve]='" & SqlT(.EgyebVevoAdatok.cBankNeveEsCime, -1, -1) & "',"
        cUgyfelHozzaadasaUpdateSetSql += "[Ügyfél bank SWIFT]='" & SqlT(.EgyebVevoAdatok.cSWIFT, -1, -1) & "',"
        cUgyfelHozzaadasaUpdateSetSql += "[Ügyfél bank IBAN]='" & SqlT(.EgyebVevoAdatok.cIBAN, -1, -1) & "',"
        cUgyfelHozzaadasaUpdateSetSql += "[Főkönyvi szám]='" & SqlT(.EgyebVevoAdatok.cFokonyviSzam, -1, 20) & "'"
        ' For a new customer the generated id comes back in nVevo_pt_t_ugyfel_id; for an update
        ' the variable already holds the matched id.
        SQL.Add2Transaction(cUgyfelHozzaadasaUpdateSql & cUgyfelHozzaadasaUpdateSetSql & cUgyfelHozzaadasaUpdateWhereSql, nVevo_pt_t_ugyfel_id, -1, False, "id")
      End With
      ' A customer code is generated only for a newly inserted customer.
      If dtVevo.Rows.Count = 0 Then
        UgyfelkodGeneralasaHaKell(nVevo_pt_t_ugyfel_id)
      End If

      ' The customer is re-read through the view inside the transaction. The header fields and the
      ' default payment days below come from this row, not from the incoming order.
      dtVevo = SQL.Sql2DataTableTranzakcioban("SELECT * FROM pt_v_t_ugyfel WHERE [id]=" & CStr(nVevo_pt_t_ugyfel_id))
      If nVevo_pt_t_ugyfel_id > 0 Then
        'már volt:
      Else
        'ez most a hozzáadása:
        nVevo_pt_t_ugyfel_id = dtVevo.Rows(0)("id")
      End If

      Dim cBizonylatSql As String = ""
      Dim pt_m_bizonylat_fej_id As Integer = 0
      ' The header is first stored as a tmp row with a random placeholder number between 11111111
      ' and 99999999. KovetkezoBizonylatSorszamKiirasa assigns the real number at the end.
      Dim nSorszam As Integer = VeletlenSzam(11111111, 99999999)
      ' Year 1 marks an unset Date. In that case performance defaults to dKelt, and the payment
      ' deadline becomes dKelt plus the customer's default days, so 8 default days give a deadline
      ' eight days after dKelt.
      If Year(r.SzamlaParameterek.dTeljesitesDatuma) = 1 Then r.SzamlaParameterek.dTeljesitesDatuma = r.SzamlaParameterek.dKelt
      If Year(r.SzamlaParameterek.dFizetesiHatarido) = 1 Then r.SzamlaParameterek.dFizetesiHatarido = r.SzamlaParameterek.dKelt.AddDays(dtVevo.Rows(0)("Alapértelmezett fizetési határidő napokban"))

      cBizonylatSql = ""
      cBizonylatSql += "INSERT INTO pt_m_bizonylat_fej SET "
      cBizonylatSql += "[tmp]=TRUE,"
      cBizonylatSql += "[Bizonylat sorszám]='tmp" & CStr(nSorszam) & "',"
      cBizonylatSql += "[Teljesítés dátuma]='" & SQL.SqlDatum(r.SzamlaParameterek.dTeljesitesDatuma, True, False) & "',"
      cBizonylatSql += "[Bizonylat tárgya szöveg]='',"

      cBizonylatSql += "[Sorszám]=" & SqlSzam(nSorszam, False) & ","
      cBizonylatSql += "[pt_x_bizonylattipus_id]=" & dtTombok.Rows(0)("pt_x_bizonylattipus_id") & ","
      cBizonylatSql += "[pt_t_fizetesimod_id]=" & dtFizmod.Rows(0)("id") & ","
      cBizonylatSql += "[Fizetési mód]='" & SqlT(dtFizmod.Rows(0)("Fizetési mód"), -1, -1) & "',"
      cBizonylatSql += "[Kelt]='" & SQL.SqlDatum(r.SzamlaParameterek.dKelt, False, True) & "',"
      cBizonylatSql += "[pt_t_ugyfel_id]=" & dtVevo.Rows(0)("id") & ","
      cBizonylatSql += "[Ügyfél neve]='" & SqlT(dtVevo.Rows(0)("Számlázási név"), -1, -1) & "',"
      cBizonylatSql += "[Ügyfél címe]='" & SqlT(dtVevo.Rows(0)("Számlázási cím"), -1, -1) & "',"
      cBizonylatSql += "[Ügyfél cím]='" & UgyfelcimeOrszaganakMegfeleloen(nVevo_pt_t_ugyfel_id) & "',"
      cBizonylatSql += "[Pénznem]='" & SqlT(dtBankszamla.Rows(0)("Pénznem"), -1, -1) & "',"
      cBizonylatSql += "[Bizonylat nettó érték]=" & SqlSzam(nBizonylatNettoErteke, False) & ","
      cBizonylatSql += "[Bizonylat ÁFA érték]=" & SqlSzam(nBizonylatAfaErteke, False) & ","
      cBizonylatSql += "[Bizonylat bruttó érték]=" & SqlSzam(nBizonylatBruttoErteke, False) & ","
      cBizonylatSql += "[Tizedesek használata]=" & IIf(dtBankszamla.Rows(0)("Tizedesek használata"), "TRUE", "FALSE") & ","
      cBizonylatSql += "[Nyelv1]='HUN',"
      cBizonylatSql += "[Nyelv2]='',"
      cBizonylatSql += "[pt_t_bizonylat_tombok_id]=" & dtTombok.Rows(0)("id") & ","
      ' The user id comes from the first row of dtPt_v_t_felhasznalo, and the company id from
      ' drPt_t_cegadatok; both must already be loaded.
      cBizonylatSql += "[pt_t_felhasznalo_id]=" & dtPt_v_t_felhasznalo.Rows(0)("id") & ","
      cBizonylatSql += "[pt_t_cegadatok_id]=" & drPt_t_cegadatok("id") & ","
      cBizonylatSql += "[Ügyfél adószám]='" & SqlT(dtVevo.Rows(0)("Adószám"), -1, -1) & "',"
      cBizonylatSql += "[Ügyfél adószám közösségi]='" & SqlT(dtVevo.Rows(0)("Adószám közösségi"), -1, -1) & "',"
      cBizonylatSql += "[Kapcsolattartó neve]='" & SqlT(dtVevo.Rows(0)("Kapcsolattartó neve"), -1, -1) & "',"
      cBizonylatSql += "[Ügyfélkód]='" & SqlT(dtVevo.Rows(0)("Ügyfélkód"), -1, -1) & "',"
      cBizonylatSql += "[Aláírásra és bélyegzésre legyen hely]=" & IIf(dtTombok.Rows(0)("Aláírásra és bélyegzésre legyen hely"), "TRUE", "FALSE") & ","
      cBizonylatSql += "[pt_t_bizonylat_tombok_eid]=" & dtTombok.Rows(0)("eid") & ","
      ' The delivery deadline is not defaulted like the other dates and is written as received.
      cBizonylatSql += "[Határidő]='" & SQL.SqlDatum(r.SzamlaParameterek.dSzallitasiHatarido, False, False) & "',"
      cBizonylatSql += "[Fizetési határidő]='" & SQL.SqlDatum(r.SzamlaParameterek.dFizetesiHatarido, False, False) & "',"
      cBizonylatSql += "[Ügyfél település]='" & SqlT(dtVevo.Rows(0)("Számlázási település"), -1, -1) & "',"
      cBizonylatSql += "[Ügyfél irányítószám]='" & SqlT(dtVevo.Rows(0)("Számlázási irányítószám"), -1, -1) & "',"
      cBizonylatSql += "[Ügyfél EDI kód]='" & SqlT(dtVevo.Rows(0)("EDI kód"), -1, -1) & "',"
      cBizonylatSql += "[Vevői rendelés sorszáma]='" & SqlT(r.SzamlaParameterek.cRendelesSorszama, -1, -1) & "',"
      cBizonylatSql += "[Vevői rendelés dátuma]='" & SQL.SqlDatum(r.SzamlaParameterek.dKelt, False, False) & "',"
      cBizonylatSql += "[Ügyfél ország]='" & SqlT(dtVevo.Rows(0)("Számlázási ország"), -1, -1) & "'"
      ' The generated header id lands in pt_m_bizonylat_fej_id and links every line inserted
      ' below.
      SQL.Add2Transaction(cBizonylatSql, pt_m_bizonylat_fej_id, -1, False, "id")

      Dim dtAfa As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_t_afakulcs", False, Nothing)
      Dim nTorzsAfaIndex As Integer = -1
      Dim nMennyisegiEgysegIndex As Integer
      ' Each order line is validated, then matched to or created as a master item, then inserted
      ' as a document line.
      For nIndex = 0 To r.Tetelek.Count - 1
        Dim bTalaltMennyisegiEgyseg As Boolean = False
        ' The unit matches when the uppercased names are equal or when the order's unit appears in
        ' the unit's remark. The loop exits on the first hit, so nMennyisegiEgysegIndex keeps the
        ' matched row for the insert and the comparison below.
        For nMennyisegiEgysegIndex = 0 To dtMennyisegiEgyseg.Rows.Count - 1
          If UA(dtMennyisegiEgyseg.Rows(nMennyisegiEgysegIndex)("Mértékegység"), -1) = UA(r.Tetelek(nIndex).cMertekegyseg, -1) Or InStr(UA(dtMennyisegiEgyseg.Rows(nMennyisegiEgysegIndex)("Megjegyzés"), -1), UA(r.Tetelek(nIndex).cMertekegyseg, -1)) > 0 Then bTalaltMennyisegiEgyseg = True : Exit For
        Next
        If Not bTalaltMennyisegiEgyseg Then Err.Raise(1, , "A mértékegység nem szerepel a mennyiségi egységek között:" & SqlT(r.Tetelek(nIndex).cMertekegyseg, -1, -1), , False)

        Dim bAfaTorzsbenVan As Boolean = False
        ' The VAT name must equal ÁFA neve exactly, and nTorzsAfaIndex keeps the matched row for a
        ' new item's VAT id.
        For nTorzsAfaIndex = 0 To dtAfa.Rows.Count - 1
          If dtAfa.Rows(nTorzsAfaIndex)("ÁFA neve") = r.Tetelek(nIndex).cAfaKulcs Then bAfaTorzsbenVan = True : Exit For
        Next
        ' An unknown VAT name rolls back everything queued so far and returns False with both
        ' output parameters unchanged.
        If Not bAfaTorzsbenVan Then
          SQL.CancelTransaction()
          MsgBox("A webes felületről kapott ÁFA megnevezés nem szerepel az ÁFA kulcsok törzsben:" & vbCrLf & SqlT(r.Tetelek(nIndex).cAfaKulcs, -1, -1), vbExclamation, Nothing)
          Exit Function
        End If

        Dim pt_t_tetel_id As Integer
        ' With an item code, the match is case-insensitive via UPPER. A supplied barcode is first
        ' written to every item carrying that code, so the re-read sees it.
        If Strim(r.Tetelek(nIndex).cCikkszam, "", False) <> "" Then

          If r.Tetelek(nIndex).cVonalkod <> "" Then
            SQL.Add2Transaction("UPDATE pt_t_tetel SET [Vonalkód]='" & SqlT(r.Tetelek(nIndex).cVonalkod, -1, -1) & "' WHERE UPPER([Cikkszám])='" & UCase(SqlT(r.Tetelek(nIndex).cCikkszam, -1, -1)) & "'", -1, -1, False, "id")
          End If

          dtTetel = SQL.Sql2DataTableTranzakcioban("SELECT * FROM pt_t_tetel WHERE UPPER([Cikkszám])='" & UCase(SqlT(r.Tetelek(nIndex).cCikkszam, -1, -1)) & "' LIMIT 1")
        Else
          'cikkszám nélkül, csak megnevezés alapján: (ez nem fog működni ha ugyanaz a termék több áfa kulccsal is létezik)
          If r.Tetelek(nIndex).cVonalkod <> "" Then
            ' Without a code, items are matched and barcode-updated by exact name.
            SQL.Add2Transaction("UPDATE pt_t_tetel SET [Vonalkód]='" & SqlT(r.Tetelek(nIndex).cVonalkod, -1, -1) & "' WHERE [Megnevezés]='" & SqlT(r.Tetelek(nIndex).cMegnevezes, -1, -1) & "'", -1, -1, False, "id")
          End If

          dtTetel = SQL.Sql2DataTableTranzakcioban("SELECT * FROM pt_t_tetel WHERE [Megnevezés]='" & SqlT(r.Tetelek(nIndex).cMegnevezes, -1, -1) & "' LIMIT 1")
        End If
        ' An unmatched item is created with zero prices, the matched unit and VAT, an uppercased
        ' code and the order's account numbers, then re-read by its new id.
        If dtTetel.Rows.Count = 0 Then
          'nincs ilyen tétel:
          SQL.Add2Transaction("INSERT INTO pt_t_tetel SET " &
                              "[Megnevezés]='" & SqlT(r.Tetelek(nIndex).cMegnevezes, -1, -1) & "'," &
                              "[pt_t_mennyisegiegyseg_id]=" & dtMennyisegiEgyseg.Rows(nMennyisegiEgysegIndex)("id") & "," &
                              "[ENG]=''," &
                              "[GER]=''," &
                              "[SLK]=''," &
                              "[ROM]=''," &
                              "[ITA]=''," &
                              "[Szolgáltatás]=FALSE," &
                              "[Besorolási szám]='" & SqlT(r.Tetelek(nIndex).cVtszSzj, -1, -1) & "'," &
                              "[Cikkszám]='" & UCase(SqlT(r.Tetelek(nIndex).cCikkszam, -1, -1)) & "'," &
                              "[Vonalkód]='" & SqlT(r.Tetelek(nIndex).cVonalkod, -1, -1) & "'," &
                              "[Eladási nettó egységár]=0," &
                              "[Eladási bruttó egységár]=0," &
                              "[Főkönyvi szám belföldre]='" & SqlT(r.Tetelek(nIndex).cFokonyviSzam_Belfoldre, -1, 20) & "'," &
                              "[Főkönyvi szám külföldre]='" & SqlT(r.Tetelek(nIndex).cFokonyviSzam_Kulfoldre, -1, 20) & "'," &
                              "[pt_t_afakulcs_id]=" & dtAfa.Rows(nTorzsAfaIndex)("id") & "," &
                              "[Pénznem]='" & SqlT(dtBankszamla.Rows(0)("Pénznem"), -1, -1) & "'," &
                              "[Aktív]=TRUE", pt_t_tetel_id, -1, False, "id")
          ' This re-read is superseded by the view read after the If, which every path reaches.
          dtTetel = SQL.Sql2DataTableTranzakcioban("SELECT * FROM pt_t_tetel WHERE [id]=" & CStr(pt_t_tetel_id) & " LIMIT 1")
        Else
          'ilyen tétel már van:
          'egycszer kiírja, nehogy lemaradjon (számunkra fontos az mennyiségi egység!):
          If dtTetel.Rows(0)("pt_t_mennyisegiegyseg_id") <> dtMennyisegiEgyseg.Rows(nMennyisegiEgysegIndex)("id") Then
            Err.Raise(1, , "Figyelmeztetés: a mértékegység " & " " & r.Tetelek(nIndex).cMegnevezes & " tétel mennyiségi egysége eltér a tételtörzsben megadottétól.")
          End If
          ' An empty or "-" classification number and an empty remark are filled from the master
          ' item.
          If Strim(r.Tetelek(nIndex).cVtszSzj, "", False) = "" Or Strim(r.Tetelek(nIndex).cVtszSzj, "", False) = "-" Then
            r.Tetelek(nIndex).cVtszSzj = Strim(dtTetel.Rows(0)("Besorolási szám"), "", False)
          End If
          If Strim(r.Tetelek(nIndex).cMegjegyzes, "", False) = "" Then
            r.Tetelek(nIndex).cMegjegyzes = Strim(dtTetel.Rows(0)("Tétel megjegyzés"), "", False)
          End If
          pt_t_tetel_id = dtTetel.Rows(0)("id")
        End If

        ' The view supplies VAT rate, VAT name and unit for the line, so the master's VAT applies
        ' even though the order's VAT name was only validated.
        dtTetel = SQL.Sql2DataTableTranzakcioban("SELECT * FROM pt_v_t_tetel WHERE [id]=" & CStr(pt_t_tetel_id) & " LIMIT 1")

        ' The net value is unit price times quantity, for example 3 × 1000 = 3000. VAT and gross
        ' come from Afa and Brutto with the item's rate, and Sorrend runs from 1 in order
        ' sequence.
        SQL.Add2Transaction("INSERT INTO pt_m_bizonylat_tetel SET " &
                            "[pt_m_bizonylat_fej_id]=" & pt_m_bizonylat_fej_id & "," &
                            "[pt_t_tetel_id]=" & CStr(pt_t_tetel_id) & "," &
                            "[Tétel megnevezés]='" & SqlT(dtTetel.Rows(0)("Megnevezés"), -1, -1) & "'," &
                            "[Tétel megnevezés elsődleges]='" & SqlT(dtTetel.Rows(0)("Megnevezés"), -1, -1) & "'," &
                            "[Tétel megnevezés másodlagos]=''," &
                            "[Megjegyzés]='" & SqlT(r.Tetelek(nIndex).cMegjegyzes, -1, -1) & "'," &
                            "[Mértékegység]='" & SqlT(dtTetel.Rows(0)("Mértékegység"), -1, -1) & "'," &
                            "[Mértékegység elsődleges]='" & SqlT(dtTetel.Rows(0)("Mértékegység"), -1, -1) & "'," &
                            "[Mértékegység másodlagos]=''," &
                            "[Mennyiség]=" & SqlSzam(r.Tetelek(nIndex).nMennyiseg, False) & "," &
                            "[Tétel nettó egységár]=" & SqlSzam(r.Tetelek(nIndex).nEgysegarNetto, False) & "," &
                            "[Tétel bruttó egységár]=" & SqlSzam(Brutto(r.Tetelek(nIndex).nEgysegarNetto, dtTetel.Rows(0)("ÁFA kulcs")), False) & "," &
                            "[Tétel nettó érték]=" & SqlSzam(r.Tetelek(nIndex).nEgysegarNetto * r.Tetelek(nIndex).nMennyiseg, False) & "," &
                            "[Tétel ÁFA érték]=" & SqlSzam(Afa(r.Tetelek(nIndex).nEgysegarNetto * r.Tetelek(nIndex).nMennyiseg, dtTetel.Rows(0)("ÁFA kulcs")), False) & "," &
                            "[Tétel bruttó érték]=" & SqlSzam(Brutto(r.Tetelek(nIndex).nEgysegarNetto * r.Tetelek(nIndex).nMennyiseg, dtTetel.Rows(0)("ÁFA kulcs")), False) & "," &
                            "[ÁFA kulcs]=" & SqlSzam(dtTetel.Rows(0)("ÁFA kulcs"), False) & "," &
                            "[ÁFA neve]='" & SqlT(dtTetel.Rows(0)("ÁFA neve"), -1, -1) & "'," &
                            "[ÁFA neve elsődleges]='" & SqlT(dtTetel.Rows(0)("ÁFA neve"), -1, -1) & "'," &
                            "[ÁFA neve másodlagos]=''," &
                            "[Sorrend]=" & CStr(nIndex + 1) & "," &
                            "[pt_t_mennyisegiegyseg_id]=" & dtTetel.Rows(0)("pt_t_mennyisegiegyseg_id") & "," &
                            "[pt_t_afakulcs_id]=" & dtTetel.Rows(0)("pt_t_afakulcs_id") & "," &
                            "[Besorolási szám]='" & SqlT(dtTetel.Rows(0)("Besorolási szám"), -1, -1) & "'," &
                            "[Cikkszám]='" & SqlT(dtTetel.Rows(0)("Cikkszám"), -1, -1) & "'," &
                            "[Vonalkód]='" & SqlT(dtTetel.Rows(0)("Vonalkód"), -1, -1) & "'," &
                            "[EDI kód]='" & SqlT(dtTetel.Rows(0)("EDI kód"), -1, -1) & "'", -1, -1, False, "id")
      Next
      Dim nNettoErtek As Double, nAfaErtek As Double, nBruttoErtek As Double
      ' The header totals are worked out here, after all lines are queued.
      BizonylatNettoAfaBruttoErteke(pt_m_bizonylat_fej_id, nNettoErtek, nAfaErtek, nBruttoErtek, True)
      ' The real document number is drawn from the chosen block for this header, and both output
      ' values are set before commit.
      cElkeszultSzamlaSorszama = KovetkezoBizonylatSorszamKiirasa(dtTombok.Rows(0)("id"), pt_m_bizonylat_fej_id, Date.MinValue)
      nElkeszultSzamla_pt_m_bizonylat_fej_id = pt_m_bizonylat_fej_id
      ' Commits the customer, items, header and lines together.
      SQL.EndTransaction()

      ' Language fields are set after the commit, outside the transaction.
      NyelvmezokbeallitasaBizonylaton(pt_m_bizonylat_fej_id, 0, 0)


      Return True

    End Function

End Module
