' Collects loosely related helpers for the program's forms and database work: small dialogs that
' return the user's choice, array and text utilities, a tab-delimited file reader, and
' per-currency decimal lookups cached in static locals. It also includes SQL routines that
' recalculate HUF values on foreign-currency documents and append price-history rows. The database
' helpers build their statements as strings and run them through the shared SQL object.
' ArtortenetRekordokAktualizalasa and SaveBytes2DatabaseTranzakcioban depend on that object's
' transaction state.
Imports ICSharpCode.SharpZipLib.Core
Imports Newtonsoft.Json
Imports OnlineSzamla_30.Api.Models.Item
Imports System.Data
Imports System.Data.DataRowVersion
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.IO
Imports System.Reflection
Imports System.Text
Imports System.Web.Services.Description
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.StartPanel
Imports System.Xml
Imports Devart.Data.PostgreSql
Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Spreadsheet
Imports Microsoft.Identity.Client
Imports Microsoft.VisualBasic.ApplicationServices
Imports Microsoft.VisualBasic.PowerPacks
Imports PdfSharp
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf

Partial Module pt

   


    Public Function RobotFelhasznalo() As Boolean
        ' Any error, such as an empty user table with no row 0, jumps to HATAR and yields False.
        On Error GoTo HATAR
        If UA(dtPt_v_t_felhasznalo.Rows(0).Item("Bejelentkező név")) = "ROBOT" Then
            Return True
        End If
        ' A user that is not ROBOT leaves here with the function's default value, False.
        Exit Function
