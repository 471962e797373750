''' <summary>
''' Collects the data for splitting a stock item into nDb child items. The caller sets the
''' quantity's Maximum, which is also shown as the free quantity. Load spreads 100% of the purchase
''' value equally over the slots: with 3 slots it gives 33.33, 33.33 and 33.34. All ten percentage
''' fields refresh the displayed total, which turns red unless it is exactly 100. OK requires a
''' positive quantity and a total of exactly 100.
''' </summary>
Public Class frm_R_Keszlet_TetelSzetbont_Adatlap
    ''' <summary>
    ''' A hívó tölti: ennyi gyermek tétel hely (txt_GyemekTetelMegnevezes0.., nud_BeszerzesiErtekSz0..)
    ''' van használatban. A szülő beszerzési értékéből a gyermekekre jutó százalékok összege 100.
    ''' </summary>
    Public nDb As Integer = 0

    Private Function SzazalekMezo(i As Integer) As NumericUpDown
        Return pt.GetControl(Me, "nud_BeszerzesiErtekSz" & i)
    End Function

    Private Sub frm_R_Keszlet_TetelSzetbont_Adatlap_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        nud_SzetbontaniSzuksegesMennyiseg.DecimalPlaces = pt.nMennyisegTizedeseinekSzáma
        ' Defaults to 1, or to the Maximum when less than 1 is free.
        nud_SzetbontaniSzuksegesMennyiseg.Value = Math.Min(1D, nud_SzetbontaniSzuksegesMennyiseg.Maximum)
        txt_SzabadMennyiseg.Text = Format(nud_SzetbontaniSzuksegesMennyiseg.Maximum, "N" & pt.nMennyisegTizedeseinekSzáma)
        ' A beszerzési érték alapértelmezésben egyenlő arányban oszlik meg; a kerekítési maradék az utolsóé.
        Dim nOsszes As Decimal = 0
        For i As Integer = 0 To nDb - 1
            ' Each slot but the last gets 100/nDb rounded to 2 decimals, and the last takes the
            ' remainder so the total is exactly 100.
            Dim nSzazalek As Decimal = IIf(i < nDb - 1, Math.Round(100D / nDb, 2), 100D - nOsszes)
            SzazalekMezo(i).Value = nSzazalek
            nOsszes += nSzazalek
        Next
        ' Handlers go on all ten fields whatever nDb is, so fields 0 to 9 must exist. Changes in
        ' unused slots only trigger a recount.
        For i As Integer = 0 To 9
            AddHandler SzazalekMezo(i).ValueChanged, AddressOf SzazalekOsszegKiirasa
        Next
        SzazalekOsszegKiirasa(Nothing, Nothing)
    End Sub

    Private Function SzazalekOsszeg() As Decimal
        Dim nOsszes As Decimal = 0
        ' Only the first nDb slots count. With nDb = 0 the sum is 0, so OK is always refused.
        For i As Integer = 0 To nDb - 1
            nOsszes += SzazalekMezo(i).Value
        Next
        Return nOsszes
    End Function

    Private Sub SzazalekOsszegKiirasa(sender As Object, e As EventArgs)
        txt_SzazalekOsszesen.Text = Format(SzazalekOsszeg(), "N2")
        txt_SzazalekOsszesen.ForeColor = IIf(SzazalekOsszeg() = 100D, SystemColors.WindowText, Color.Red)
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ErrorProvider1.Clear()
        If nud_SzetbontaniSzuksegesMennyiseg.Value <= 0 Then
            pt.SetError(nud_SzetbontaniSzuksegesMennyiseg, ErrorProvider1, pt_dic.x("A szétbontandó mennyiség nem lehet nulla."))
            Exit Sub
        End If
        If SzazalekOsszeg() <> 100D Then
            pt.SetError(txt_SzazalekOsszesen, ErrorProvider1, pt_dic.x("A beszerzési érték százalékainak összege 100 kell legyen."))
            Exit Sub
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
