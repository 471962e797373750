' Lists the registered courier services, fills a combo box with them and runs the package
' hand-over for a document. A dialog collects the package data. Bizonylat2CsomagAdatokKuldese
' sends it to GLS and queues a log row, the label PDF and one row per parcel in a transaction.
' CsomagCimkeMegtekintese then opens the stored label. The module field nPt_futar_naplo_id is
' passed to the log insert and afterwards read as that row's id by the parcel inserts and by the
' viewer, so the send step must come first.
Imports System.IO
Imports System.Reflection
Imports Newtonsoft.Json.Linq

Public Module pt_futar

    Public Structure sFutarSzolgalat
        Public nKey As String
        Public cNev As String
        Public cTesztUrl As String
        Public cElesUrl As String
        Public lAktiv As Boolean
        Public Overrides Function ToString() As String
            Return Me.cNev
        End Function
    End Structure

    ''' <summary>
    ''' Only MyGls is registered, so the combo box and the lookups know no other courier.
    ''' </summary>
    Private ReadOnly dicFutarok As New Dictionary(Of eFutarSzolgalat, sFutarSzolgalat) From {
        {eFutarSzolgalat.MyGls, New sFutarSzolgalat With {.nKey = 1, .cNev = "MyGLS szolgáltatás", .cTesztUrl = "https://api.test.mygls.hu/ParcelService.svc/json/", .cElesUrl = "https://api.mygls.hu/ParcelService.svc/json/", .lAktiv = True}}
    }

    Public sub Futarszolgalatok2Combobox(byval cmb As combobox, optional ByVal lCsakAktivakat as boolean=true)
        dim dt as new datatable
        dt.Columns.Add("cNev", GetType(String))
        dt.Columns.Add("Key", GetType(Integer))

        For Each kvp As KeyValuePair(Of eFutarSzolgalat, sFutarSzolgalat) in dicFutarok
            ' With the default True, inactive services are left out; pass False to list every
            ' registered one.
            If lCsakAktivakat AndAlso Not kvp.Value.lAktiv Then Continue For
            Dim sorErtekek(1) As Object
            sorErtekek(0) = kvp.Value.cNev
            ' The value column holds the enum as an Integer, so SelectedValue can be matched
            ' directly against eFutarSzolgalat in Bizonylat2CsomagAdatokKuldese.
            sorErtekek(1) = CInt(kvp.Key)
            dt.Rows.Add(sorErtekek)
        Next

        cmb.DataSource = dt
        cmb.DisplayMember = "cNev"
        cmb.ValueMember = "Key"
    End Sub

    Public Enum eFutarSzolgalat
        MyGls = 1
        DHL = 2 'Fejleszthető
        MPL = 3 'Fejleszthető
        FoxPost = 4 'Fejleszthető
    End Enum

    Public lTesztUzemmod As Boolean = True

    Private nPt_futar_naplo_id As Integer = 0

    Public Function FutarSzolgalatKey2FutarszolgalatAdatok(ByVal e As eFutarSzolgalat) As sFutarSzolgalat
        ' The indexer throws KeyNotFoundException for DHL, MPL or FoxPost, which have no entry in
        ' dicFutarok.
        Return dicFutarok(e)
    End Function

    Public Function Bizonylat2CsomagFeladasDialogus(ByVal nPt_m_bizonylat_fej_id as integer) As Boolean
        ' The company phone is checked before the dialog opens; if it is empty, nothing is shown
        ' and False is returned.
        If Strim(drPt_t_cegadatok("Telefon"), "", False) = "" Then
            MsgBox("Elektronikus csomag feladáshoz kötelezően ki kell tölteni a Fájl / Cégadatok menüpontban a Telefon és Email mezőket.", MsgBoxStyle.Exclamation)
            Return False
        End If

        Dim ujForm As New frm_futar_csomag_adatlap
        ujForm.nPt_m_bizonylat_fej_id = nPt_m_bizonylat_fej_id
        Dim valasz As DialogResult = ShowForm(ujForm, Nothing, frm_Main_ref, Nothing, True, True)
        If valasz = DialogResult.OK Then
            ' Exceptions from sending or from showing the label are not caught here and reach the
            ' caller. True is returned only when both steps finish.
            Bizonylat2CsomagAdatokKuldese(ujForm)
            CsomagCimkeMegtekintese(nPt_futar_naplo_id)
            Return True
        Else
            Return False
        End If

    End Function

    Public Function Bizonylat2CsomagAdatokKuldese(f as frm_futar_csomag_adatlap) As Boolean
        ' All four settings are read with the selected service key as the last argument, so each
        ' courier keeps its own credentials. The stored password is decrypted before use.
        Dim cClientNumber As String = RegRead_AB("FUTAR_kliensazonosito","",true,f.cmb_FutarSzolgaltato.SelectedValue)
        Dim cName As String = RegRead_AB("FUTAR_felhasznalonev","",true,f.cmb_FutarSzolgaltato.SelectedValue)
        Dim cPassword As String = DecryptData(RegRead_AB("FUTAR_jelszo","",true,f.cmb_FutarSzolgaltato.SelectedValue))
        Dim lTestMode As Boolean = BVal(RegRead_AB("FUTAR_tesztuzemmod",0,true, f.cmb_FutarSzolgaltato.SelectedValue))
        Select Case f.cmb_FutarSzolgaltato.SelectedValue
            Case eFutarSzolgalat.MyGls
                Dim futar As New cls_futar_gls(cName, cPassword, cClientNumber, lTestMode)
                Dim valasz As JObject = futar.CsomagFeladas(f)
                SQL.BeginTransaction("Adatbázis művelet")
                ' The label list is checked before any insert is queued, so a response without it
                ' stops before the log rows.
                Dim jsonLabels As JArray = TryCast(valasz("PrintLabelsInfoList"), JArray)
                If jsonLabels Is Nothing OrElse jsonLabels.Count = 0 Then Throw New Exception("A GLS válasz nem tartalmaz ParcelInfoList adatot.")
                SQL.BeginTransaction("Adatbázis művelet")
                SQL.Add2Transaction("INSERT INTO pt_futar_naplo SET [Futárszolgáltató]='" & SqlT(f.cmb_FutarSzolgaltato.Text,,) & "',[pt_t_raktarak_id]=" & SqlSzam(f.cmb_CsomagfelvételiPontRaktar.SelectedValue) & ",[Előkészítette pt_t_felhasznalo_id]=" & dtPt_v_t_felhasznalo.Rows(0).Item("id") & "," & "[pt_m_bizonylat_fej_id]=" & f.nPt_m_bizonylat_fej_id, nPt_futar_naplo_id)
                Dim pdfData As Byte() = Nothing
                Dim jsonPdfBase64 As JArray = TryCast(valasz("Labels"), JArray)
                If jsonPdfBase64 IsNot Nothing AndAlso jsonPdfBase64.Count > 0 Then
                    ' Labels arrives as a JSON array of numbers, and each number becomes one byte
                    ' of the PDF file.
                    pdfData = jsonPdfBase64.Select(Function(x) CByte(x)).ToArray
                    SaveBytes2DatabaseTranzakcioban(pdfData, nPt_futar_naplo_id, "pt_futar_naplo", "Címke PDF")
                Else
                    Throw New Exception("A GLS válasz nem tartalmaz Labels adatot.")
                End If

                Dim nIndex As Integer = 0
                For Each sor As DataGridViewRow In f.dgvCsomagok.Rows
                    If sor.IsNewRow Then Continue For
                    Dim cExternId As String = ""
                    ' Parcel numbers are matched by position: the n-th non-new grid row gets the
                    ' n-th PrintLabelsInfoList entry. A row with no entry or no ParcelNumber
                    ' aborts with an exception.
                    If nIndex < jsonLabels.Count AndAlso jsonLabels(nIndex)("ParcelNumber") IsNot Nothing Then cExternId = jsonLabels(nIndex)("ParcelNumber").ToString
                    If cExternId = "" Then Throw New Exception("Nem található külső csomagazonosító a GLS válaszban.")
                    SQL.Add2Transaction("INSERT INTO pt_futar_naplo_csomag ([pt_futar_naplo_id],[Külső csomag azonosító],[Megnevezés],[Tömeg (kg)],[Hossz (cm)],[Szélesség (cm)],[Magasság (cm)],[Csomagolás módja]) VALUES (" & nPt_futar_naplo_id & ",'" & SqlT(cExternId,,) & "','" & SqlT(Trim(sor.Cells("Megnevezés").Value & ""),,) & "'," & SqlSzam(Sval(sor.Cells("Tömeg (kg)").Value)) & "," & SqlSzam(Sval(sor.Cells("Hossz (cm)").Value)) & "," & SqlSzam(Sval(sor.Cells("Szélesség (cm)").Value)) & "," & SqlSzam(Sval(sor.Cells("Magasság (cm)").Value)) & ",'" & SqlT(Trim(sor.Cells("Csomagolás módja").Value & ""),,) & "')")
                    nIndex += 1
                Next
                SQL.EndTransaction()


            ' These services have no implementation; the function returns True without sending
            ' anything.
            Case eFutarSzolgalat.DHL

            Case eFutarSzolgalat.MPL

            Case eFutarSzolgalat.FoxPost

        End Select
        Return True
    End Function

    Public Sub CsomagCimkeMegtekintese(ByVal nPt_futar_naplo_id As Integer)
        Dim dt As DataTable = SQL.Sql2DataTable("SELECT [Címke PDF] FROM pt_futar_naplo WHERE [id]=" & nPt_futar_naplo_id & " LIMIT 1")
        If dt.Rows.Count = 0 Then Throw New Exception("A csomag nem található.")
        If IsDBNull(dt.Rows(0).Item("Címke PDF")) Then Throw New Exception("Ehhez a csomaghoz nem tartozik címke.")
        Dim pdfData As Byte() = CType(dt.Rows(0).Item("Címke PDF"), Byte())
        ' The temp file name depends only on the log id, so viewing the same label again
        ' overwrites the earlier copy.
        Dim cTempPath As String = Path.Combine(Path.GetTempPath(), "pt_futar_cimke_" & nPt_futar_naplo_id & ".pdf")
        File.WriteAllBytes(cTempPath, pdfData)
        ' UseShellExecute opens the file with the program Windows associates with .pdf files.
        Dim sInfo As New ProcessStartInfo() With {.FileName = cTempPath, .UseShellExecute = True}
        Process.Start(sInfo)
    End Sub

End Module