HATAR:
        Return False
    End Function


    Public Function CheckedListboxalValaszt(cSQL As String, cCaption As String, cDescription As String, Optional ByVal dt As DataTable = Nothing) As Integer()
        Dim frmInstance As New frm_x_CheckedListbox
        frmInstance.cSql = cSQL
        frmInstance.dt = dt
        frmInstance.Text = cCaption
        frmInstance.lbl_Info.Text = cDescription

        ' Returns the ids of the rows the user checked on OK; on any other result the caller gets
        ' Nothing and must check for it.
        If ShowForm(frmInstance, Nothing, Nothing, Nothing, True, False) = DialogResult.OK Then
            Return frmInstance.aBejeloltSorokId
        Else
            Return Nothing
        End If

    End Function


    Public Function ElolegreHivatkozoTetelMegnevezes(cTetelMegnevezes As String) As Boolean
        ' IndexOf must be greater than 0, so the phrase has to be preceded by text, e.g. "12 számú
        ' előlegszámla alapján levonás" gives True, while the phrase alone at position 0 gives
        ' False.
        If cTetelMegnevezes.IndexOf("számú előlegszámla alapján levonás") > 0 Then
            Return True
        Else
            Return False
        End If
    End Function


    Public Sub FillTetelCsoportCombo(ByRef cmb As ComboBox, lOsszes As Boolean)

        ' Items are sorted by group name; lOsszes and the "Összes" label are passed on to
        ' Sql2ComboBox.
        SQL.Sql2ComboBox("SELECT [Tétel csoport],[id] FROM pt_t_tetel_csoport ORDER BY [Tétel csoport] ", cmb, Nothing, lOsszes, "", "Összes")

    End Sub

    Public Function PenznemTizedesekSzama(cPenznem As String) As Integer

        ' These statics persist across all calls, so only the last currency found is cached;
        ' alternating currencies query the table every time, and later table changes are not seen
        ' while the same currency repeats.
        Static Dim cSavePenznem As String = ""
        Static Dim nSaveTizedes As Integer = 0

        If cPenznem = cSavePenznem Then
            Return nSaveTizedes
        End If

        Dim dTizedes As DataTable = SQL.Sql2DataTable("SELECT [Tizedesek használata] FROM pt_t_penznemekesbankszamlak WHERE [Pénznem]='" & SqlT(cPenznem, -1, -1) & "' LIMIT 1", False, Nothing)
        ' An unknown currency returns 0 without touching the cache, so the previous cached
        ' currency stays valid.
        If Not dTizedes.Rows.Count > 0 Then
            Return 0
        End If
        cSavePenznem = cPenznem

        ' The stored flag maps to a digit count: set gives 2 decimals, cleared gives 0.
        If CBool(dTizedes.Rows(0).Item("Tizedesek használata")) Then
            nSaveTizedes = 2
        Else
            nSaveTizedes = 0
        End If

        Return nSaveTizedes

    End Function

    Public Function PenznemTizedesekHasznalata(cPenznem As String) As Boolean


        ' These statics are separate from those in PenznemTizedesekSzama, so each function keeps
        ' its own one-entry cache.
        Static Dim cSavePenznem As String = ""
        Static Dim lSaveErtek As Boolean = False

        If cPenznem = cSavePenznem Then
            Return lSaveErtek
        End If

        Dim dTizedes As DataTable = SQL.Sql2DataTable("SELECT [Tizedesek használata] FROM pt_t_penznemekesbankszamlak WHERE [Pénznem]='" & SqlT(cPenznem, -1, -1) & "' LIMIT 1", False, Nothing)
        If Not dTizedes.Rows.Count > 0 Then
            Return False
        End If
        cSavePenznem = cPenznem

        lSaveErtek = BVal(dTizedes.Rows(0).Item("Tizedesek használata"))

        Return lSaveErtek

    End Function


    Public Function TombolDuplikaciokEltavolitasa(ByVal a As String()) As String()
        ' The default string comparer is case-sensitive, so "a" and "A" both stay; a Nothing array
        ' throws.
        Return New HashSet(Of String)(a).ToArray
    End Function


    Public Function TombOsszefuz(aTomb1 As String(), aTomb2 As String()) As String()

        ' When one side is Nothing the other array itself is returned, not a copy, so changes to
        ' the result affect the caller's array.
        If aTomb1 Is Nothing AndAlso aTomb2 Is Nothing Then
            Return New String() {}
        ElseIf aTomb1 Is Nothing Then
            Return aTomb2
        ElseIf aTomb2 Is Nothing Then
            Return aTomb1
        End If

        ' Example: {"a","b"} and {"c"} give a 3-slot array filled as a, b, c.
        Dim aErtek(aTomb1.Length + aTomb2.Length - 1) As String

        System.Array.Copy(aTomb1, aErtek, aTomb1.Length)
        System.Array.Copy(aTomb2, 0, aErtek, aTomb1.Length, aTomb2.Length)

        Return aErtek

    End Function


    Public Function FunkcioEzekenFulekenHasznalhato(tpAktualisTab As TabPage, ParamArray tpHasznalhatoTab As TabPage()) As Boolean

        For i As Integer = 0 To tpHasznalhatoTab.Count - 1
            ' Tabs are matched by Name, while the warning below lists their Text; with no allowed
            ' tabs passed, the warning always shows.
            If tpAktualisTab.Name = tpHasznalhatoTab(i).Name Then
                Return True
            End If
        Next
        Dim uzenet As String = ""
        uzenet &= "A funckió '" & tpAktualisTab.Text & "' fülön nem használható, csak itt:"
        For i As Integer = 0 To tpHasznalhatoTab.Count - 1
            uzenet &= vbCrLf & "-" & tpHasznalhatoTab(i).Text
        Next

        MsgBox(uzenet, vbExclamation, cTermekMegnevezese)
        Return False
    End Function


    Public Function RoviditettSzoveg(cMegnevezes As String, nMaxHossz As Integer) As String
        If cMegnevezes.Length <= nMaxHossz Then
            Return cMegnevezes
        End If

        Dim cRovidito As String = "…"
        ' The ellipsis takes one character, and each half gets the rest divided by 2, e.g.
        ' "ABCDEFGHIJ" with max 5 gives 4 \ 2 = 2 chars per side: "AB…IJ"; an odd remainder makes
        ' the result one shorter than nMaxHossz.
        Dim nTmpMaxHossz As Integer = nMaxHossz - cRovidito.Length

        Dim cElejeVegy2 = cMegnevezes.Substring(0, nTmpMaxHossz \ 2)
        Dim cVegeVegy2 = cMegnevezes.Substring(cMegnevezes.Length - (nTmpMaxHossz \ 2))

        Return cElejeVegy2 & cRovidito & cVegeVegy2
    End Function


    Public Function NyomtatoValasztoForm(cSzoveg As String) As bizonylat_nyomtatas.NyomtatasParameterei

        Dim frm As New frm_x_NyomtatoValaszto
        Dim ReturnValue As New bizonylat_nyomtatas.NyomtatasParameterei
        If cSzoveg <> "" Then      'túltöltjük az USRinfo_label1-et ha van szöveg
            frm.Usr_Info_label1.Szoveg = cSzoveg
        Else
            frm.Usr_Info_label1.Visible = False               'üres string esetén nem jelenítjük meg
        End If

        ' On cancel the caller gets a fresh default NyomtatasParameterei, not Nothing.
        If frm.ShowDialog = DialogResult.OK Then


            'Beállítjuk a formról nyomtatásra a nyomtatókat mindre.

            ReturnValue.cElsoPld_Priner = frm.cmb_Nyomtato.Text
            ReturnValue.cElsoPld_Talca = frm.cmb_Nyomtato.Text
            ReturnValue.cTobbiPld_Printer = frm.cmb_Nyomtato.Text
            ReturnValue.cTobbiPld_Talca = frm.cmb_Nyomtato.Text


            NyomtatoValasztoForm = ReturnValue
        Else
            NyomtatoValasztoForm = New bizonylat_nyomtatas.NyomtatasParameterei
        End If


    End Function


    Public Function DateTime2Date(dateTimeValue As DateTime) As String
        Return dateTimeValue.ToString("yyyy-MM-dd")
    End Function

    Public Function DatumBekerese(cSzoveg As String, dMinDate As DateTime, dMaxDate As DateTime,
                                  ByRef dKivalasztottDatum As DateTime) As Boolean

        Dim frm As New frm_x_DatumBekerese
        frm.lbl_Kiir.Text = cSzoveg
        ' MinDate and MaxDate are set before Value; the incoming dKivalasztottDatum must lie
        ' within them or the picker throws.
        frm.dtp_Datum.MinDate = dMinDate
        frm.dtp_Datum.MaxDate = dMaxDate
        frm.dtp_Datum.Value = dKivalasztottDatum
        frm.Text = "Dátum bekérése"
        If frm.ShowDialog = DialogResult.OK Then
            ' dKivalasztottDatum is overwritten only on OK, so on cancel the caller keeps its
            ' original value.
            dKivalasztottDatum = frm.dtp_Datum.Value
            Return True
        Else
            Return False
        End If

    End Function

    Function IsXml(text As String) As Boolean
        Try
            Dim doc As System.Xml.XmlDocument = New System.Xml.XmlDocument()
            ' Any parse failure, including empty or Nothing text, is caught and reported as False.
            doc.LoadXml(text)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function FileBeolvasKetdimanziosTombbe(fileNev As String) As String(,)

        Dim sorok As String() = System.IO.File.ReadAllLines(fileNev, System.Text.Encoding.UTF8)

        Dim sorokSzama As Integer = sorok.Length
        ' The column count comes from the first line, so an empty file fails on sorok(0), a
        ' shorter later line throws on tetelek(j), and extra fields on a line are dropped.
        Dim oszlopokSzama As Integer = sorok(0).Split(vbTab).Length

        Dim ertek(sorokSzama - 1, oszlopokSzama - 1) As String

        For i As Integer = 0 To sorokSzama - 1
            Dim tetelek() As String = sorok(i).Split(vbTab)
            For j As Integer = 0 To oszlopokSzama - 1
                ertek(i, j) = tetelek(j)
            Next
        Next

        Return ertek

    End Function

    Public Function FileBeolvasKetdimanziosTombbeGetFejlecIndex(ByRef aTomb As String(,), cFejlecOszlopNeve As String)

        ' Only row 0 is searched as the header; the first case-insensitive match wins and the
        ' index is returned as Object.
        For i As Integer = 0 To aTomb.GetLength(1) - 1
            If aTomb(0, i).Equals(cFejlecOszlopNeve, StringComparison.OrdinalIgnoreCase) Then
                Return i
            End If
        Next

        Throw New ArgumentException("A " & cFejlecOszlopNeve & " oszlop nem található a fejlécben.")

    End Function


    Public Sub NemHufBizonylatHufErtekeinekBeallitasa(Optional nPt_m_bizonylat_fej_id As Integer = 0)
        Dim cSQL As String = ""
        cSQL &= "SELECT DISTINCT pt_m_bizonylat_fej.[id],pt_m_bizonylat_fej.[Árfolyam] "
        cSQL &= "FROM pt_m_bizonylat_fej "
        cSQL &= "LEFT JOIN pt_m_bizonylat_tetel ON pt_m_bizonylat_tetel.[pt_m_bizonylat_fej_id]=pt_m_bizonylat_fej.[id] "
        cSQL &= "WHERE pt_m_bizonylat_fej.[Pénznem]<>'HUF' "
        cSQL &= "AND pt_m_bizonylat_fej.[Árfolyam]<>1 "
        ' With an id, that document is recalculated whatever its item values are. Without one,
        ' only documents are chosen that have an item with a nonzero net value whose HUF value
        ' equals the foreign-currency value in net or gross.
        If nPt_m_bizonylat_fej_id > 0 Then
            cSQL &= "AND pt_m_bizonylat_fej.[id]=" & nPt_m_bizonylat_fej_id & " "
        Else
            cSQL &= "AND pt_m_bizonylat_tetel.[Tétel nettó érték]<>0 "
            cSQL &= "AND (pt_m_bizonylat_tetel.[Tétel nettó érték]=pt_m_bizonylat_tetel.[Tétel nettó érték HUF] "
            cSQL &= "OR pt_m_bizonylat_tetel.[Tétel bruttó érték]=pt_m_bizonylat_tetel.[Tétel bruttó érték HUF]) "
        End If

        ' DISTINCT is needed because the join yields one row per item, and each document should be
        ' updated once.
        Dim tImp As DataTable = SQL.Sql2DataTable(cSQL, False, Nothing)

        For i As Integer = 0 To tImp.Rows.Count - 1
            ' Every item of the document is recalculated, e.g. rate 390 and net 10 give a net HUF
            ' of 3900.
            SQL.Sql2Execute("UPDATE pt_m_bizonylat_tetel " &
                              "SET [Tétel nettó érték HUF]=[Tétel nettó érték]*" & SqlSzam(tImp.Rows(i).Item("Árfolyam"), False) & "," &
                              "[Tétel bruttó érték HUF]=[Tétel bruttó érték]*" & SqlSzam(tImp.Rows(i).Item("Árfolyam"), False) & " " &
                              "WHERE [pt_m_bizonylat_fej_id]=" & SqlSzam(tImp.Rows(i).Item("id"), False),
                            False, -1, True, 60, -1, "", "id")
        Next

    End Sub


    Public Sub ArtortenetRekordokAktualizalasa(aPt_t_tetel_id As Integer())

        ' A history row is written only for items with a non-null price that have no history yet,
        ' or whose price or currency differs from the row with the latest Dátum; the creator is
        ' taken from row 0 of the current user table.
        Dim cSQL As String = "INSERT INTO pt_t_tetel_artortenet ([pt_t_tetel_id], [Eladási nettó egységár], [Pénznem], [Létrehozta pt_t_felhasznalo_id]) " &
                             "SELECT t.[id], t.[Eladási nettó egységár], t.[Pénznem], " & dtPt_v_t_felhasznalo.Rows(0).Item("id") & " " &
                             "FROM pt_t_tetel t " &
                             "LEFT JOIN ( " &
                             "    SELECT h1.[pt_t_tetel_id], h1.[Eladási nettó egységár], h1.[Pénznem] " &
                             "    FROM pt_t_tetel_artortenet h1 " &
                             "    INNER JOIN ( " &
                             "        SELECT [pt_t_tetel_id], MAX([Dátum]) AS MaxDatum " &
                             "        FROM pt_t_tetel_artortenet " &
                             "        GROUP BY [pt_t_tetel_id] " &
                             "    ) h2 ON h1.[pt_t_tetel_id] = h2.[pt_t_tetel_id] AND h1.[Dátum] = h2.MaxDatum " &
                             ") h ON t.[id] = h.[pt_t_tetel_id] " &
                             "WHERE t.[id] IN " & SQL.Array2WhereInhez(aPt_t_tetel_id) & " " &
                             "  AND t.[Eladási nettó egységár] IS NOT NULL " &
                             "  AND (h.[Eladási nettó egységár] IS NULL OR t.[Eladási nettó egységár] <> h.[Eladási nettó egységár] OR t.[Pénznem] <> h.[Pénznem])"

        ' Inside an open transaction the insert is queued so it commits or rolls back with the
        ' caller's other work; otherwise it runs at once.
        If SQL.lTransactionActive Then
            SQL.Add2Transaction(cSQL, -1, -1, False, "id")
        Else
            SQL.Sql2Execute(cSQL, False, -1, True, 60, -1, "", "id")
        End If

    End Sub


    Public Function UgyfelCsoportHasznalata() As Boolean
        ' Returns True as soon as the group table holds at least one row.
        Return If(SQL.Sql2DataTable("SELECT * FROM pt_t_ugyfel_csoport LIMIT 1", False, Nothing).Rows.Count = 0, False, True)
    End Function

    Public Sub EszamlaIdobelyegRendelesWeben()
        ' Dolgozom is switched on before the browser starts and off after; if Process.Start
        ' throws, the off call is skipped.
        Dolgozom(frm_Main_ref, True)
        Dim cAktivalokod As String = RegRead_AB("Aktiválókód", "", True, 0)
        Process.Start("https://most.zaldavik.example/megrendeles_eszamla_keszites?aktivalokod=" & cAktivalokod)
        Dolgozom(frm_Main_ref, False)
    End Sub

    Public Sub TetelOsszekapcsolasiListaMegtekintese(nSzulo_tetel_ID As Integer)

        Dim frm As New frm_t_Darabjegyzekek_Fa
        frm.nSzulo_tetel_ID = nSzulo_tetel_ID
        ShowForm(frm, Nothing, Form.ActiveForm, Nothing, True, True)

    End Sub

    Public Function CsakSzamMaradhatSqlLikehoz(szam As String) As String

        Dim result As New System.Text.StringBuilder

        For Each c As Char In szam
            If Char.IsDigit(c) Then
                result.Append(c)
                ' A % follows every digit and the trailing one is trimmed, e.g. "12-3a" gives
                ' "1%2%3" so a LIKE matches those digits in order with anything between them.
                result.Append("%")
            End If
        Next

        Return result.ToString.TrimEnd("%"c)

    End Function

    ' Adatbantartalmu byte tömb elmentése
    Function SaveBytes2DatabaseTranzakcioban(rawData As Byte(), nID As Integer, cTableName As String, cFileTartalmaMezoNeve As String) As Integer

        ' Table and column names go into the text unquoted, and only the byte content travels as a
        ' parameter.
        Dim updateQueryString As String = "UPDATE " & cTableName & " SET [" & cFileTartalmaMezoNeve & "]=? WHERE [id]=" & nID
        Dim Com As New PgSqlCommand
        Com.Connection = SQL.PGcon
        ' The command joins SQL.oTrans, so it must be called while the shared transaction is open
        ' on SQL.PGcon.
        Com.Transaction = SQL.oTrans
        Com.CommandText = SQL.SqlForm(updateQueryString)
        Com.Parameters.AddWithValue("@FILE", rawData)
        Dim nEredetiTimeOut As Integer = Com.CommandTimeout
        ' A timeout of 0 removes the time limit for large byte arrays; the earlier value is put
        ' back afterwards.
        Com.CommandTimeout = 0
        Dim nRowCount As Integer = Convert.ToInt32(Sval(Com.ExecuteNonQuery))
        Com.CommandTimeout = nEredetiTimeOut

        ' Only exactly one updated row counts as success; no matching id or several matches give
        ' -1.
        If nRowCount = 1 Then
            Return nRowCount
        Else
            Return -1
        End If

    End Function

End Module
