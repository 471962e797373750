' Keeps an incoming-invoice form's gross and VAT figures up to date and checks that its serial
' number is unique for the customer. The form has four parallel rows, each with a gross amount, a
' VAT rate combo, converted gross and VAT boxes, and a deductible percentage. Each row's change
' events call Afaszamolas, which recomputes that row and then rebuilds every total from all four
' rows. A currency change reinitialises the exchange-rate control, sets decimal places, and can
' reload the cash desk list before calling OsszesAfaUjraszamolasa. Rate changes reach the form
' only through a handler attached when the rate control loads.
Imports System.Web
Imports System.Data.SqlClient
Imports System.Data.OleDb

Partial Public Class frm_B_BejoSzamlaRogzitese
    Inherits System.Windows.Forms.Form


    Private Sub chk_Fizetve_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Fizetve.CheckedChanged
        If chk_Fizetve.CheckState = CheckState.Checked Then

        Else
        End If


    End Sub


    Private Sub cmb_Penznem_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Penznem.SelectedIndexChanged
        ' The rate control is re-initialised with the new currency and the dtp_Kelt date, so
        ' conversions below use a rate for that currency.
        Usr_ArfolyamBeviteliMezo1.Ini(cmb_Penznem.Text, dtp_Kelt.Value, "")

        Dim Tizedesek As Integer
        ' The form-level flag set here is read by Afaszamolas to format the invoice-currency gross
        ' total with or without decimals.
        If pt.PenznemTizedesekHasznalata(cmb_Penznem.Text) Then

            lTizedesekVegosszegben = True
            Tizedesek = 2
        Else
            lTizedesekVegosszegben = False
            Tizedesek = 0

        End If

        nud_Brutto1.DecimalPlaces = Tizedesek
        nud_Brutto2.DecimalPlaces = Tizedesek
        nud_Brutto3.DecimalPlaces = Tizedesek
        nud_Brutto4.DecimalPlaces = Tizedesek
        ' The cash desk list is reloaded only when module 30 is present. The currency text is
        ' escaped with pt.SqlT before it is concatenated into the query.
        If pt.VanIlyenModul(30, False) Then
            pt.SQL.Sql2ComboBox("SELECT [Pénztár neve],[id] FROM pt_t_hazipenztar_alapadatok WHERE [Pénznem]='" & pt.SqlT(cmb_Penznem.Text, -1, -1) & "' AND [Aktív]=TRUE ORDER BY [Pénztár neve]", cmb_Penztar, Nothing, False, "", "Összes")

        End If
        OsszesAfaUjraszamolasa()

    End Sub

    ''' <summary>
    ''' If the row has no VAT rate selected, it returns early, and neither that row nor the totals
    ''' are refreshed.
    ''' </summary>
    Sub Afaszamolas(cmb_Afa As ComboBox, ByRef nud_BruttoErtek As NumericUpDown, ByRef txt_BruttoKOVE As TextBox, ByRef txt_AfaErtekeKOVE As TextBox)
        If cmb_Afa.SelectedIndex < 0 Then
            Exit Sub
        End If

        ' Converted gross is the invoice-currency gross multiplied by the bookkeeping exchange
        ' rate.
        txt_BruttoKOVE.Text = pt.PenzKiir(nud_BruttoErtek.Value * Usr_ArfolyamBeviteliMezo1.KonyvvezetesiArfolyamOda, True)

        ' VAT is taken out of a VAT-inclusive amount. For example, 12700 at a 27% rate gives 12700
        ' / 127 * 27 = 2700.
        txt_AfaErtekeKOVE.Text = pt.PenzKiir(pt.Sval(txt_BruttoKOVE.Text) / (100 + cmb_Afa.SelectedValue) * cmb_Afa.SelectedValue, True)
        txt_BruttoErtek.Text = pt.PenzKiir(nud_Brutto1.Value + nud_Brutto2.Value + nud_Brutto3.Value + nud_Brutto4.Value, lTizedesekVegosszegben)
        txt_BruttoKonyvvezetesiPenznem_osszes.Text = pt.PenzKiir(pt.Sval(txt_BruttoErtek.Text) * Usr_ArfolyamBeviteliMezo1.KonyvvezetesiArfolyamOda, False)
        ' This sums the four rows' displayed VAT texts, so a row that has not been recalculated
        ' contributes its last shown value.
        txt_AFAErtekeKonyvvezetesiPenznem_osszes.Text = pt.PenzKiir(pt.Sval(txt_AFAErtekeKonyvvezetesiPenznem1.Text) + pt.Sval(txt_AFAErtekeKonyvvezetesiPenznem2.Text) + pt.Sval(txt_AFAErtekeKonyvvezetesiPenznem3.Text) + pt.Sval(txt_AFAErtekeKonyvvezetesiPenznem4.Text), False)


        Dim LevonhatoAFA As Double = 0
        ' When every row is 100% deductible, the whole VAT total is used. Otherwise each row's VAT
        ' is weighted by its own percentage; for example, 2700 at 50% adds 1350.
        If nud_LevonhatoSz1.Value = 100 And nud_LevonhatoSz2.Value = 100 And nud_LevonhatoSz3.Value = 100 And nud_LevonhatoSz4.Value = 100 Then
            LevonhatoAFA = pt.Sval(txt_AFAErtekeKonyvvezetesiPenznem_osszes.Text)
        Else
            LevonhatoAFA = LevonhatoAFA + (pt.Sval(txt_AFAErtekeKonyvvezetesiPenznem1.Text) * (nud_LevonhatoSz1.Value / 100))
            LevonhatoAFA = LevonhatoAFA + (pt.Sval(txt_AFAErtekeKonyvvezetesiPenznem2.Text) * (nud_LevonhatoSz2.Value / 100))
            LevonhatoAFA = LevonhatoAFA + (pt.Sval(txt_AFAErtekeKonyvvezetesiPenznem3.Text) * (nud_LevonhatoSz3.Value / 100))
            LevonhatoAFA = LevonhatoAFA + (pt.Sval(txt_AFAErtekeKonyvvezetesiPenznem4.Text) * (nud_LevonhatoSz4.Value / 100))
        End If
        txt_AFALevonhatoErtekeHUF_osszes.Text = pt.PenzKiir(LevonhatoAFA, True)

    End Sub

    Private Sub nud_Brutto1_ValueChanged(sender As Object, e As EventArgs) Handles nud_Brutto1.ValueChanged
        Afaszamolas(cmb_AFAkulcs1, nud_Brutto1, txt_BruttoKonyvvezetesiPenznem1, txt_AFAErtekeKonyvvezetesiPenznem1)
    End Sub
    Private Sub cmb_AFAkulcs1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_AFAkulcs1.SelectedIndexChanged
        Afaszamolas(cmb_AFAkulcs1, nud_Brutto1, txt_BruttoKonyvvezetesiPenznem1, txt_AFAErtekeKonyvvezetesiPenznem1)
    End Sub

    ''' <summary>
    ''' A rate change affects every row's converted values, so all four rows are recomputed.
    ''' </summary>
    Private Sub nud_Arfolyam_ValueChanged(sender As Object, e As EventArgs)
        Afaszamolas(cmb_AFAkulcs1, nud_Brutto1, txt_BruttoKonyvvezetesiPenznem1, txt_AFAErtekeKonyvvezetesiPenznem1)
        Afaszamolas(cmb_AFAkulcs2, nud_Brutto2, txt_BruttoKonyvvezetesiPenznem2, txt_AFAErtekeKonyvvezetesiPenznem2)
        Afaszamolas(cmb_AFAkulcs3, nud_Brutto3, txt_BruttoKonyvvezetesiPenznem3, txt_AFAErtekeKonyvvezetesiPenznem3)
        Afaszamolas(cmb_AFAkulcs4, nud_Brutto4, txt_BruttoKonyvvezetesiPenznem4, txt_AFAErtekeKonyvvezetesiPenznem4)
    End Sub

    Private Sub Usr_ArfolyamBeviteliMezo1_Load(sender As Object, e As EventArgs) Handles Usr_ArfolyamBeviteliMezo1.Load
        ' This method has no Handles clause, so it only runs once the rate control's Load event
        ' has attached it.
        AddHandler Usr_ArfolyamBeviteliMezo1.nud_Arfolyam.ValueChanged, AddressOf nud_Arfolyam_ValueChanged
    End Sub

    Private Sub cmb_AFAkulcs2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_AFAkulcs2.SelectedIndexChanged
        Afaszamolas(cmb_AFAkulcs2, nud_Brutto2, txt_BruttoKonyvvezetesiPenznem2, txt_AFAErtekeKonyvvezetesiPenznem2)
    End Sub

    Private Sub nud_Brutto2_ValueChanged(sender As Object, e As EventArgs) Handles nud_Brutto2.ValueChanged
        Afaszamolas(cmb_AFAkulcs2, nud_Brutto2, txt_BruttoKonyvvezetesiPenznem2, txt_AFAErtekeKonyvvezetesiPenznem2)
    End Sub

    Private Sub cmb_AFAkulcs3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_AFAkulcs3.SelectedIndexChanged
        Afaszamolas(cmb_AFAkulcs3, nud_Brutto3, txt_BruttoKonyvvezetesiPenznem3, txt_AFAErtekeKonyvvezetesiPenznem3)
    End Sub

    Private Sub nud_Brutto3_ValueChanged(sender As Object, e As EventArgs) Handles nud_Brutto3.ValueChanged
        Afaszamolas(cmb_AFAkulcs3, nud_Brutto3, txt_BruttoKonyvvezetesiPenznem3, txt_AFAErtekeKonyvvezetesiPenznem3)
    End Sub

    Private Sub txt_AFAErteke1_TextChanged(sender As Object, e As EventArgs) Handles txt_AFAErtekeKonyvvezetesiPenznem1.TextChanged

    End Sub

    Public Function BejovoSzamlaSorszamaOk() As Boolean
        ' Clearing first ensures that an error marker from an earlier check does not stay visible
        ' after a successful one.
        ErrorProvider1.Clear()
        If pt.TextBoxUres(txt_BejovoSzamlaSorszama, ErrorProvider1, Nothing) Then Return False


        ' This is an existence check limited to one row, matching the serial together with the
        ' customer. The same serial from a different customer passes.
        Dim Dt As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_bejovoszamla_fej WHERE [Bizonylat sorszám]='" & pt.SqlT(txt_BejovoSzamlaSorszama.Text, -1, -1) & "' AND [pt_t_ugyfel_id]=" & pt.Sval(Usrcmb_Ugyfel.SelectedValue) & " LIMIT 1", False, Nothing)
        If Dt.Rows.Count = 0 Then Return True

        pt.SetError(txt_BejovoSzamlaSorszama, ErrorProvider1, "Már van ilyen sorszámmal bejövő számla az ügyféltől!")
        Return False

    End Function

End Class
