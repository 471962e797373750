''' <summary>
''' Lets the user pick one incoming invoice from the online invoice service, for one supplier or for
''' all, and returns its XML document to the caller. Changing the date range, the supplier combo or
''' the "only new" checkbox reruns SzamlasorszamokLetoltese. That method queries the service in date
''' windows and fills the list, together with parallel arrays of tax numbers, names and invoice
''' numbers. Selecting an entry loads the full invoice into xDoc and the viewer. OK may first create
''' a missing supplier record, then passes xDoc out through xKivalasztottSzamla.
''' </summary>
Public Class frm_nav_BejovoUgyfelEgySzamlajanakKivalasztasaHaVan


    ''' <summary>
    ''' Set only by the OK handler, just before the dialog closes with DialogResult.OK.
    ''' </summary>
    Public xKivalasztottSzamla As System.Xml.Linq.XDocument
    Dim xDoc As System.Xml.Linq.XDocument
    ''' <summary>
    ''' Stays False until Load has filled the combo, so events raised during setup exit early. The
    ''' list refresh also sets it False while rebuilding the list, so the SelectedIndexChanged
    ''' events from Clear and Add do not fetch invoice data.
    ''' </summary>
    Dim lLoaded As Boolean = False
    ''' <summary>
    ''' Key of the last completed list: the range's SQL text, the tax number and the checkbox state
    ''' joined together. An equal key skips the service query entirely.
    ''' </summary>
    Dim cESzamlaListaLekeres As String = ""
    ''' <summary>
    ''' Set by the caller before showing the form. A positive id preselects that supplier and locks
    ''' the combo.
    ''' </summary>
    Public nPt_t_ugyfel_id As Integer = 0
    Public cAdoszam As String = ""
    ''' <summary>
    ''' aAdoszam, aNev and aSzamlaszamok grow together, so one index refers to the same invoice in
    ''' all three. The OK handler finds that index by matching the invoice number text, not by list
    ''' position.
    ''' </summary>
    Dim aAdoszam() As String = Nothing
    Dim aNev() As String = Nothing
    Dim aSzamlaszamok() As String = Nothing
    ''' <summary>
    ''' Output for the caller: id of the customer found or created in the OK handler when no
    ''' supplier was selected.
    ''' </summary>
    Public nPt_t_ugyfel_id_uj As Integer = 0

    Private Sub chk_CsakUjSzamlak_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chk_CsakUjSzamlak.CheckedChanged
        ' Only these two arrays are cleared here, and the refresh clears them again; the cache key
        ' includes the checkbox state, so toggling forces a new query.
        aAdoszam = Nothing
        aNev = Nothing
        SzamlasorszamokLetoltese()
    End Sub

    Private Sub SzamlasorszamokLetoltese()
        If lLoaded = False Then
            Exit Sub
        End If
        ' Day count between the range ends; for example, 1 January to 31 December gives 364 and is
        ' allowed, while anything above 365 is refused.
        Dim nHany As Integer = DateDiff(DateInterval.Day, Usr_DatumTolIg1.dtp_UsrTol.Value, Usr_DatumTolIg1.dtp_UsrIg.Value)
        If nHany > 365 Then
            pt_MsgBox.MsgBox("A maximális időszak hossza maximum egy év lehet.", MsgBoxStyle.Exclamation)
        Else
            pt.Dolgozom(Me, True)
            aAdoszam = Nothing
            aNev = Nothing
            aSzamlaszamok = Nothing
            Dim pt_nav As New most.cls_NAV_2018_onlineszamla("", "", "", "", False)
            ' A positive value means one supplier is chosen, and its tax number narrows the query;
            ' otherwise the empty tax number queries every supplier.
            If UsrCmb_Ugyfel.SelectedValue > 0 Then
                Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT [Adószám] FROM pt_t_ugyfel WHERE [id]=" & UsrCmb_Ugyfel.SelectedValue)
                cAdoszam = pt.Strim(dt.Rows(0)("Adószám"), "")


                If cAdoszam = "" Then
                    pt_MsgBox.MsgBox("Az ügyfél belföldi adószáma nincs kitöltve ezért a lekérdezés nem lehetséges.", MsgBoxStyle.Exclamation)
                    pt.Dolgozom(Me, False)
                    Exit Sub
                End If
                dt.Dispose()
            Else
                cAdoszam = ""
            End If
            If cESzamlaListaLekeres <> Usr_DatumTolIg1.SqlBetween("x", "") & cAdoszam & chk_CsakUjSzamlak.CheckState Then
                lLoaded = False
                lst_Szamlak.Items.Clear()
                SzamlaDbListabanKiir()
                cESzamlaListaLekeres = Usr_DatumTolIg1.SqlBetween("x", "") & cAdoszam & chk_CsakUjSzamlak.CheckState

                ' Number of query windows: days divided by 34, rounded up, at least 1. For a
                ' 100-day range, 100/34 = 2.94 gives 3 windows: start to start+34, then start+35
                ' to start+69, then the rest up to the range end.
                Dim nCikkHossz As Integer = Math.Max(1, Math.Ceiling(DateDiff(DateInterval.Day, Usr_DatumTolIg1.dtp_UsrTol.Value, Usr_DatumTolIg1.dtp_UsrIg.Value) / 34))
                Dim dDatumTol As Date = Usr_DatumTolIg1.dtp_UsrTol.Value
                Dim dDatumIg As Date = pt.MinDate(Usr_DatumTolIg1.dtp_UsrTol.Value.AddDays(34), Usr_DatumTolIg1.dtp_UsrIg.Value)
                For i As Integer = 1 To nCikkHossz
                    Dim aInvoicenumbers() As String = Nothing
                    Dim aNevek() As String = Nothing
                    Dim aRes() As String = Nothing

                    ' Returns the invoice numbers. The two ByRef arrays come back with the
                    ' matching supplier tax number and name at the same index.
                    aRes = pt_nav.queryInvoiceDigest(dDatumTol, dDatumIg, cAdoszam, aInvoicenumbers, aNevek)
                    If IsNothing(aRes) = False Then
                        For j As Integer = 0 To UBound(aRes)
                            Dim dt As DataTable
                            Dim dt1 As DataTable
                            Dim bLezar As Boolean
                            ' With "only new" checked, an invoice is listed only when no recorded
                            ' incoming invoice has that number for a supplier whose tax number or
                            ' group id starts with the same 8 characters, and no "not to be
                            ' booked" marker exists for it.
                            If chk_CsakUjSzamlak.CheckState = CheckState.Checked Then
                                dt = pt.SQL.Sql2DataTable("SELECT pt_bejovoszamla_fej.[id] FROM pt_bejovoszamla_fej LEFT JOIN pt_t_ugyfel ON pt_t_ugyfel.[id]=pt_bejovoszamla_fej.[pt_t_ugyfel_id] WHERE pt_bejovoszamla_fej.[Bizonylat sorszám] ILIKE '" & pt.SqlT(aRes(j)) & "' AND (LEFT([Adószám],8)='" & pt.SqlT(aInvoicenumbers(j)) & "' OR LEFT([Csoportazonosító szám],8)='" & pt.SqlT(aInvoicenumbers(j)) & "' ) LIMIT 1")
                                dt1 = pt.SQL.Sql2DataTable("SELECT * FROM pt_bejovoszamla_nav_nemkonyvel WHERE [Adószám]='" & pt.SqlT(aInvoicenumbers(j)) & "' AND [Számla sorszám]='" & pt.SqlT(aRes(j)) & "' LIMIT 1")
                                If dt.Rows.Count = 0 And dt1.Rows.Count = 0 Then
                                    bLezar = True
                                Else
                                    bLezar = False
                                End If
                            Else
                                bLezar = True
                            End If


                            If bLezar Then
                                lst_Szamlak.Items.Add(aRes(j))
                                ' The first kept invoice creates one-element arrays, and each
                                ' later one extends all three by one, keeping them aligned with
                                ' the list.
                                If IsNothing(aAdoszam) Then
                                    ReDim aAdoszam(0)
                                    ReDim aNev(0)
                                    ReDim aSzamlaszamok(0)
                                Else
                                    ReDim Preserve aAdoszam(UBound(aAdoszam) + 1)
                                    ReDim Preserve aNev(UBound(aNev) + 1)
                                    ReDim Preserve aSzamlaszamok(UBound(aSzamlaszamok) + 1)
                                End If
                                aAdoszam(UBound(aAdoszam)) = aInvoicenumbers(j)
                                aNev(UBound(aNev)) = aNevek(j)
                                aSzamlaszamok(UBound(aSzamlaszamok)) = aRes(j)
                                SzamlaDbListabanKiir()
                            End If
                        Next
                    End If
                    ' The next window starts the day after the previous end and spans 34 more
                    ' days, clipped to the range end. The loop stops once the start passes the
                    ' end.
                    dDatumTol = dDatumIg.AddDays(1)
                    dDatumIg = dDatumTol.AddDays(34)
                    If dDatumIg > Usr_DatumTolIg1.dtp_UsrIg.Value Then
                        dDatumIg = Usr_DatumTolIg1.dtp_UsrIg.Value
                    End If
                    If dDatumTol > Usr_DatumTolIg1.dtp_UsrIg.Value Then
                        Exit For
                    End If
                Next
                ' Set only after a real refetch; when the key is unchanged, the flag keeps its
                ' earlier value.
                lLoaded = True
            End If
            pt.Dolgozom(Me, False)
        End If
    End Sub

    Private Sub SzamlaDbListabanKiir()
        lbl_SzamlakSzama.Text = pt_dic.x("Számlák száma") & " " & lst_Szamlak.Items.Count
    End Sub

    Private Sub Usr_DatumTolIg1_Valtoztatva() Handles Usr_DatumTolIg1.Valtoztatva
        SzamlasorszamokLetoltese()
    End Sub

    Private Sub frm_nav_BejovoUgyfelEgySzamlajanakKivalasztasaHaVan_Load(sender As System.Object, e As EventArgs) Handles Me.Load
        ' The file-load link is shown only when pt.Fejlesztes is true.
        lnk_BetoltésFilebol.Visible = pt.Fejlesztes
        pt.FillUgyfelCombo(UsrCmb_Ugyfel)
        If nPt_t_ugyfel_id > 0 Then
            UsrCmb_Ugyfel.SelectedValue = nPt_t_ugyfel_id
            UsrCmb_Ugyfel.Enabled = False
        End If
        ' Set after the combo is filled and preselected, so the one explicit refresh below runs
        ' the first query.
        lLoaded = True
        SzamlasorszamokLetoltese()
    End Sub

    Private Sub lst_Szamlak_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lst_Szamlak.SelectedIndexChanged
        If lLoaded = False Then
            Exit Sub
        End If
        lst_Szamlak.Enabled = False
        pt.Dolgozom(Me, True)
        Dim cSzamlaszam As String = lst_Szamlak.Text

        ' The viewer is cleared first so a failed fetch does not leave the previous invoice on
        ' screen.
        Usr_NavOnlineSzamlaXmlNezo1.Ini(Nothing)


        Dim cRes As String = ""
        Dim cErrorText As String = ""


        Dim oNav As New most.cls_NAV_2018_onlineszamla("", "", "", "", False)

        ' Returns True with the invoice XML in cRes, or False with the message in cErrorText.
        ' cAdoszam is the supplier tax number from the last list refresh, empty when all suppliers
        ' were listed.
        If oNav.QueryInvoicedata(cSzamlaszam, cRes, cErrorText, cAdoszam) Then
            cRes = pt_nav.NameSpaceKidob(cRes)
            Usr_NavOnlineSzamlaXmlNezo1.Ini(XDocument.Parse(cRes))
            ' xDoc is parsed from a second namespace-stripping pass over the already stripped
            ' text. It is the document that OK returns and that the no-booking link reads.
            xDoc = Xml.Linq.XDocument.Parse(pt_nav.NameSpaceKidob(cRes))

        Else
            ' Cleared so that OK and the no-booking link refuse to act on an earlier invoice.
            xDoc = Nothing
            pt_MsgBox.MsgBox(cErrorText, MsgBoxStyle.Exclamation, Text)
        End If
        pt.Dolgozom(Me, False)
        lst_Szamlak.Enabled = True
    End Sub


    Private Sub UsrCmb_Ugyfel_Load(sender As Object, e As EventArgs) Handles UsrCmb_Ugyfel.Load

    End Sub

    Private Sub UsrCmb_Ugyfel_SelectedValueChanged(sender As Object, e As EventArgs) Handles UsrCmb_Ugyfel.SelectedValueChanged
        SzamlasorszamokLetoltese()
    End Sub

    Private Sub cmd_Rendben_Click(sender As System.Object, e As System.EventArgs) Handles cmd_Rendben.Click

        If lst_Szamlak.SelectedIndex < 0 OrElse xDoc Is Nothing Then
            pt.SetError(lbl_SzamlaSorszamok, ErrorProvider1, pt_dic.x("Nincs kiválasztva számla."))
            Exit Sub
        End If

        ' Without a chosen supplier, the issuer must be resolved from the tax number stored for
        ' the selected invoice number.
        If UsrCmb_Ugyfel.SelectedValue = 0 Then
            Dim pt_nav As New most.cls_NAV_2018_onlineszamla("", "", "", "", False)
            Dim Datas As OnlineSzamla.taxPayerDatas = Nothing
            Dim cHiba As String = ""
            Dim bVanElotte As Boolean = False
            ' This local shadows the public field and holds an array index, not a customer id.
            Dim nPt_t_ugyfel_id As Integer = -1

            For i As Integer = 0 To UBound(aSzamlaszamok)
                If lst_Szamlak.Text = aSzamlaszamok(i) Then
                    nPt_t_ugyfel_id = i
                    Exit For
                End If
            Next

            Dim dUtolsoModositasInfo As Date

            ' Looks up the issuer's details using the stored tax number with "-9-99" appended. On
            ' success Datas carries the name and address used below.
            If pt_nav.queryTaxPayer(aAdoszam(nPt_t_ugyfel_id) & "-9-99", cHiba, bVanElotte, dUtolsoModositasInfo, Datas) = True Then
                ' Looks for an active customer whose tax number or group id matches the service's
                ' tax number.
                Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_ugyfel WHERE ([Adószám] ILIKE '" & pt.SqlT(Datas.taxPayerTaxNumber) & "' OR [Csoportazonosító szám] ILIKE '" & pt.SqlT(Datas.taxPayerTaxNumber) & "' ) AND [Aktív]=TRUE LIMIT 1")
                If dt.Rows.Count = 0 Then
                    ' Bejövő számlázó hiányzik (most) létrehozása a NAV adatai alapján?
                    If pt_MsgBox.MsgBox("A választott számla kiállítója '" & aNev(nPt_t_ugyfel_id) & "' még nem szerepel '" & Datas.taxPayerTaxNumber & "' adószámmal a törzsben. Létrehozás NAV adatai alapján?", MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation Or MsgBoxStyle.Question, Text) = MsgBoxResult.Yes Then
                        Dim cNev As String = ""
                        ' The short name is preferred and the full name used only when the short
                        ' one is blank.
                        If pt.Strim(Datas.taxpayerShortName, "") <> "" Then
                            cNev = pt.Strim(Datas.taxpayerShortName, "")
                        Else
                            cNev = pt.Strim(Datas.taxpayerName, "")
                        End If
                        ' The insert writes the new id into nPt_t_ugyfel_id_uj, and the country is
                        ' always written as a fixed value.
                        pt.SQL.Sql2Execute("INSERT INTO pt_t_ugyfel SET [Számlázási név]='" & pt.SqlT(cNev) & "',[Adószám]='" & pt.SqlT(Datas.taxPayerTaxNumber) & "',[Számlázási település]='" & pt.SqlT(Datas.city) & "',[Számlázási irányítószám]='" & pt.SqlT(Datas.postalCode) & "',[Számlázási ország]='" & "Magyarország" & "',[Számlázási cím]='" & pt.SqlT(Datas.streetName & " " & Datas.number) & "'", False, nPt_t_ugyfel_id_uj)
                        pt.UgyfelkodGeneralasaHaKell(nPt_t_ugyfel_id_uj)
                        pt.FillUgyfelCombo(UsrCmb_Ugyfel)
                        ' Setting SelectedValue raises SelectedValueChanged, which reruns the list
                        ' refresh for the new customer before the dialog closes.
                        UsrCmb_Ugyfel.SelectedValue = nPt_t_ugyfel_id_uj
                    Else
                        ' Declining keeps the dialog open with nothing returned.
                        Exit Sub
                    End If
                Else
                    nPt_t_ugyfel_id_uj = dt.Rows(0)("id")
                End If
            Else
                pt.HibaUz("NAV Online Számla rendszeréből nem sikerült lekérni az adószámhoz tartozó részletes ügyféladatokat." & vbCrLf & cHiba)
                Exit Sub
            End If
        End If


        ' The caller gets the document of the selected invoice's preview or of the file load.
        xKivalasztottSzamla = xDoc
        ' Only reached with a selected invoice and a parsed xDoc, and with a customer either
        ' chosen, found or created.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub lnk_NemKonyvel_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_NemKonyvel.LinkClicked
        If lst_Szamlak.SelectedIndex < 0 OrElse xDoc Is Nothing Then
            Exit Sub
        End If

        ' Supplier data, including its tax number, is taken from the loaded invoice XML rather
        ' than from the parallel arrays.
        Dim ugyf = pt_nav.NavSzamlaXml2UgyfelAdat(xDoc, "E")
        ' An invoice already recorded under this number for a supplier whose tax number starts
        ' with the XML's tax number cannot be marked.
        Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT pt_bejovoszamla_fej.* FROM pt_bejovoszamla_fej LEFT JOIN pt_t_ugyfel ON pt_t_ugyfel.[id]=pt_bejovoszamla_fej.[pt_t_ugyfel_id] WHERE pt_bejovoszamla_fej.[Bizonylat sorszám]='" & pt.SqlT(lst_Szamlak.Items(lst_Szamlak.SelectedIndex)) & "' AND pt_t_ugyfel.[Adószám] LIKE '" & pt.SqlT(ugyf.cAdoszam) & "%' LIMIT 1")
        If dt.Rows.Count > 0 Then
            pt_MsgBox.MsgBox("A bejövő számla már rögzítve van.", MsgBoxStyle.Exclamation, Text)
        Else
            lst_Szamlak.Enabled = False
            If pt_MsgBox.MsgBox(ToolTip1.GetToolTip(lnk_NemKonyvel) & vbCrLf & "Bejövő számla eltávolítása a listáról?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Text) = MsgBoxResult.Yes Then
                pt.Dolgozom(Me, True)
                ' This marker row makes the "only new" filter skip the invoice in later refreshes;
                ' the list entry is removed locally without requerying.
                pt.SQL.Sql2Execute("INSERT INTO pt_bejovoszamla_nav_nemkonyvel SET [Számla sorszám]='" & pt.SqlT(lst_Szamlak.Items(lst_Szamlak.SelectedIndex)) & "',[Adószám]='" & pt.SqlT(ugyf.cAdoszam) & "'")
                lst_Szamlak.Items.RemoveAt(lst_Szamlak.SelectedIndex)
                SzamlaDbListabanKiir()
                pt.Dolgozom(Me, False)
            End If
            lst_Szamlak.Enabled = True
        End If
    End Sub

    Private Sub Usr_DatumTolIg1_Load(sender As System.Object, e As System.EventArgs) Handles Usr_DatumTolIg1.Load

    End Sub

    Private Sub Usr_DatumTolIg1_SystemColorsChanged(sender As Object, e As EventArgs) Handles Usr_DatumTolIg1.SystemColorsChanged

    End Sub

    Private Sub lnk_BetoltésFilebol_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_BetoltésFilebol.LinkClicked
        Dim openFileDialog1 As New OpenFileDialog
        openFileDialog1.Filter = "XML fájlok (*.xml)|*.xml|Minden fájl (*.*)|*.*"
        openFileDialog1.Title = lnk_BetoltésFilebol.Text

        ' Megjelenítjük a párbeszédablakot
        If openFileDialog1.ShowDialog() = DialogResult.OK Then
            ' A felhasználó kiválasztotta a fájlt
            Dim fileContent As String = System.IO.File.ReadAllText(openFileDialog1.FileName)

            ' Namespaces are stripped before reading, so the value lookup below sees plain element
            ' names.
            fileContent = pt_nav.NameSpaceKidob(fileContent)

            ' Feltételezve, hogy a fájl tartalmazza a originalInvoiceNumber értékét
            Dim originalInvoiceNumber As String = pt.XmlbolEgyErtekKiolvas(fileContent, "originalInvoiceNumber")

            ' Feltöltjük a lst_Szamlak-ot ezzel az egyetlen értékkel
            lst_Szamlak.Items.Clear()
            lst_Szamlak.Items.Add(originalInvoiceNumber)
            ' Selecting index 0 raises SelectedIndexChanged, which, when lLoaded is True, queries
            ' the service for this number. The two lines below then overwrite the viewer and xDoc
            ' with the file's content.
            lst_Szamlak.SelectedIndex = 0
            ' Replaced so the OK handler's lookup by invoice number finds index 0 for this entry.
            aSzamlaszamok = New String() {originalInvoiceNumber}

            Usr_NavOnlineSzamlaXmlNezo1.Ini(XDocument.Parse(fileContent))
            xDoc = Xml.Linq.XDocument.Parse(pt_nav.NameSpaceKidob(fileContent))

        End If
    End Sub
End Class
