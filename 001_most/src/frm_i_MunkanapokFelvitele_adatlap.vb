''' <summary>
''' A dialog for entering work days: it checks that at least one day is selected in the calendar
''' control, that the shift start and end times are filled in, and that the shift name is not empty.
''' Checks stop at the first failure and mark that field through ErrorProvider1; Cancel closes with
''' no checks. When the form becomes visible, a timer copies the window title to the group box.
''' </summary>
Public Class frm_i_MunkanapokFelvitele_adatlap
  Public cKijeloltNapSzine As Color = Color.LightGreen
  Public cNemKijeloltNapSzine As Color = pt.cIntputMezoHatterszine


  Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
    Me.DialogResult = Windows.Forms.DialogResult.Cancel
    Me.Close()
  End Sub

  Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
    ' Clear earlier marks so that only the field failing this time shows an error.
    ErrorProvider1.Clear()

    'Ellenörizzük, hogy ki van-e választva egyáltalán egy nap?
    If Usr_Naptar1.KivalasztottNapokSzama() = 0 Then pt.SetError(lbl_Naptar, ErrorProvider1, pt_dic.x("Nincs kiválasztva egyetlen nap sem!")) : Return

    'Műszak kezdési időnek meg kell felelnie a formátumnak
    If Trim(msk_Tol.Text).Length <> 5 Then pt.SetError(msk_Tol, ErrorProvider1, pt_dic.x("Érvénytelen adat!")) : Return

    'Műszak befejezési időnek meg kell felelnie a formátumnak
    If Trim(msk_Ig.Text).Length <> 5 Then pt.SetError(msk_Ig, ErrorProvider1, pt_dic.x("Érvénytelen adat!")) : Return

    If pt.TextBoxUres(txt_MuszakElnevezese, ErrorProvider1, Nothing) Then Return

    'Végül ezzel az értékkel zárjuk be az ablakot
    Me.DialogResult = Windows.Forms.DialogResult.OK
    Me.Close()
  End Sub

  Private Sub lbl_Click(sender As Object, e As EventArgs)
    Dim lbl As Label

    lbl = sender

    ' A label in the selected colour goes back to the unselected one, and any other colour becomes
    ' selected.
    If lbl.BackColor = cKijeloltNapSzine Then
      lbl.BackColor = cNemKijeloltNapSzine
    Else
      lbl.BackColor = cKijeloltNapSzine
    End If

  End Sub

  Private Sub frm_i_MunkanapokFelvitele_adatlap_Load(sender As Object, e As EventArgs) Handles MyBase.Load
  End Sub

  Private Sub frm_i_MunkanapokFelvitele_adatlap_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
    If Me.Visible Then tmr_Load.Enabled = True
  End Sub

  Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
    ' Turning the timer off first makes the title copy run once each time the form is shown.
    tmr_Load.Enabled = False

    GroupBox1.Text = Me.Text
  End Sub
End Class
