' Sends stock levels and prices of the given items to a web API, one HTTP request per item, using
' the base address read through pt.RegRead_AB. For each id it sums free stock from the stock view,
' converts the gross price to net, and looks up a promotion that is running right now. These
' values go out as query parameters, and the JSON reply's status field decides whether the item
' counts as a success. Items without stock rows or without an item code send nothing.
Imports System.Web.Script.Serialization

Module pt_JalvoRa

  Public Sub KeszletSzinkron(aPt_t_tetel_id() As Int32)

    ' Átadjuk a termékek cikkszámát, készletét, nettó árát, és akciós nettó árát (ha van)

    Dim apiurl As String = pt.RegRead_AB("PARKETT_API_URL")
    If apiurl = "" Then
      pt_MsgBox.MsgBox("A webes adatátvételhez szükésges webes API címe nincs megadva a Fájl / Beállítások / Webáruház fülön.", MsgBoxStyle.OkOnly)
      Exit Sub
    End If

    Dim osszesItem As Integer = 0

    For i As Integer = 0 To UBound(aPt_t_tetel_id)

      ' Az alkotó tételek készletének összeadása, azaz összkészlet
      Dim dt1 As DataTable = SQL.Sql2DataTable("SELECT SUM([Szabad mennyiség]) AS [Szabad mennyiség],[Eladási bruttó egységár],[ÁFA kulcs],[Cikkszám] FROM pt_v_raktar_keszlet WHERE [pt_t_tetel_id]=" & aPt_t_tetel_id(i) & " GROUP BY [Eladási bruttó egységár],[ÁFA kulcs],[Cikkszám] ")
      ' The query groups by price, VAT and code, and only the first group is used.
      If dt1.Rows.Count = 0 Then Continue For
      Dim nKeszlet As Integer = CInt(dt1.Rows(0).Item("Szabad mennyiség"))
      Dim nNetto As Double = pt.Netto(dt1.Rows(0).Item("Eladási bruttó egységár"), dt1.Rows(0).Item("ÁFA kulcs"))

      ' Akció
      Dim akcio_netto = 0.0
      Dim dt2 As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_t_tetel_akciosar WHERE [pt_t_tetel_id]=" & aPt_t_tetel_id(i) & " AND [Kezdő időpont]<=NOW() AND [Befejező időpont]>=NOW() LIMIT 1")
      If dt2.Rows.Count = 1 Then
        akcio_netto = dt2.Rows(0).Item("Akciós ár nettó")
      End If

      ' Rounding to four places, then dropping spaces and turning commas into dots, gives the same
      ' number under any locale: 12,5 under a comma locale becomes 12.5000.
      Dim akcioStr As String = Format(Math.Round(akcio_netto, 4), "0.0000")
      akcioStr = Replace(akcioStr, " ", "")
      akcioStr = Replace(akcioStr, ",", ".")

      Dim arStr As String = Format(Math.Round(nNetto, 4), "0.0000")
      arStr = Replace(arStr, " ", "")
      arStr = Replace(arStr, ",", ".")

      Dim cikkszam As String = pt.Strim(dt1.Rows(0).Item("Cikkszám"))

      ' Negative free stock is sent as zero.
      If nKeszlet < 0 Then
        nKeszlet = 0
      End If

      If cikkszam <> "" Then

        ' Kérés, feldolgozás

        Dim sUrl = ""
        sUrl &= apiurl
        ' Parameters are joined with & rather than ?, so the base address must already carry its
        ' own query string.
        sUrl &= "&"
        sUrl &= "model=" & Uri.EscapeDataString(cikkszam) & "&price=" & arStr & "&quantity=" & nKeszlet

        ' akcio_netto is nonzero only when dt2 returned a row, so dt2.Rows(0) exists here. A zero
        ' promotional price sends no promotion fields.
        If akcio_netto > 0 Then
          sUrl &= "&price_action=" & akcioStr
          sUrl &= "&price_action_start=" & Uri.EscapeDataString(Format(dt2.Rows(0).Item("Kezdő időpont"), "yyyy.MM.dd HH:mm"))
          sUrl &= "&price_action_end=" & Uri.EscapeDataString(Format(dt2.Rows(0).Item("Befejező időpont"), "yyyy.MM.dd HH:mm"))
        End If

        Dim visszakodolt_valasz As String = ReadUrl2String(sUrl)
        Dim serializer As New JavaScriptSerializer()
        Dim valasz As Dictionary(Of String, String) = serializer.Deserialize(Of Dictionary(Of String, String))(visszakodolt_valasz)

        'Sikeres számláló
        If valasz("status") = "success" Then
          osszesItem += 1
        Else
          'Sikertelen
        End If

      End If

    Next

  End Sub

End Module
