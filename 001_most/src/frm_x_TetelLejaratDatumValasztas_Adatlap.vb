''' <summary>
''' Shows, as a modal dialog, the stock rows of one item by expiry date (newest first), and returns
''' the picked row's expiry date and LOT number in the public fields with DialogResult.OK. A row is
''' accepted only if its quantity reaches nSzuksegesMennyiseg. Cancel returns DialogResult.Cancel.
''' </summary>
Public Class frm_x_TetelLejaratDatumValasztas_Adatlap
  Public nPt_t_tetel_id As Integer
  ''' <summary>
  ''' Keeps the Date default (Nothing) when the chosen row has no expiry date.
  ''' </summary>
  Public dKivalasztottDatum As Date = Nothing
  Public cKivalasztottLot As String = ""

  Public nSzuksegesMennyiseg As Integer

  Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
    Me.DialogResult = DialogResult.Cancel
    Me.Close()
  End Sub

  Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click

    ErrorProvider1.Clear()

    ' With no valid row id selected, the dialog stays open and nothing is returned.
    If Usr_datagridview1.GetID("id") <= 0 Then Exit Sub
    ' For example, a row holding 3 when 5 are required shows the error and keeps the dialog open.
    If pt.Sval(Usr_datagridview1.DataGridView1.CurrentRow.Cells("Mennyiség").Value) < nSzuksegesMennyiseg Then
      pt.SetError(cmd_Rendben, ErrorProvider1, pt_dic.x("A kiválasztott sorban nem elegendő a mennyiség."))
      Exit Sub
    End If
    ' Database nulls become Nothing or "", so callers can test for a missing date or LOT.
    If IsDBNull(Usr_datagridview1.DataGridView1.CurrentRow.Cells("Lejárati dátum").Value) Then dKivalasztottDatum = Nothing Else dKivalasztottDatum = Usr_datagridview1.DataGridView1.CurrentRow.Cells("Lejárati dátum").Value
    If IsDBNull(Usr_datagridview1.DataGridView1.CurrentRow.Cells("LOT szám").Value) Then cKivalasztottLot = "" Else cKivalasztottLot = Usr_datagridview1.DataGridView1.CurrentRow.Cells("LOT szám").Value
    Me.DialogResult = DialogResult.OK
    Me.Close()

  End Sub

  Private Sub frm_x_TetelLejaratDatumValasztas_Adatlap_Load(sender As Object, e As EventArgs) Handles Me.Load
    ' The query is built at Load, so nPt_t_tetel_id must be set before the form is shown.
    Usr_datagridview1.Adatfeltoltes("SELECT [Lejárati dátum],[LOT szám],[Mennyiség],[Mértékegység],[id] FROM pt_v_raktar_keszlet_lejaratidatum WHERE [pt_t_tetel_id]=" & nPt_t_tetel_id & " ORDER BY [Lejárati dátum] DESC", Nothing, "", Nothing, Nothing, "", "", "", "", False)
    Usr_datagridview1.DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
  End Sub

  Private Sub frm_x_TetelLejaratDatumValasztas_Adatlap_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
    If Me.Visible Then
      Me.Text = pt_dic.x("Lejárati és/vagy LOT választás tételhez")
      GroupBox1.Text = Me.Text
      Usr_datagridview1.Focus()
    End If
  End Sub

  Private Sub Usr_datagridview1_EntertNyomtak() Handles Usr_datagridview1.EntertNyomtak
    ' Pressing Enter in the grid runs the same checks as the OK button.
    cmd_Rendben.PerformClick()
  End Sub
End Class
