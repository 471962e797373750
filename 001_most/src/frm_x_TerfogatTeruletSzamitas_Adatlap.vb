''' <summary>
''' A dialog that computes a box volume from width, length, height and piece count and shows it in
''' the chosen result unit. Every change to a dimension, count or unit calls Szamol, so the result
''' field always reflects the current inputs. On load, the two unit choices and the checkbox state
''' are restored from values stored under the form and control names. OK validates the inputs,
''' stores those same values under the same keys, and closes with DialogResult.OK.
''' </summary>
Public Class frm_x_TerfogatTeruletSzamitas_Adatlap
    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ErrorProvider1.Clear()

        ' Validation stops at the first unit combo that pt.ComboBoxUres flags, before any setting
        ' is stored.
        If pt.ComboBoxUres(cmb_MeretMertekegyseg, ErrorProvider1, False, Nothing) Then
            Exit Sub
        End If
        If pt.ComboBoxUres(cmb_EredmenyMertekegyseg, ErrorProvider1, False, Nothing) Then
            Exit Sub
        End If

        ' A zero in any dimension or in the count gives a zero result, so a positive result shows
        ' that all inputs were filled in.
        If nud_Eredmeny.Value <= 0 Then
            pt.SetError(nud_Eredmeny, ErrorProvider1, pt_dic.x("Nincs megadva méret, eredmény nem lehet nulla."))
            Exit Sub
        End If

        ' Each key is the form name plus the control name, matching the keys read in the Load
        ' handler.
        pt.RegWrite_AB(Me.Name + "_" + cmb_MeretMertekegyseg.Name, cmb_MeretMertekegyseg.SelectedIndex, False, 0)
        pt.RegWrite_AB(Me.Name + "_" + cmb_EredmenyMertekegyseg.Name, cmb_EredmenyMertekegyseg.SelectedIndex, False, 0)
        pt.RegWrite_AB(Me.Name + "_" + chk_BeszurasMegjegyzesbe.Name, chk_BeszurasMegjegyzesbe.CheckState, False, 0)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub frm_x_TerfogatTeruletSzamitas_Adatlap_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TabPage1.Text = Me.Text
        ' Setting SelectedIndex here raises SelectedIndexChanged, so Szamol recalculates with the
        ' restored units.
        cmb_MeretMertekegyseg.SelectedIndex = pt.RegRead_AB(Me.Name + "_" + cmb_MeretMertekegyseg.Name, 0, False, 0)
        cmb_EredmenyMertekegyseg.SelectedIndex = pt.RegRead_AB(Me.Name + "_" + cmb_EredmenyMertekegyseg.Name, 0, False, 0)
        chk_BeszurasMegjegyzesbe.CheckState = pt.RegRead_AB(Me.Name + "_" + chk_BeszurasMegjegyzesbe.Name, 0, False, 0)
    End Sub
    Private Sub cmb_MeretMertekegyseg_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_MeretMertekegyseg.SelectedIndexChanged
        Call Szamol()
    End Sub
    ''' <summary>
    ''' Converts each dimension to millimetres, multiplies them with the count, then divides by the
    ''' cubic millimetres in one result unit. For example, 2 × 3 × 4 cm with count 1 gives 20 × 30 ×
    ''' 40 = 24000 mm³, which is 24 in cm3.
    ''' </summary>
    Private Sub Szamol()
        ' A konverzió egységének kiszámítása
        Dim egyseg As Double = 1
        ' Az alappal való szorzás
        Select Case cmb_MeretMertekegyseg.SelectedIndex
            Case 0 ' ha "mm"
                egyseg = 1
            Case 1 ' ha "cm"
                egyseg = 10
            Case 2 ' ha "M"
                egyseg = 1000
        End Select

        Dim Har As Double = nud_Szelesseg.Value * egyseg
        Dim Gem As Double = nud_Hosszusag.Value * egyseg
        Dim Fug As Double = nud_Magassag.Value * egyseg

        Dim Ered As Double = Har * Gem * Fug * nud_Darabszam.Value

        ' A konverzió egységének kiszámítása
        ' Az alappal való szorzás
        Select Case cmb_EredmenyMertekegyseg.SelectedIndex
            Case 0 ' ha "mm3"
                egyseg = 1
            Case 1 ' ha "cm3"
                egyseg = 1000
            Case 2 ' ha "M3"
                ' One cubic metre holds 1000³ cubic millimetres.
                egyseg = 1000000000
        End Select
        ' The result is rounded to three decimals before it is shown.
        nud_Eredmeny.Value = pt.SRound(Ered / egyseg, 3)
    End Sub

    Private Sub nud_Szelesseg_ValueChanged(sender As Object, e As EventArgs) Handles nud_Szelesseg.ValueChanged
        Call Szamol()
    End Sub

    Private Sub nud_Hosszusag_ValueChanged(sender As Object, e As EventArgs) Handles nud_Hosszusag.ValueChanged
        Call Szamol()
    End Sub

    Private Sub nud_Magassag_ValueChanged(sender As Object, e As EventArgs) Handles nud_Magassag.ValueChanged
        Call Szamol()
    End Sub

    Private Sub nud_Darabszam_ValueChanged(sender As Object, e As EventArgs) Handles nud_Darabszam.ValueChanged
        Call Szamol()
    End Sub

    Private Sub cmb_EredmenyMertekegyseg_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_EredmenyMertekegyseg.SelectedIndexChanged
        Call Szamol()
    End Sub

    Private Sub frm_x_TerfogatTeruletSzamitas_Adatlap_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Validating
    End Sub

    Private Sub frm_x_TerfogatTeruletSzamitas_Adatlap_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' The timer delays focusing until the form is actually displayed.
        If Me.Visible Then
            tmr_Load.Enabled = True
        End If
    End Sub
    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        ' The timer is disabled first, so the focus is set only once per showing.
        tmr_Load.Enabled = False
        nud_Szelesseg.Focus()
    End Sub

    Private Sub GroupBox2_Enter(sender As Object, e As EventArgs) Handles GroupBox2.Enter
    End Sub
End Class
