''' <summary>
''' Collects barcode-reader scans into the pt_m_bizonylat_adatgyujtorol table and turns selected
''' scans into line items of the owning document form. Scans come in by one of two routes. Button1
''' writes Data_read.ini next to an external reader program, runs that program and waits for it to
''' exit; lnk_BeolvasasFilebol lets the user pick a text file instead. Both routes pass the file to
''' FajlFeldolgozasa, and GyujtoCmbIni then rebuilds the collector filter, whose selection refills
''' the grid through FillGrid. cmd_beazonositas binds an unknown barcode to an item, and cmd_Felvesz
''' copies the selected scans into pt_m_bizonylat_tetel of the Owner form, deletes them and closes
''' with OK.
''' </summary>
Public Class frm_M_UjBizonylatRogzitese_Adatgyujtorol

    ''' <summary>
    ''' Holds the last grid query built by FillGrid.
    ''' </summary>
    Private cSQL As String

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        ' Cancel tells the caller that no lines were added to its document.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Index 0 of cmb_Gyujto is the "Összes" entry added by GyujtoCmbIni, so it adds no condition
    ''' and every scan is shown. Choosing "3" gives "SELECT * FROM pt_v_m_bizonylat_adatgyujtorol
    ''' WHERE [Gyűjtő]='3' ".
    ''' </summary>
    Public Sub FillGrid()
        Dim cWhere As String = ""

        If cmb_Gyujto.SelectedIndex > 0 Then
            ' The IIf prefix lets further conditions join with AND; with the single condition here
            ' it is always empty.
            cWhere = cWhere & IIf(cWhere = "", "", "AND ") & "[Gyűjtő]='" & pt.SqlT(cmb_Gyujto.Text) & "' "
        End If


        ' WHERE is prepended once, after all conditions are collected, so an empty filter leaves a
        ' bare SELECT.
        If cWhere <> "" Then cWhere = "WHERE " & cWhere

        cSQL = "SELECT * FROM pt_v_m_bizonylat_adatgyujtorol " & cWhere

        Usr_datagridview1.Adatfeltoltes(cSQL, Nothing)
    End Sub


    Private Sub lnk_Beallitas_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_Beallitas.LinkClicked
        Dim frm_Temp1 As New frm_x_cl8000_beallitas_adatlap()

        ' Settings are saved by the opened form, and Button1 reads them again on each click, so
        ' changes apply to the next read.
        pt.ShowForm(frm_Temp1, ToolTip1, Me, sender, True)
        frm_Temp1 = Nothing

    End Sub

    ''' <summary>
    ''' The order matters: read the settings, stop if no port is set, get the user's confirmation,
    ''' write the ini, run the reader and block until it exits, then import the file it produced.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim cPath As String
        Dim nPort As Integer
        Dim nBPS As Integer
        Dim cReadINI As String

        cPath = pt.RegRead("CL8000_DATAREADEXE", "")
        ' A missing port setting reads as 0, which the check below treats as not configured and
        ' reports on the settings link.
        nPort = pt.Sval(pt.RegRead("CL8000_COM", 0))
        cReadINI = pt.RegRead("CL8000_BPS", "115200")

        If nPort = 0 Then
            pt.SetError(lnk_Beallitas, ErrorProvider1, pt_dic.x("Nincs beállítva!"))
            Exit Sub
        End If

        ' Turns the stored baud text into the index written to the ini: "115200" gives 1 and
        ' "9600" gives 5. Any other text falls back to 1, the same as 115200.
        Select Case cReadINI
            Case "115200"
                nBPS = 1
            Case "57600"
                nBPS = 2
            Case "38400"
                nBPS = 3
            Case "19200"
                nBPS = 4
            Case "9600"
                nBPS = 5
            Case Else
                nBPS = 1
        End Select

        ' Answering anything but Yes returns before any file is written or any program is started.
        If pt_MsgBox.MsgBox("Az adatgyűjtőn válassza ki a (2) Feltöltés (Upload) menüpontot majd tegye a dokkolóba. Kész?", vbQuestion + vbYesNo, Me.Text) <> vbYes Then
            Exit Sub
        End If

        Dim cInit As String
        cInit = ""
        cInit = ""
        Dim cFileneve As String

        ' The yyyyMMddHHmmss stamp gives each run a fresh output name in the reader program's
        ' folder, so an earlier file is never reused.
        cFileneve = IO.Path.GetDirectoryName(cPath) & "\" & "Data_Read_" & Format(Now(), "yyyyMMddHHmmss") & ".txt"
        ' Values are written one per line and are read by position. The output path comes first
        ' and the port and baud index are third and fourth, so adding or removing a line shifts
        ' every later value.
        cInit = cInit & cFileneve & vbCrLf
        cInit = cInit & "2" & vbCrLf
        cInit = cInit & nPort & vbCrLf
        cInit = cInit & nBPS & vbCrLf
        cInit = cInit & "1" & vbCrLf
        cInit = cInit & "1" & vbCrLf
        cInit = cInit & "1" & vbCrLf
        cInit = cInit & "1" & vbCrLf
        cInit = cInit & "0" & vbCrLf
        cInit = cInit & "0" & vbCrLf
        cInit = cInit & "0" & vbCrLf
        cInit = cInit & "2" & vbCrLf
        cInit = cInit & "2" & vbCrLf
        cInit = cInit & "0" & vbCrLf
        cInit = cInit & "0" & vbCrLf
        cInit = cInit & "0" & vbCrLf
        cInit = cInit & "0" & vbCrLf
        cInit = cInit & "0" & vbCrLf

        Dim cNewIniFilename As String
        cNewIniFilename = IO.Path.GetDirectoryName(cPath) & "\" & "Data_read.ini"

        ' Append is False, so the ini is overwritten on every run.
        My.Computer.FileSystem.WriteAllText(cNewIniFilename, cInit, False, System.Text.Encoding.ASCII)

        ' This is paired with the False call after the import, which runs whether or not the
        ' import succeeds.
        pt.Dolgozom(Me, True)
        Dim oProc As System.Diagnostics.Process

        ' WaitForExit blocks this form until the reader closes, so the output file is complete
        ' before it is parsed.
        oProc = System.Diagnostics.Process.Start(cPath)
        oProc.WaitForExit()

        ' The output file is deleted and the filter rebuilt only after a successful import; after
        ' a failure the file stays on disk.
        If FajlFeldolgozasa(cFileneve) Then
            IO.File.Delete(cFileneve)
            GyujtoCmbIni()
            pt_MsgBox.MsgBox("Kész: " & ToolTip1.GetToolTip(sender), vbInformation + vbOKOnly, Me.Text)
        End If

        pt.Dolgozom(Me, False)
    End Sub

    ''' <summary>
    ''' Lines are split on commas. A line with no comma sets the collector number for the lines
    ''' after it, a line with three fields becomes one row, and any other field count is skipped.
    ''' For "7" followed by "5991234,2,box", one row is inserted with collector 7, barcode 5991234,
    ''' quantity 2 and note box. Every row shares the dDatum time taken at the start, and this
    ''' method opens no transaction of its own. It returns True at end of file and False after
    ''' reporting any error.
    ''' </summary>
    Public Function FajlFeldolgozasa(cFileneve As String) As Boolean
        On Error GoTo L0

        Dim cFajlTartalom As String
        Dim fileReader As System.IO.StreamReader
        Dim Sor As String
        Dim aSor() As String
        ' Data lines that come before any one-field line get collector 0.
        Dim nGyuito As Double = 0
        Dim dDatum As Date = Now()
        Dim nTetelId As Integer
        Dim nSorIndex As Integer = 0

        fileReader = New System.IO.StreamReader(cFileneve)

        Do While fileReader.Peek <> -1
            nSorIndex = nSorIndex + 1
            ' Split runs after the line break is appended, so the break stays on the last field.
            Sor = fileReader.ReadLine & vbCrLf
            aSor = Split(Sor, ",", , CompareMethod.Binary)

            If UBound(aSor) = 0 Then
                nGyuito = aSor(0)
            End If

            If UBound(aSor) = 2 Then
                ' An unmatched barcode is stored with whatever id this returns. cmd_Felvesz
                ' refuses rows with an id of 0 or less, and cmd_beazonositas can bind them later.
                nTetelId = pt.Vonalkod2tetelId(aSor(0))

                pt.SQL.Sql2Execute("INSERT INTO pt_m_bizonylat_adatgyujtorol SET [Gyűjtő]=" & nGyuito & _
                                   ",[pt_t_tetel_id]=" & nTetelId & _
                                   ",[Beolvasott vonalkód]='" & pt.SqlT(aSor(0)) & _
                                   "',[Megjegyzés]='" & pt.SqlT(aSor(2)) & _
                                   "',[Mennyiség]=" & pt.SqlSzam(pt.Sval(aSor(1)), False) & _
                                   ",[Beolvasás időpontja]='" & pt.SQL.SqlDatum(dDatum) & "'")
            End If
        Loop

        fileReader.Close()

        Return True

' The error handler closes the reader if it was opened and reports nSorIndex, the 1-based number
' of the line being read, together with its text.
L0:
        If fileReader IsNot Nothing Then fileReader.Close()
        pt.HibaUz(pt_dic.x("Fájl feldolgozása közben hiba történt") & vbCrLf &
                  pt_dic.x("Sorszám=") & nSorIndex & vbCrLf &
                  pt_dic.x("Sor=") & Sor, Err.GetException)
        Return False
    End Function

    Private Sub frm_M_UjBizonylatRogzitese_Adatgyujtorol_Load(sender As Object, e As EventArgs) Handles Me.Load
    End Sub

    Private Sub frm_M_UjBizonylatRogzitese_Adatgyujtorol_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' Loading is deferred to a timer so it runs after the form is shown, and it runs again
        ' each time the form becomes visible.
        If Me.Visible Then tmr_Load.Enabled = True
    End Sub

    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        ' The timer is switched off first so each showing loads only once.
        tmr_Load.Enabled = False

        pt.TetelKivalasztoIni(usrcmb_Tetel, False)

        GyujtoCmbIni()
        ' Active warehouses are listed by name under an "Összes" entry; cmd_Felvesz writes the
        ' chosen SelectedValue through pt.Sval as the source warehouse.
        pt.SQL.Sql2ComboBox("SELECT [Raktár elnevezése],[id] FROM pt_t_raktarak WHERE [Aktív]=TRUE ORDER BY [Raktár elnevezése] ", cmb_Raktar, Nothing, , "Raktár elnevezése", "Összes")
    End Sub

    ''' <summary>
    ''' The query lists each distinct collector number, turned into text by ''|| and paired with a
    ''' constant 0 as the value column. Setting index 0 selects "Összes", and when the index
    ''' changes, SelectedIndexChanged refills the grid.
    ''' </summary>
    Public Sub GyujtoCmbIni()
        pt.SQL.Sql2ComboBox("SELECT DISTINCT ''||[Gyűjtő],0 FROM pt_m_bizonylat_adatgyujtorol ", cmb_Gyujto, Nothing, True, , "Összes")
        cmb_Gyujto.SelectedIndex = 0
    End Sub

    Private Sub cmb_Gyujto_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Gyujto.SelectedIndexChanged
        FillGrid()
    End Sub

    ''' <summary>
    ''' Binds the scanned barcode of the current row to the item chosen in usrcmb_Tetel. If the item
    ''' has no main barcode, the scan becomes its main barcode. Otherwise the scan is added to
    ''' pt_t_tetel_vonalkodok, but only when that barcode is not already listed there for any item.
    ''' </summary>
    Private Sub cmd_beazonositas_Click(sender As Object, e As EventArgs) Handles cmd_beazonositas.Click
        Dim oSor As Data.DataTable, mSor As Data.DataTable

        If Usr_datagridview1.GetID("id") <= 0 Then                      ' van a gridben valami adat?
            Exit Sub                                                    ' Nincs adat akkor kilép
        End If

        If usrcmb_Tetel.NincsKivalasztva Then Exit Sub

        oSor = pt.SQL.Sql2DataTable("SELECT * FROM pt_m_bizonylat_adatgyujtorol WHERE [id]=" & Usr_datagridview1.GetID("id") & " LIMIT 1")
        mSor = pt.SQL.Sql2DataTable("SELECT [Vonalkód] FROM pt_t_tetel WHERE [id]=" & usrcmb_Tetel.SelectedValue & " LIMIT 1")

        pt.SQL.BeginTransaction(ToolTip1.GetToolTip(sender))
        ' Only this UPDATE and the final row update are queued with Add2Transaction; the
        ' extra-barcode INSERT goes through Sql2Execute.
        If pt.Strim(mSor.Rows(0)("Vonalkód")) = "" Then
            pt.SQL.Add2Transaction("UPDATE pt_t_tetel SET [Vonalkód]='" & pt.SqlT(oSor.Rows(0)("Beolvasott vonalkód")) & "' WHERE [id]=" & usrcmb_Tetel.SelectedValue)
        Else
            Dim rsTSor As Data.DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_tetel_vonalkodok WHERE [Vonalkód]='" & pt.SqlT(oSor.Rows(0)("Beolvasott vonalkód")) & "' ")

            If rsTSor.Rows.Count = 0 Then
                pt.SQL.Sql2Execute("INSERT INTO pt_t_tetel_vonalkodok SET [pt_t_tetel_id]=" & usrcmb_Tetel.SelectedValue &
                                   ",[Vonalkód]='" & pt.SqlT(oSor.Rows(0)("Beolvasott vonalkód")) & "' ")
            End If
        End If
        ' Setting the item id on the scan makes it acceptable to cmd_Felvesz.
        pt.SQL.Add2Transaction("UPDATE pt_m_bizonylat_adatgyujtorol SET [pt_t_tetel_id]=" & usrcmb_Tetel.SelectedValue & " WHERE [id]=" & Usr_datagridview1.GetID("id"))
        pt.SQL.EndTransaction()

        ' The grid is refreshed so the row shows its new item name and loses the red highlight.
        Usr_datagridview1.AdatFrissites()
    End Sub

    Private Sub cmd_SorokTorlese_Click(sender As Object, e As EventArgs) Handles cmd_SorokTorlese.Click
        If Usr_datagridview1.GetID("id") <= 0 Then                      ' van a gridben valami adat?
            Exit Sub                                                    ' Nincs adat akkor kilép
        End If

        ' After this call, SelectedRows covers the current row when the user selected nothing, so
        ' the count in the prompt and the loop below agree.
        Usr_datagridview1.HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()

        If pt_MsgBox.MsgBox(pt.K(ToolTip1.GetToolTip(sender)) & vbCrLf &
                             pt_dic.x("Összesen kijelölt sorok száma: ") & Usr_datagridview1.DataGridView1.SelectedRows.Count,
                             vbQuestion + vbYesNo, Me.Text) = vbYes Then
            Dim nSorIndex As Integer

            pt.SQL.BeginTransaction()

            ' All deletes are queued into one transaction and end together at EndTransaction.
            For nSorIndex = 0 To Usr_datagridview1.DataGridView1.SelectedRows.Count - 1
                pt.SQL.Add2Transaction("DELETE FROM pt_m_bizonylat_adatgyujtorol WHERE [id]=" & Usr_datagridview1.GetIDFromSelectedRows(nSorIndex))
            Next

            pt.SQL.EndTransaction()
            ' Deleting the last scan of a collector removes that number, so the filter list is
            ' rebuilt.
            GyujtoCmbIni()
        End If


    End Sub

    ''' <summary>
    ''' Rows with an empty item name are drawn red. Any error, such as a Nothing value or a row
    ''' index of -1, is cleared and the row keeps its default style.
    ''' </summary>
    Private Sub Usr_datagridview1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles Usr_datagridview1.CellFormatting
        On Error GoTo L0
        Dim oGrid As DataGridView
        Dim oRow As DataGridViewRow

        oGrid = DirectCast(sender, DataGridView)
        oRow = oGrid.Rows(e.RowIndex)

        If Trim(oRow.Cells("Tétel megnevezés").Value.ToString) = "" Then
            oRow.DefaultCellStyle.ForeColor = Color.Red
            Exit Sub
        End If

L0:
        Err.Clear()
    End Sub

    Private Sub Usr_datagridview1_Load(sender As Object, e As EventArgs) Handles Usr_datagridview1.Load

    End Sub

    ''' <summary>
    ''' A first pass checks every selected scan before anything is written, so a single unknown item
    ''' stops the whole transfer. New lines continue the Sorrend numbering of the parent document:
    ''' with an existing maximum of 4, three scans get 5, 6 and 7.
    ''' </summary>
    Private Sub cmd_Felvesz_Click(sender As Object, e As EventArgs) Handles cmd_Felvesz.Click
        Dim nSorIndex As Integer
        Dim oSor As Data.DataTable
        Dim nSorrend As Integer, oSor_Adatgy As Data.DataTable


        Usr_datagridview1.HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()

        If Usr_datagridview1.DataGridView1.SelectedRows.Count = 0 Then Exit Sub

        Dim frmSzuloForm As frm_M_UjBizonylatRogzitese
        ' Owner must be a frm_M_UjBizonylatRogzitese, because its header id, customer, currency,
        ' completion date and block settings feed every line.
        frmSzuloForm = Owner

        For nSorIndex = 0 To Usr_datagridview1.DataGridView1.SelectedRows.Count - 1             ' Van lehetőség arra, hogy jelöletlen de nem üres sorok is legyenek!
            oSor_Adatgy = pt.SQL.Sql2DataTable("SELECT * FROM pt_m_bizonylat_adatgyujtorol WHERE [id]=" & Usr_datagridview1.GetIDFromSelectedRows(nSorIndex) & " LIMIT 1")

            If oSor_Adatgy.Rows(0)("pt_t_tetel_id") <= 0 Then
                pt.SetError(Usr_datagridview1, ErrorProvider1, pt_dic.x("A kijelölés ismeretlen tételt tartalmaz!"))
                Exit Sub
            End If
        Next

        oSor = pt.SQL.Sql2DataTable("SELECT MAX([Sorrend]) FROM pt_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=" & frmSzuloForm.nPt_m_bizonylat_fej_id)

        ' With no row returned numbering starts at 0; otherwise pt.Sval converts the value.
        If oSor.Rows.Count = 0 Then
            nSorrend = 0
        Else
            nSorrend = pt.Sval(oSor.Rows(0).Item(0))
        End If

        oSor.Dispose()

        pt.SQL.BeginTransaction(ToolTip1.GetToolTip(sender))

        For nSorIndex = 0 To Usr_datagridview1.DataGridView1.SelectedRows.Count - 1
            nSorrend = nSorrend + 1
            oSor_Adatgy = pt.SQL.Sql2DataTable("SELECT * FROM pt_m_bizonylat_adatgyujtorol WHERE [id]=" & Usr_datagridview1.GetIDFromSelectedRows(nSorIndex) & " LIMIT 1")
            Dim oSor_Tetel As Data.DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_v_t_tetel WHERE [id]=" & oSor_Adatgy.Rows(0).Item("pt_t_tetel_id") & " " & "LIMIT 1")

            Dim nPt_t_tetel_id As Integer = oSor_Tetel.Rows(0).Item("id")
            Dim nPt_t_partner_id_vevo As Integer = frmSzuloForm.cmb_Ugyfel.SelectedValue
            Dim cPenznemKod As String = pt.SLeft(frmSzuloForm.cmb_Penznem.Text, 3)

            ' Worked case: a net unit price of 1000, a VAT rate of 27 and a quantity of 2 give a
            ' gross unit price of 1270, a net value of 2000, a gross value of 2540 and VAT of 540.
            Dim nNettoEgysegar_Penznemben As Double = pt.TetelNettoEladasiEgysegaraBeallitasokSzerint(nPt_t_tetel_id, nPt_t_partner_id_vevo, cPenznemKod)
            Dim nAfaKulcs As Double = oSor_Tetel.Rows(0).Item("ÁFA kulcs")
            Dim nBruttoEgysegar_Penznemben As Double = nNettoEgysegar_Penznemben * (1 + nAfaKulcs / 100)

            Dim nNettoErtek As Double = nNettoEgysegar_Penznemben * oSor_Adatgy.Rows(0).Item("Mennyiség")
            Dim nBruttoErtek As Double = nNettoErtek * (1 + nAfaKulcs / 100)
            Dim nAfaErtek As Double = nBruttoErtek - nNettoErtek
            ' nArfolyam holds the net line value converted into the bookkeeping currency at the
            ' completion date; the gross value in that currency is derived from it with the same
            ' VAT rate.
            Dim nArfolyam As Double = pt.AratszamolArfolyamon(nNettoErtek, pt.SLeft(frmSzuloForm.cmb_Penznem.Text, 3), pt.drPt_t_cegadatok("Könyvvezetés pénznem"), frmSzuloForm.dtp_TeljesitesDatuma.Value)


            Dim cTetelnmegjegyzes As String = ""

            ' The note is the item master note, when the block setting allows it, followed by the
            ' scan's note; the two are joined with " - ", so "A" and "B" give "A - B".
            If frmSzuloForm.dtPt_t_bizonylat_tombok.Rows(0).Item("Tételtörzsben beállított megjegyzés átvétele bizonylatra") Then
                cTetelnmegjegyzes = oSor_Tetel.Rows(0).Item("Tétel megjegyzés")
            End If

            If pt.Strim(oSor_Adatgy.Rows(0).Item("Megjegyzés")) <> "" Then
                cTetelnmegjegyzes = cTetelnmegjegyzes & If(cTetelnmegjegyzes <> "", " - ", "") & pt.Strim(oSor_Adatgy.Rows(0).Item("Megjegyzés"))
            End If

            ' The primary and secondary name, unit, VAT-name and discount-text fields are written
            ' empty, and the discount percentage is written as 0.
            pt.SQL.Add2Transaction("INSERT INTO pt_m_bizonylat_tetel SET " &
                        "[Sorrend]=" & pt.SqlSzam(nSorrend) & "," &
                        "[Forrás pt_t_raktarak_id]=" & pt.Sval(cmb_Raktar.SelectedValue) & "," &
                        "[Kedvezmény szövege]='" & "" & "'," &
                        "[Kedvezmény százalék]=" & 0 & "," &
                        "[Tétel megnevezés elsődleges]='" & "" & "'," &
                        "[Tétel megnevezés másodlagos]='" & "" & "'," &
                        "[Mértékegység elsődleges]='" & "" & "'," &
                        "[Mértékegység másodlagos]='" & "" & "'," &
                        "[Besorolási szám]='" & pt.SqlT(oSor_Tetel.Rows(0).Item("Besorolási szám")) & "'," &
                        "[Vonalkód]='" & pt.SqlT(oSor_Tetel.Rows(0).Item("Vonalkód")) & "'," &
                        "[Cikkszám]='" & pt.SqlT(oSor_Tetel.Rows(0).Item("Cikkszám")) & "'," &
                        "[ÁFA neve elsődleges]='" & "" & "'," &
                        "[ÁFA neve másodlagos]='" & "" & "'," &
                        "[pt_m_bizonylat_fej_id]=" & frmSzuloForm.nPt_m_bizonylat_fej_id & "," &
                        "[pt_t_tetel_id]=" & oSor_Tetel.Rows(0).Item("id") & "," &
                        "[Tétel megnevezés]='" & pt.SqlT(oSor_Tetel.Rows(0).Item("Megnevezés")) & "'," &
                        "[Mértékegység]='" & pt.SqlT(oSor_Tetel.Rows(0).Item("Mértékegység")) & "'," &
                        "[Egységsúly]=" & pt.SqlSzam(pt.Sval(oSor_Tetel.Rows(0).Item("Egységsúly"))) & "," &
                        "[pt_t_mennyisegiegyseg_id]=" & oSor_Tetel.Rows(0).Item("pt_t_mennyisegiegyseg_id") & "," &
                        "[Mennyiség]=" & pt.SqlSzam(oSor_Adatgy.Rows(0).Item("Mennyiség")) & "," &
                        "[Tétel nettó egységár]=" & pt.SqlSzam(nNettoEgysegar_Penznemben) & "," &
                        "[Tétel bruttó egységár]=" & pt.SqlSzam(nBruttoEgysegar_Penznemben) & "," &
                        "[Tétel nettó érték]=" & pt.SqlSzam(nNettoErtek) & "," &
                        "[Tétel ÁFA érték]=" & pt.SqlSzam(nAfaErtek) & "," &
                        "[Tétel bruttó érték]=" & pt.SqlSzam(nBruttoErtek) & "," &
                        "[Megjegyzés]='" & pt.SqlT(cTetelnmegjegyzes) & "'," &
                        "[Tétel nettó érték HUF]=" & pt.SqlSzam(nArfolyam) & "," &
                        "[Tétel bruttó érték HUF]=" & pt.SqlSzam(nArfolyam * (1 + nAfaKulcs / 100)) & "," &
                        "[pt_t_afakulcs_id]=" & oSor_Tetel.Rows(0).Item("pt_t_afakulcs_id") & "," &
                        "[ÁFA kulcs]=" & pt.SqlSzam(nAfaKulcs) & "," &
                        "[ÁFA neve]='" & pt.SqlT(oSor_Tetel.Rows(0).Item("ÁFA neve")) & "' " & "")


            ' The scan is deleted in the same transaction as its insert, so a line that has been
            ' moved also leaves the list.
            pt.SQL.Add2Transaction("DELETE FROM pt_m_bizonylat_adatgyujtorol WHERE [id]=" & oSor_Adatgy.Rows(0).Item("id"))

        Next

        pt.SQL.EndTransaction()

        ' OK tells the owning form that lines were added to its document.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    ''' <summary>
    ''' Imports an existing file without running the reader program; unlike Button1, the chosen file
    ''' is not deleted afterwards.
    ''' </summary>
    Private Sub lnk_BeolvasasFilebol_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_BeolvasasFilebol.LinkClicked
        Dim choofdlg As OpenFileDialog = New OpenFileDialog

        If choofdlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            pt.Dolgozom(Me, True)

            If FajlFeldolgozasa(choofdlg.FileName) Then
                GyujtoCmbIni()
                pt_MsgBox.MsgBox("Kész: " & ToolTip1.GetToolTip(sender), vbInformation + vbOKOnly, Me.Text)
            End If

            pt.Dolgozom(Me, False)
        End If

    End Sub

End Class
