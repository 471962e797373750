' Edits which users are linked to one record through a link table. Callers must set the table
' name, key column and key value before showing the form. When the form becomes visible, tmr_Load
' lists active users by name and ticks those already linked. OK deletes every link row for that
' key, then inserts one per ticked name in the same transaction. The form closes with OK only when
' EndTransaction returns True.
Imports Devart.Data.PostgreSql

Public Class frm_x_FelhasznaloBejelolgeto
  Public cPt_t_felhasznalo_id_tabla_neve As String
  Public cKapcsolodoIdmezoNeve As String
  Public nkapcsolodoIdmezoErteke As String

  Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
    Me.DialogResult = Windows.Forms.DialogResult.Cancel
    Me.Close()
  End Sub

  Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
    Dim n As Integer

    SQL.BeginTransaction(x("Adatok rögzítése..."), IsolationLevel.ReadCommitted, Nothing)
    ' Deleting all links for the key, followed by the inserts, makes the stored set exactly the
    ' ticked names.
    SQL.Add2Transaction("DELETE FROM " & cPt_t_felhasznalo_id_tabla_neve & " WHERE [" & cKapcsolodoIdmezoNeve & "]=" & nkapcsolodoIdmezoErteke & " ", -1, -1, False, "id")

    For n = 0 To CheckedListBox1.Items.Count - 1
      If CheckedListBox1.GetItemCheckState(n) = CheckState.Checked Then
        ' The list holds names only, so each user id is looked up again from its "Név" in
        ' pt_t_felhasznalo.
        SQL.Add2Transaction("INSERT INTO " & cPt_t_felhasznalo_id_tabla_neve & " SET [pt_t_felhasznalo_id]=" & Megnevezes2Id(CheckedListBox1.Items(n), "pt_t_felhasznalo", "Név", "id", False, False) & ",[" & cKapcsolodoIdmezoNeve & "]=" & nkapcsolodoIdmezoErteke, -1, -1, False, "id")
      End If
    Next

    ' When this returns False the form stays open, so the user can retry or cancel.
    If SQL.EndTransaction Then
      Me.DialogResult = Windows.Forms.DialogResult.OK
      Me.Close()
    End If
  End Sub

  Private Sub frm_x_FelhasznaloBejelolgeto_Load(sender As Object, e As EventArgs) Handles MyBase.Load
  End Sub

  Private Sub frm_x_FelhasznaloBejelolgeto_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
    If Me.Visible Then
      tmr_Load.Enabled = True
    End If
  End Sub

  Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
    Dim n As Integer
    Dim i As Integer

    tmr_Load.Enabled = False

    ' Only active users get an item. A linked inactive user is never ticked, and the delete on
    ' save drops that user's link.
    SQL.Sql2CheckedListBox("SELECT [Név],[id] FROM pt_t_felhasznalo WHERE [Aktív]=TRUE ORDER BY [Név]", CheckedListBox1, False)

    ' The LEFT JOIN with [Név]<>'' skips link rows whose user is missing or has an empty name.
    With SQL.Sql2DataTable("SELECT [pt_t_felhasznalo_id],pt_t_felhasznalo.[Név] FROM " & cPt_t_felhasznalo_id_tabla_neve & " LEFT JOIN pt_t_felhasznalo ON pt_t_felhasznalo.id=" & cPt_t_felhasznalo_id_tabla_neve & ".pt_t_felhasznalo_id WHERE [" & cKapcsolodoIdmezoNeve & "]=" & nkapcsolodoIdmezoErteke & " AND [Név]<>'' ", False, Nothing)
      For n = 0 To .Rows.Count - 1
        For i = 0 To CheckedListBox1.Items.Count - 1
          ' Items match by name, and Exit For stops at the first equal item.
          If CheckedListBox1.Items(i) = Strim(.Rows(n)("Név"), "", False) Then
            CheckedListBox1.SetItemCheckState(i, CheckState.Checked)
            Exit For
          End If
        Next
      Next
    End With

  End Sub

  Private Sub lnk_KijelolesForditasa_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_KijelolesForditasa.LinkClicked
    Dim n As Integer
    For n = 0 To CheckedListBox1.Items.Count - 1
      ' Inverts every item independently, so none become all ticked.
      If CheckedListBox1.GetItemCheckState(n) = CheckState.Checked Then
        CheckedListBox1.SetItemCheckState(n, CheckState.Unchecked)
      Else
        CheckedListBox1.SetItemCheckState(n, CheckState.Checked)
      End If
    Next
  End Sub

End Class
