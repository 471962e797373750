' Shared helpers for the application's forms and the SQL helper object. They fill combo boxes with
' payment methods and priorities, turn a scanned code into an item id, and file attached
' documents. They also queue service status changes, check e-mail lists, build a
' warehouse-permission filter, find open MDI child forms, export a document to XML and read a
' customer-specific net price. Most helpers build SQL text by concatenation, escape strings
' through SqlT, and take the current user from the first row of dtPt_v_t_felhasznalo. The two
' transaction helpers only hand statements to Add2Transaction, so the caller decides when they run
' together.
Imports System.Data.SqlClient
Imports System.IO
Imports Devart.Data.PostgreSql
Imports System.Drawing.Printing
Imports System.Net.Mail

Partial Module pt


    Public Sub FizetesiMod2Cmb(ByRef cmb As ComboBox, Optional lCsakAzonnaliKifizetesuek As Boolean = False, Optional lOsszes As Boolean = True)
        Dim cNyelv As String = "Fizetési mód"
        ' For any language other than HUN, the column whose name equals the language code is read,
        ' so pt_t_fizetesimod needs one label column per target language.
        If pt_dic.Celnyelv <> "HUN" Then cNyelv = pt_dic.Celnyelv
        SQL.Sql2ComboBox("SELECT [" & cNyelv & "],[id] FROM pt_t_fizetesimod " &
                         IIf(lCsakAzonnaliKifizetesuek, "WHERE [Számlát állítsa kifizetettre]=TRUE ", "") &
                         "ORDER BY 1", cmb, , lOsszes)
    End Sub

    ''' <summary>
    ''' Searches the item barcode view first and the stock serial numbers second, then returns the
    ''' item id, or 0 when neither matches. The ByRef flags are only ever set to True, never reset,
    ''' so the caller must start them at False.
    ''' </summary>
    Public Function Vonalkod2tetelId(cVonalkod As String, Optional ByRef lGyariszamosTetel As Boolean = False, Optional ByRef lGyariszamotOlvasottbe As Boolean = False, Optional ByRef nGyujtoMennyiseg As Integer = 1) As Integer
        Dim rsTetel As DataTable
        rsTetel = SQL.Sql2DataTable("SELECT pt_v_t_tetel_vonalkodok_union.[pt_t_tetel_id],pt_t_tetel.[Gyári szám használata],[Mennyiség gyűjtő vonalkód esetében] FROM pt_v_t_tetel_vonalkodok_union LEFT JOIN pt_t_tetel ON pt_t_tetel.id=pt_v_t_tetel_vonalkodok_union.[pt_t_tetel_id] WHERE pt_v_t_tetel_vonalkodok_union.[Vonalkód]='" & SqlT(cVonalkod) & "' LIMIT 1")
        If rsTetel.Rows.Count = 1 Then
            If rsTetel.Rows(0)("Gyári szám használata") Then
                lGyariszamosTetel = True
                Return rsTetel.Rows(0)("pt_t_tetel_id")
            Else
                ' Only the non-serial branch sets the collective quantity, so for a
                ' serial-numbered item nGyujtoMennyiseg keeps the caller's value, 1 by default.
                nGyujtoMennyiseg = rsTetel.Rows(0)("Mennyiség gyűjtő vonalkód esetében")
                Return rsTetel.Rows(0)("pt_t_tetel_id")
            End If
        Else
            ' The serial-number fallback runs only when that setting is on; without it an unknown
            ' code returns 0 at once.
            If EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_GyariSzamHasznalata",) Then
                Dim rsGyariSzam As DataTable = SQL.Sql2DataTable("SELECT pt_raktar_keszlet.[pt_t_tetel_id] FROM pt_raktar_keszlet_gyariszam LEFT JOIN pt_raktar_keszlet ON pt_raktar_keszlet.id=pt_raktar_keszlet_gyariszam.[pt_raktar_keszlet_id] WHERE pt_raktar_keszlet_gyariszam.[Gyári szám]='" & SqlT(cVonalkod) & "' LIMIT 1")
                ' A match here means a single serial number was scanned, so both flags are raised
                ' and the stock row's item id is returned.
                If rsGyariSzam.Rows.Count = 1 Then
                    lGyariszamosTetel = True
                    lGyariszamotOlvasottbe = True
                    Return rsGyariSzam.Rows(0)("pt_t_tetel_id")
                Else ' Nem gyűjtődoboz és nem gyári szám
                    Return 0
                End If
            Else
                Return 0
            End If
        End If
    End Function

    Public Sub FontossagCmbFeltolt(cmb As ComboBox, Optional lOsszes As Boolean = False, Optional nAlapertelmezettFontossag As Fontossag = Fontossag.Normal)
        ' DropDownList stops free typing, so SelectedValue is always one of the loaded ids.
        cmb.DropDownStyle = ComboBoxStyle.DropDownList
        SQL.Sql2ComboBox("SELECT [Fontosság],[id] FROM pt_x_fontossag ORDER BY [id]", cmb, Nothing, lOsszes)
        ' The default is chosen by id after loading, which works because the SELECT puts id in the
        ' value column.
        cmb.SelectedValue = nAlapertelmezettFontossag
    End Sub

    ''' <summary>
    ''' Gives the next serial number in the chosen register and queues the filing row, with the
    ''' current user as sender, recipient and handler, direction 1 and every date set to now. It
    ''' then queues the recipient row and saves each listed file under a name built from the new
    ''' filing id.
    ''' </summary>
    Public Sub FileSzkennelVagyCsatol2Iktatas(ByRef usr As usr_FileSzkennelVagyCsatol, nPt_t_doku_iktatokonyv_id As Integer, nPt_t_ugyfel_id As Integer, cSzovegesFeljegyzes As String, nPt_sz_bejelentetthiba_id As Integer)

        Dim cSQL As String
        Dim rsIktatokonyv As DataTable
        Dim nSorszam As Integer
        Dim nPt_doku_iktatas_id As Integer = 0

        ' An aggregate with no GROUP BY returns one row even for an empty register, so that case
        ' gets its number from Sval applied to NULL, plus one.
        rsIktatokonyv = SQL.Sql2DataTable("SELECT MAX([Sorszám]) FROM pt_doku_iktatas WHERE [pt_t_doku_iktatokonyv_id]=" & nPt_t_doku_iktatokonyv_id)
        If rsIktatokonyv.Rows.Count = 0 Then
            nSorszam = 1
        Else
            nSorszam = Sval(rsIktatokonyv.Rows(0)(0)) + 1
        End If

        cSQL = "INSERT INTO pt_doku_iktatas SET [Iktatás dátuma]='" & SQL.SqlDatum(Now) & "',[Sorszám]=" & nSorszam & ",[pt_sz_bejelentetthiba_id]=" & nPt_sz_bejelentetthiba_id & ",[Csatolt dokumentumok száma]=" & usr.lst_Fileok.Items.Count & ",[pt_t_felhasznalo_id]=" & dtPt_v_t_felhasznalo.Rows(0)("id") & "," &
                     "[Címzett pt_t_felhasznalo_id]=" & dtPt_v_t_felhasznalo.Rows(0)("id") & "," &
                     "[Látta a címzett]=TRUE," &
                     "[pt_x_irany_id]=1," &
                     "[pt_t_doku_iktatokonyv_id]=" & nPt_t_doku_iktatokonyv_id & "," &
                     "[Érkezés-küldés dátuma]='" & sql.SqlDatum(Now) & "'," &
                     "[Elintézés határideje]='" & sql.SqlDatum(Now) & "'," &
                     "[Elintézte pt_t_felhasznalo_id]=" & dtPt_v_t_felhasznalo.Rows(0)("id") & "," &
                     "[pt_t_ugyfel_id]=" & nPt_t_ugyfel_id & "," &
                     "[Tárgy]='" & "szerviz plusz dokumentum" & "'," &
                     "[Kulcsszó 1]='',[Kulcsszó 2]='',[Kulcsszó 3]='',[Szöveges feljegyzés]='" & SqlT(cSzovegesFeljegyzes) & "'"
        ' The id variable goes to Add2Transaction with the "id" key column, and the next insert
        ' and the file names use whatever value it holds after this call.
        SQL.Add2Transaction(cSQL, nPt_doku_iktatas_id, , , "id")

        SQL.Add2Transaction("INSERT INTO pt_doku_iktatas_kaptak SET [pt_doku_iktatas_id]=" & nPt_doku_iktatas_id & ",[pt_t_felhasznalo_id]=" & dtPt_v_t_felhasznalo.Rows(0)("id") & ",[Dátum]='" & SQL.SqlDatum(Now) & "',[Elintézve vagy átadva]=FALSE,[Címzett]=TRUE", , , , "id")
        For nI As Integer = 0 To usr.lst_Fileok.Items.Count - 1
            ' Names use an eight-digit filing id and a one-based three-digit index, so filing id
            ' 42 with its second file gives D_00000042_002.
            SaveFile2Database(usr.lst_Fileok.Items(nI), -1, "D_" & Format(nPt_doku_iktatas_id, "00000000") & "_" & Format(nI + 1, "000"))
        Next

    End Sub


    Public Function EmailErvenyes(email As String, Optional lLehetUres As Boolean = False) As Boolean
        ' In Visual Basic, Nothing compares equal to "", so a null address takes the same path as
        ' an empty one.
        If email = "" Then
            If lLehetUres Then
                Return True
            Else
                Return False
            End If
        End If
        email = Trim(email)
        Dim cTemp As String()

        cTemp = Split(email, ";")
        For nI As Integer = 0 To UBound(cTemp)
            If InStr(cTemp(nI), " ") > 0 Then Return False
            Try
                Dim m = New MailAddress(cTemp(nI))
            Catch
                Return False
            End Try
        Next
        Return True

    End Function


    ''' <summary>
    ''' Builds a parenthesised OR list of the warehouse ids allowed for the current user's group,
    ''' plus rows with no warehouse. For ids 3 and 5 the result is "([f]=3 OR [f]=5  OR [f] IS NULL
    ''' ) ".
    ''' </summary>
    Public Function W_RaktarakEngedelyei(Optional cPt_t_raktarak_id_mezo_neve As String = "pt_t_raktarak_id") As String
        ' Ezt a stringet be kell építeni minden lekérdezésbe, ahol van [Raktár] mező
        Dim cWhere As String = ""

        Dim rsRaktarEngedely As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_t_raktarak_engedelyek WHERE [pt_t_felhasznalocsoportok_id]=" & dtPt_v_t_felhasznalo.Rows(0)("pt_t_felhasznalocsoportok_id"))
        If rsRaktarEngedely.Rows.Count = 0 Then
            ' A group with no permission rows gets a condition that is always true, which means no
            ' restriction at all.
            Return "(1=1) "
        Else
            cWhere &= "("
            For nI As Integer = 0 To rsRaktarEngedely.Rows.Count - 1
                cWhere += ("[" & cPt_t_raktarak_id_mezo_neve & "]=" & rsRaktarEngedely.Rows(nI)("pt_t_raktarak_id") & " ")
                If nI < rsRaktarEngedely.Rows.Count - 1 Then cWhere &= "OR "
            Next
            cWhere &= " OR [" & cPt_t_raktarak_id_mezo_neve & "] IS NULL "
            ' The trailing space lets callers append the next SQL keyword directly.
            cWhere &= ") "
        End If

        Return cWhere
    End Function

    ''' <summary>
    ''' Queues a log row, stamped with Snow, the acting user, the new assignee, the new status and
    ''' the note, then an update of the ticket's status, Rontott flag and dedicated user. Both
    ''' statements go into the same pending transaction.
    ''' </summary>
    Public Sub SzervizStatuszValtoztatasa_Tranzakcioban(nPt_sz_bejelentetthiba_id As Integer, nUj_pt_t_sz_statusz_id As Integer, cFeljegyzes As String, nUj_Pt_t_felhasznalo_id As Integer, lRontott As Boolean)

        SQL.Add2Transaction("INSERT INTO pt_sz_bejelentetthiba_statusz_naplo SET " &
                                       "[Feljegyzés kelt]='" & SQL.SqlDatum(Snow) & "'," &
                                       "[pt_t_felhasznalo_id]=" & dtPt_v_t_felhasznalo.Rows(0)("id") & "," &
                                       "[Új pt_t_felhasznalo_id]=" & nUj_Pt_t_felhasznalo_id & "," &
                                       "[pt_sz_bejelentetthiba_id]=" & nPt_sz_bejelentetthiba_id & "," &
                                       "[pt_t_sz_statusz_id]=" & nUj_pt_t_sz_statusz_id & "," &
                                       "[Feljegyzés]='" & SqlT(cFeljegyzes) & "'", , , , "id")


        SQL.Add2Transaction("UPDATE pt_sz_bejelentetthiba SET [pt_t_sz_statusz_id]=" & nUj_pt_t_sz_statusz_id & ",[Rontott]=" & IIf(lRontott, "TRUE", "FALSE") & "," &
                                       "[Dedikált szervizes pt_t_felhasznalo_id]=" & nUj_Pt_t_felhasznalo_id & " " &
                                       "WHERE [id]=" & nPt_sz_bejelentetthiba_id, , , , "id")

    End Sub

    Public Function VanNyitvaBizonylat() As Boolean
        ' Only the type names are compared. If a form of that type is already
        ' open, it is brought forward with an error marker and the caller gets True.
        Dim frmBizonylat As frm_M_UjBizonylatRogzitese = Nothing
        For Each frm As Form In frm_Main_ref.MdiChildren
            If GetType(frm_M_UjBizonylatRogzitese).Name = frm.GetType.Name Then
                frmBizonylat = frm
                frmBizonylat.Focus()
                frmBizonylat.BringToFront()
                ' The error marker is attached to the print button, so the user sees why the new
                ' document was blocked.
                SetError(frmBizonylat.cmd_BizonylatNyomtatása, frmBizonylat.ErrorProvider1, "Ezt a bizonylatot előbb be kell fejezni vagy le kell zárni.")
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Always reads the Hungarian name column, whatever the target language, and returns it
    ''' trimmed. When no default is set it warns and returns "".
    ''' </summary>
    Public Function AlapertelmezettFizetesiMod() As String
        Dim rsFizetesiMod As DataTable
        rsFizetesiMod = SQL.Sql2DataTable("SELECT [Fizetési mód] FROM pt_t_fizetesimod WHERE [Alapértelmezett]=TRUE LIMIT 1")
        If rsFizetesiMod.Rows.Count = 1 Then
            Return Strim(rsFizetesiMod.Rows(0)("Fizetési mód"))
        Else
            MsgBox(pt_dic.x("Nincs beállítva alapértelmezett fizetési mód a Törzsadatok / Fizetési módok menüpont alatt"), vbExclamation)
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Fills the dialog's combo from cSQL and shows it modally. On OK the chosen text and Sval of
    ''' its value come back ByRef with True. Otherwise they are cleared to "" and 0 and the result
    ''' is False.
    ''' </summary>
    Public Function ComboFormalValaszt(cSQL As String, cComboLabel As String, cInfotext As String, Optional ByRef cKivalasztottElem As String = "", Optional ByRef nKivalasztottElemID As Integer = 0, Optional lOsszes As Boolean = False, Optional cOsszesSzovege As String = "Összes", Optional lKotelezoValasztani As Boolean = True, Optional nAlapertelmezettID As Integer = -1) As Boolean

        Dim frmComboFormValaszt As New frm_x_ComboFormValaszt
        frmComboFormValaszt.Text = pt_dic.x(cComboLabel)
        frmComboFormValaszt.GroupBox1.Text = frmComboFormValaszt.Text
        frmComboFormValaszt.Label1.Text = pt_dic.x(cComboLabel) & ":"
        frmComboFormValaszt.Usr_InfoText1.Szoveg = cInfotext
        frmComboFormValaszt.lKotelezoValasztani = lKotelezoValasztani

        SQL.Sql2ComboBox(cSQL, frmComboFormValaszt.ComboBox1, , lOsszes, "", cOsszesSzovege)
        ' Only positive ids are passed on, so the default of -1 leaves the dialog's own preset
        ' unchanged.
        If nAlapertelmezettID > 0 Then frmComboFormValaszt.nAlapertelmezettID = nAlapertelmezettID
        If frmComboFormValaszt.ShowDialog = DialogResult.OK Then
            cKivalasztottElem = frmComboFormValaszt.ComboBox1.Text
            nKivalasztottElemID = Sval(frmComboFormValaszt.ComboBox1.SelectedValue)
            Return True
        Else
            cKivalasztottElem = ""
            nKivalasztottElemID = 0
            Return False
        End If

    End Function


    Public Sub GombhozTartozoMenuMegjelenitese(ByRef cnt As Object, ByRef cmnu As ContextMenuStrip, Optional lHaEgyElemeVanAkkorKattRa As Boolean = True)
        pt_dic.Control_Fordit(cmnu)
        ' A button on a form, of any button type, gets the menu above it and right-aligned with it.
        ' Any other object (a grid, a link, a tool strip item, a button on no form) places the
        ' menu above the mouse.
        If TypeOf cnt Is ButtonBase AndAlso CType(cnt, Control).Parent IsNot Nothing Then
            ' An X of minus the width difference right-aligns the menu with the button: a 150-wide
            ' menu on a 100-wide button starts at -50. An offset of minus the height puts the menu
            ' above the button.
            cmnu.Show(CType(cnt, Control), New Point((-1 * (cmnu.Width - cnt.Width)), (-1 * cmnu.Height)))
        Else
            cmnu.Show(Control.MousePosition.X, (Control.MousePosition.Y - cmnu.Height))
        End If
        ' A menu with one item is clicked straight away after being shown, which saves a pointless
        ' choice.
        If lHaEgyElemeVanAkkorKattRa Then If cmnu.Items.Count = 1 Then cmnu.Items(0).PerformClick()
    End Sub

    ''' <summary>
    ''' Returns the first MDI child whose type name matches exactly, case included, or Nothing when
    ''' none does.
    ''' </summary>
    Public Function FormKeres(cFormTipusNeve As String) As Form
        For Each frm As Form In frm_Main_ref.MdiChildren
            If frm.GetType.Name.ToString = cFormTipusNeve Then
                Return frm
            End If
        Next
        Return Nothing
    End Function


    ''' <summary>
    ''' Counts overlapping matches recursively, because each search restarts one character after the
    ''' last hit. For "aaa" and "aa" the result is 2. Count is ByRef and accumulates, so any value
    ''' the caller passes in is added to.
    ''' </summary>
    Public Function InStrCount(ByVal SourceString As String, ByVal SearchString As String, Optional ByRef StartPos As Integer = 0, Optional ByRef Count As Integer = 0) As Integer
        ' Id: pt.0020
        If SourceString.IndexOf(SearchString, StartPos) > -1 Then
            Count = Count + 1
            InStrCount(SourceString, SearchString, SourceString.IndexOf(SearchString, StartPos) + 1, Count)
        End If
        Return Count
    End Function

    Public Sub BizonylatKimasolasaXmlFileba(nPt_m_bizonylat_fej_id As Integer, Optional cFileName As String = "", Optional lBovitett As Boolean = True)

        Dim cKiemeneti_konyvtar As String
        Dim cXmlString As String
        Dim Nav As New cls_Szamla2NavXml

        ' An explicit file name skips all directory logic and is written as given.
        If cFileName = "" Then
            cKiemeneti_konyvtar = EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_reg_txt_BizonylatKiallitasUtanXmlExportIde")
            If Directory.Exists(cKiemeneti_konyvtar) Then
                cFileName = cKiemeneti_konyvtar
                ' With the per-customer setting on, a subfolder named from the document's customer
                ' is created when missing.
                If EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_BizonylatKiallitasUtanXmlExportIde_Cegenkent") Then
                    Dim rsUgyfel As DataTable
                    rsUgyfel = SQL.Sql2DataTable("SELECT [Ügyfél neve] FROM pt_m_bizonylat_fej WHERE [id]=" & nPt_m_bizonylat_fej_id & " LIMIT 1")
                    cFileName += "\" & String2validFilename(rsUgyfel.Rows(0)(0))
                    If Not Directory.Exists(cFileName) Then
                        Directory.CreateDirectory(cFileName)
                    End If
                End If
                ' Replace compares case-sensitively by default, so only a lowercase .pdf extension
                ' becomes .xml.
                cFileName += "\" & Replace(bizonylat_nyomtatas.PdfFileNeve(nPt_m_bizonylat_fej_id), ".pdf", ".xml")
            Else
                MsgBox(pt_dic.x("A Fájl / Beállítások / EDI fülön beállított XML export könyvtár nem elérhető, ezért a kész bizonylat adatait tartalmazó XML fájl nem jött létre. Könyvtár:") & vbCr & vbLf & cKiemeneti_konyvtar, MsgBoxStyle.Exclamation)
                ' When the configured directory is missing, nothing is written and the user is
                ' only warned.
                Exit Sub
            End If
        End If
        cXmlString = Nav.SzamlaKereseXmlben(nPt_m_bizonylat_fej_id, "", lBovitett, False)
        String2File(cXmlString, cFileName)

    End Sub

    Public Function BeszerzesiArbolSzamoljonEladasiAratNetto(nPt_t_tetel_id As Integer, nPt_t_ugyfel_id As Integer, cPenznem As String, ByRef cArMeghatarozasModja As String) As Double
        Dim rs As DataTable
        ' The price comes entirely from the database function UgyfelEgyediNettoAra, called with
        ' the customer, item and currency. Sval turns its single result cell into a Double.
        rs = SQL.Sql2DataTable("SELECT UgyfelEgyediNettoAra(" & nPt_t_ugyfel_id & "," & nPt_t_tetel_id & ",'" & SqlT(cPenznem) & "')")
        Return Sval(rs.Rows(0)(0))

    End Function


End Module
