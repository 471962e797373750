' Builds the column list and filter for the item picker combo, converts document type codes to and
' from display names, loads and saves every "set_"-prefixed settings control under a tab control,
' and fills the document block combo according to user group permissions. The current user's data
' in row 0 of dtPt_v_t_felhasznalo supplies the group id and the purchase-price hiding flag, so it
' must be loaded before these routines run. The remaining functions are small helpers for control
' lookup, article number prefixes, line counting, the update dialog and date formatting.
Imports System.Web
Imports System.IO
Imports System.Net.Http
Imports System.Management
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Text.Json
Imports Devart.Data.PostgreSql

Partial Module pt

    ''' <summary>
    ''' Module code passed to VanIlyenModul in TetelKivalasztoIni; when that module is present, the
    ''' own-stock and unit columns are added to the picker.
    ''' </summary>
    Public Const nModul_Keszlet = 40


    ''' <summary>
    ''' Collects the picker columns in Mezok and the row filter in cWhere, then hands both to
    ''' oUsrCmb.Ini. The order of Mezok matters because Mezok(0) is passed as the search column.
    ''' </summary>
    Public Sub TetelKivalasztoIni(ByRef oUsrCmb As usr_ComboKeresovel, lOsszes As Boolean, Optional nPt_t_tetel_csoport_id As Integer = 0, Optional lCsakKeszleten As Boolean = False, Optional lSzolgaltatasokElrejtese As Boolean = False, Optional nPt_t_ugyfel_id As Integer = 0, Optional nCelPenznemArfolyamaHufra As Double = 1,
                                    Optional lDistinct As Boolean = False, Optional lCsakSzolgaltatasok As Boolean = False, Optional nKeszletAlaputetelValasztashoz_pt_t_raktarak_id As Integer = 0)
        Dim cWhere As String = ""

        ' Starting with a non-empty condition lets every later clause simply begin with "AND ".
        cWhere = "[Aktív]=TRUE "
        If nPt_t_tetel_csoport_id > 0 Then cWhere = cWhere & "AND pt_t_tetel_csoport_id=" & nPt_t_tetel_csoport_id & " "

        If lSzolgaltatasokElrejtese Then
            cWhere = cWhere & "AND [Szolgáltatás]=FALSE "
        End If
        If lCsakSzolgaltatasok Then
            cWhere = cWhere & "AND [Szolgáltatás]=TRUE "
        End If

        Dim Mezok() As String = Nothing

        ' This setting chooses which column the picker searches on. An empty value is handled the
        ' same as "Megnevezés".
        Dim cTetelKivalasztas As String = CStr(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_cmb_TetelKivalasztasaUjBizonylatKeszitesekor", ""))

        Select Case cTetelKivalasztas

            Case "Megnevezés", ""
                ' When the plant module is on, the full plant name becomes the only search column,
                ' and the article number and barcode settings are not consulted.
                If pt_zennotor.lBekapcsolva Then
                    cTetelKivalasztas = "Növény teljes megnevezés"
                    ' Each append grows the upper bound by one. For example, "Megnevezés" with
                    ' both the article number and barcode settings on gives indexes 0 to 3:
                    ' Megnevezés, Cikkszám, Partner oldali cikkszámok, Vonalkód.
                    ReDim Preserve Mezok(0)
                    Mezok(UBound(Mezok, 1)) = cTetelKivalasztas
                Else
                    cTetelKivalasztas = "Megnevezés"
                    ReDim Preserve Mezok(0)
                    Mezok(UBound(Mezok, 1)) = "Megnevezés"
                    If CBool(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_CikkszamHasznalata", "")) Then
                        ReDim Preserve Mezok(UBound(Mezok, 1) + 1)
                        Mezok(UBound(Mezok, 1)) = "Cikkszám"
                        ReDim Preserve Mezok(UBound(Mezok, 1) + 1)
                        Mezok(UBound(Mezok, 1)) = "Partner oldali cikkszámok"
                    End If

                    If CBool(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_VonalkodHasznalata", "")) Then
                        ReDim Preserve Mezok(UBound(Mezok, 1) + 1)
                        Mezok(UBound(Mezok, 1)) = "Vonalkód"
                    End If
                End If

            Case "Cikkszám"
                ReDim Preserve Mezok(0)
                Mezok(UBound(Mezok, 1)) = "Cikkszám"
                ReDim Preserve Mezok(UBound(Mezok, 1) + 1)
                Mezok(UBound(Mezok, 1)) = "Megnevezés"
                If CBool(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_VonalkodHasznalata", "")) Then
                    ReDim Preserve Mezok(UBound(Mezok, 1) + 1)
                    Mezok(UBound(Mezok, 1)) = "Vonalkód"
                End If

            Case "Vonalkód"
                ReDim Preserve Mezok(0)
                Mezok(UBound(Mezok, 1)) = "Vonalkód"
                ReDim Preserve Mezok(UBound(Mezok, 1) + 1)
                Mezok(UBound(Mezok, 1)) = "Megnevezés"
                If CBool(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_CikkszamHasznalata", "")) Then
                    ReDim Preserve Mezok(UBound(Mezok, 1) + 1)
                    Mezok(UBound(Mezok, 1)) = "Cikkszám"
                End If
        End Select

        ' The shared columns follow the search columns, so the chosen search column stays at index
        ' 0.
        ReDim Preserve Mezok(UBound(Mezok, 1) + 1)
        Mezok(UBound(Mezok, 1)) = "Tétel ID"

        If CBool(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_VTSZSZJBekapcsolva", "")) Then
            ReDim Preserve Mezok(UBound(Mezok, 1) + 1)
            Mezok(UBound(Mezok, 1)) = "Besorolási szám"
        End If

        If CegObnoVik() Or CegQuaviNix() Then
            ReDim Preserve Mezok(UBound(Mezok, 1) + 1)
            Mezok(UBound(Mezok, 1)) = "Hivatalos listaár"
        End If


        ' LIMIT 1 only tests whether any cross-reference rows exist; the column is shown only when
        ' there is data for it.
        Dim dt As DataTable = SQL.Sql2DataTable("SELECT [id] FROM pt_t_tetel_keresztreferencia_cikkszam LIMIT 1", False, Nothing)
        If dt.Rows.Count > 0 Then
            ReDim Preserve Mezok(UBound(Mezok, 1) + 1)
            Mezok(UBound(Mezok, 1)) = "Keresztreferencia cikkszámok"
        End If
        dt.Dispose()

        ' The same existence probe decides whether the item group column is worth showing.
        dt = SQL.Sql2DataTable("SELECT * FROM pt_t_tetel_csoport LIMIT 1", False, Nothing)
        If dt.Rows.Count > 0 Then
            ReDim Preserve Mezok(UBound(Mezok, 1) + 1)
            Mezok(UBound(Mezok, 1)) = "Tétel csoport"
        End If
        dt.Dispose()

        ' A setting value of 1 adds two computed price columns that the database function
        ' calculates for this customer, one in HUF and one in the item's own currency. The
        ' customer id is written into the SQL text, and with the default of 0 the function
        ' receives 0.
        If EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_rdo_BeszerzesiArbolSzamoljonEladasiArat", "") = 1 Then
            ReDim Preserve Mezok(UBound(Mezok, 1) + 1)
            Mezok(UBound(Mezok, 1)) = "UgyfelEgyediNettoAra(" & nPt_t_ugyfel_id & ",[pt_t_tetel_id],'HUF')::decimal(12,2) AS [Nettó eladási ár árrés alapján HUF]"
            ReDim Preserve Mezok(UBound(Mezok, 1) + 1)
            Mezok(UBound(Mezok, 1)) = "UgyfelEgyediNettoAra(" & nPt_t_ugyfel_id & ",[pt_t_tetel_id],[Pénznem])::decimal(12,2) AS [Nettó eladási ár árrés alapján]"
        End If
        ReDim Preserve Mezok(UBound(Mezok, 1) + 1)
        Mezok(UBound(Mezok, 1)) = "Pénznem"

        If VanIlyenModul(nModul_Keszlet, False) Then
            ReDim Preserve Mezok(UBound(Mezok, 1) + 1)

            ' The group id comes from AktCsoportIDHaVanEngedelyBeallitvaRaktarra, which gives 0
            ' when no warehouse permissions are defined.
            Mezok(UBound(Mezok, 1)) = "SajatKeszleten(" & AktCsoportIDHaVanEngedelyBeallitvaRaktarra() & ",[pt_t_tetel_id]) AS [Saját készleten]"
        End If

        If VanIlyenModul(nModul_Keszlet, False) Then
            ReDim Preserve Mezok(UBound(Mezok, 1) + 1)
            Mezok(UBound(Mezok, 1)) = "Mértékegység"
        End If

        ReDim Preserve Mezok(UBound(Mezok, 1) + 1)
        Mezok(UBound(Mezok, 1)) = "Tétel megjegyzés"

        If pt_zennotor.lBekapcsolva Then
            ReDim Preserve Mezok(UBound(Mezok, 1) + 1)
            Mezok(UBound(Mezok, 1)) = "Növény csomagolás"
            ReDim Preserve Mezok(UBound(Mezok, 1) + 1)
            Mezok(UBound(Mezok, 1)) = "Növény méret"
            ReDim Preserve Mezok(UBound(Mezok, 1) + 1)
            Mezok(UBound(Mezok, 1)) = "Növény szaporító"
            ReDim Preserve Mezok(UBound(Mezok, 1) + 1)
            Mezok(UBound(Mezok, 1)) = "Növény formára vágott"
        End If

        ' Purchase price and VAT columns are left out for users whose row has the hiding flag set.
        If Not dtPt_v_t_felhasznalo.Rows(0)("Beszerzési árak elrejtése") Then

            ReDim Preserve Mezok(UBound(Mezok, 1) + 1)
            Mezok(UBound(Mezok, 1)) = "Beszerzési nettó egységár"
            ReDim Preserve Mezok(UBound(Mezok, 1) + 1)
            Mezok(UBound(Mezok, 1)) = "Beszerzési bruttó egységár"
            ReDim Preserve Mezok(UBound(Mezok, 1) + 1)
            Mezok(UBound(Mezok, 1)) = "ÁFA neve"

        End If

        ' The item id is always the last column, whatever settings applied.
        ReDim Preserve Mezok(UBound(Mezok, 1) + 1)
        Mezok(UBound(Mezok, 1)) = "pt_t_tetel_id"

        ' A warehouse id switches the source to the stock view, filtered to that warehouse. Only
        ' positive quantities are kept unless that warehouse allows negative stock, and lDistinct
        ' is only honoured here; the item view always gets False.
        If nKeszletAlaputetelValasztashoz_pt_t_raktarak_id > 0 Then

            If Not NegativKeszletMegengedett(nKeszletAlaputetelValasztashoz_pt_t_raktarak_id) Then cWhere += IIf(cWhere <> "", "AND ", "") & "[Mennyiség]>0 "
            cWhere += IIf(cWhere <> "", "AND ", "") & "[pt_t_raktarak_id]=" & nKeszletAlaputetelValasztashoz_pt_t_raktarak_id & " "

            oUsrCmb.Ini(Mezok, "pt_v_raktar_keszlet", cWhere, Mezok(0), lOsszes, lDistinct, False)
        Else
            oUsrCmb.Ini(Mezok, "pt_v_t_tetel", cWhere, Mezok(0), lOsszes, False, False)
        End If
    End Sub

    ''' <summary>
    ''' Gives the current user's group id only when at least one warehouse permission row exists,
    ''' and 0 otherwise. TetelKivalasztoIni passes the result to SajatKeszleten.
    ''' </summary>
    Public Function AktCsoportIDHaVanEngedelyBeallitvaRaktarra() As Integer


        Dim dtHany As DataTable = SQL.Sql2DataTable("SELECT COUNT(*) FROM pt_t_raktarak_engedelyek", False, Nothing)

        If Sval(dtHany.Rows(0)(0)) > 0 Then
            Return dtPt_v_t_felhasznalo.Rows(0)("pt_t_felhasznalocsoportok_id")
        Else
            Return 0
        End If

    End Function

    ''' <summary>
    ''' Searches all nested controls and returns the first match. When nothing matches, indexing the
    ''' empty result raises an error, which the handler turns into Nothing.
    ''' </summary>
    Public Function GetControl(ByRef fForm As Form, cControlName As String) As Control

        On Error GoTo hiba

        Dim cControl() As Control = fForm.Controls.Find(cControlName, True)

        Return cControl(0)

hiba:
        Err.Clear()

        Return Nothing

    End Function

    ''' <summary>
    ''' Returns the part of the item's article number up to and including the first configured
    ''' separator. The separators come as a comma-separated setting. For example, with "-"
    ''' configured and article number "AB-123", InStr gives 3 and SLeft is called with 3.
    ''' </summary>
    Public Function TetelId2CikkszamElotag(nPt_t_tetel_id) As String
        Dim cCikkszamElotag As String = ""
        Dim cSzurokFelsorolas As String = Strim(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_txt__CikkszamEloUtotagElvalaszto", ""), "", False)

        Dim cSzurok() As String = Split(cSzurokFelsorolas, ",")
        Dim cTalaltSzuro As String = ""
        Dim i, nTalalatHelye As Integer

        ' An id of zero or less returns an empty string without querying the database.
        If nPt_t_tetel_id <= 0 Then Return ""

        Dim dt As DataTable = SQL.Sql2DataTable("SELECT [Cikkszám] FROM pt_t_tetel WHERE [id]=" & nPt_t_tetel_id & " " & "LIMIT 1", False, Nothing)

        If dt.Rows.Count = 0 Then Return ""

        ' With no separators configured, the whole trimmed article number is returned.
        If cSzurokFelsorolas = "" Then Return Strim(dt.Rows(0)("Cikkszám"), "", False)

        ' Separators are tried in the order they are listed, and the first one found wins even if
        ' another occurs earlier. With "-,/" and "A/B-1", "-" is chosen at position 4.
        For i = 0 To UBound(cSzurok)


            nTalalatHelye = InStr(Strim(dt.Rows(0)("Cikkszám"), "", False), cSzurok(i))
            If nTalalatHelye > 0 Then
                cTalaltSzuro = cSzurok(i)
                Exit For
            End If
        Next

        ' If no separator occurs in the number, the whole number is used as the prefix.
        If cTalaltSzuro = "" Then
            cCikkszamElotag = Strim(dt.Rows(0)("Cikkszám"), "", False)
        Else
            cCikkszamElotag = SLeft(Strim(dt.Rows(0)("Cikkszám"), "", False), nTalalatHelye)
        End If

        Return cCikkszamElotag

    End Function

    ''' <summary>
    ''' Builds a form-qualified key such as "frmA_txtB". The control must be placed on a form,
    ''' because FindForm returns Nothing otherwise.
    ''' </summary>
    Function KontrolNeveFormal(c As Control) As String
        Return c.FindForm.Name & "_" & c.Name
    End Function


    Private Sub Anyagkarton_regi_megszunt_20211125(nPt_t_tetel_id As Integer, Optional nAlap_pt_t_raktarak_id As Integer = 0)
        Dim bMindHSfile_e As Boolean = True

        Dim frm As frm_x_SqlMutatSzurNyomtat
    End Sub


    ''' <summary>
    ''' Maps document type codes 1 to 6 to translated names. Any other code is returned as its
    ''' number converted to text, for example 9 becomes "9".
    ''' </summary>
    Public Function Biztip2Nev(nBiztip As Integer) As String

        Select Case nBiztip
            Case 6
                Return pt_dic.x("Kimenő rendelés")
            Case 4
                Return pt_dic.x("Árajánlat")
            Case 1
                Return pt_dic.x("Díjbekérő")
            Case 5
                Return pt_dic.x("Rendelés")
            Case 2
                Return pt_dic.x("Szállítólevél")
            Case 3
                Return pt_dic.x("Számla")
        End Select

        Return nBiztip

    End Function

    ''' <summary>
    ''' The inverse of Biztip2Nev. The name is passed through UA before it is compared with the
    ''' upper-case labels, and two aliases each map to 5 and to 2. Unmatched text falls back to Sval
    ''' of the name.
    ''' </summary>
    Public Function Nev2Biztip(cBiztipNev As String) As Integer

        cBiztipNev = UA(cBiztipNev, -1)
        Select Case cBiztipNev
            Case "KIMENŐ RENDELÉS"
                Return 6
            Case "ÁRAJÁNLAT"
                Return 4
            Case "DÍJBEKÉRŐ"
                Return 1
            Case "RENDELÉS", "BEJÖVŐ RENDELÉS"
                Return 5
            Case "SZÁLLÍTÓ", "SZÁLLÍTÓLEVÉL"
                Return 2
            Case "SZÁMLA"
                Return 3
        End Select

        Return Sval(cBiztipNev)

    End Function

    ''' <summary>
    ''' Counts lines by reading until Peek reports the end, so an empty file gives 0. Any error,
    ''' such as a missing file, jumps to the handler and returns -1.
    ''' </summary>
    Public Function SorokSzamaTextfileban(cFileNeve As String) As Integer

        On Error GoTo hiba

        Dim nSor As Integer = 0
        Dim sr As New StreamReader(cFileNeve)
        While sr.Peek() <> -1
            nSor = nSor + 1
            sr.ReadLine()
        End While
        Call sr.Close()
        Return nSor
hiba:
        Return -1
    End Function

    ''' <summary>
    ''' Loads the stored value into every control under the tab control whose name starts with
    ''' "set_", using the given settings group. BeallitasokMentese saves the same controls.
    ''' </summary>
    Public Sub BeallitasokFelolvasasa(ByRef oTabControl As TabControl, Optional nBeallitasCsoportId As Integer = 0)

        Dim cControls As New List(Of Control)
        For Each c As Control In FindControlRecursive(cControls, oTabControl)
            If SLeft(c.Name, 4) = "set_" Then
                EgyBeallitasVisszaolvasasaVezerloAlapjan(c, nBeallitasCsoportId)
            End If
        Next

        Dim lBeallitasMuszerfalonElerheto As Boolean = True
    End Sub

    ''' <summary>
    ''' Walks the tree depth-first, adding the parent before its children. It appends to the
    ''' caller's list and returns that same list, so the tab control itself is included.
    ''' </summary>
    Private Function FindControlRecursive(list As List(Of Control), parent As Control) As List(Of Control)

        If parent Is Nothing Then
            Return list
        End If

        list.Add(parent)

        For Each child As Control In parent.Controls
            FindControlRecursive(list, child)
        Next

        Return list

    End Function

    ''' <summary>
    ''' Mirror of BeallitasokFelolvasasa: saves each "set_" control's value under the given settings
    ''' group.
    ''' </summary>
    Public Sub BeallitasokMentese(ByRef oTabControl As TabControl, Optional nBeallitasCsoportId As Integer = 0)

        Dim cControls As New List(Of Control)

        For Each c As Control In FindControlRecursive(cControls, oTabControl)
            If SLeft(c.Name, 4) = "set_" Then
                EgyBeallitasMenteseVezerloAlapjan(c, True, "", nBeallitasCsoportId)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Fills the combo with the active blocks of the given document type, optionally limited to
    ''' blocks that need packaging details.
    ''' </summary>
    Public Sub ValaszthatoBiztombokComboFeltolt(cmb As System.Windows.Forms.ComboBox, nPt_x_bizonylattipus_id As Integer, lOsszes As Boolean, Optional lCsakCsomagolasosTombok As Boolean = False)


        ' Group 1, or a group with no block restrictions, sees every active, unmodified block.
        ' Other groups see only the blocks the permissions view grants to their group id.
        If drPt_v_t_felhasznalo_akt("pt_t_felhasznalocsoportok_id") = 1 Or Not FelhasznalonakVanBizonylatraKorlatozasa() Then
            SQL.Sql2ComboBox("SELECT [Tömb elnevezése],[id] FROM pt_t_bizonylat_tombok WHERE [Módosítva]=FALSE " &
                             "AND [pt_x_bizonylattipus_id]=" & nPt_x_bizonylattipus_id & " " &
                             IIf(lCsakCsomagolasosTombok, "AND [Csomagolási jellemzők megadása szükséges]=TRUE ", "") &
                             "AND [Aktív]=TRUE", cmb, Nothing, lOsszes, "", "Összes")
        Else
            SQL.Sql2ComboBox("SELECT [Tömb elnevezése],[pt_t_bizonylat_tombok_id] " &
                             "FROM pt_v_t_bizonylat_tombok_engedelyek " &
                             "WHERE [pt_x_bizonylattipus_id]=" & nPt_x_bizonylattipus_id & " " &
                             "AND [Aktív]=TRUE " &
                             "AND " &
                             "pt_t_felhasznalocsoportok_id=" & dtPt_v_t_felhasznalo.Rows(0)("pt_t_felhasznalocsoportok_id") & " " &
                             IIf(lCsakCsomagolasosTombok, "AND [Csomagolási jellemzők megadása szükséges]=TRUE ", "") &
                             "", cmb, Nothing, lOsszes, "", "Összes")
        End If
    End Sub

    ''' <summary>
    ''' True when the user's group has at least one row in the block permissions view; LIMIT 1 is
    ''' enough because only existence matters.
    ''' </summary>
    Public Function FelhasznalonakVanBizonylatraKorlatozasa() As Boolean

        Dim dt As DataTable = SQL.Sql2DataTable("SELECT pt_t_bizonylat_tombok_id " & _
                                                "FROM pt_v_t_bizonylat_tombok_engedelyek " & _
                                                "WHERE pt_t_felhasznalocsoportok_id=" & dtPt_v_t_felhasznalo.Rows(0)("pt_t_felhasznalocsoportok_id") & " " & _
                                                "LIMIT 1", False, Nothing)

        If dt.Rows.Count() = 0 Then Return False Else Return True

    End Function

    ''' <summary>
    ''' Shows the update dialog modally in the centre of the screen, titled with the main menu
    ''' item's text passed through R.
    ''' </summary>
    Public Sub UjVerzioEllenorzese(fOwner As Form, oSender As Object)

        Dim fUjVerzio As New frm_F_UjVerzioEllenorzeseEsFrissites_2017

        fUjVerzio.Text = R(frm_Main_ref.ÚjVerzióEllenőrzéseToolStripMenuItem.Text)

        fUjVerzio.StartPosition = FormStartPosition.CenterScreen

        fUjVerzio.ShowDialog()

    End Sub

    ''' <summary>
    ''' Formats the date with the module-wide cDatumFormat pattern.
    ''' </summary>
    Public Function EvHoNap(d As Date) As String
        Return Format(d, cDatumFormat)
    End Function

End Module
