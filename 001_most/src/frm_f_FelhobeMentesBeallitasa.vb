' A settings dialog for backing up the local PostgreSQL database to a remote service. It lets the
' user switch the feature on, set a password, view the database size and start a backup
' immediately. The size is queried once when the form is created and used by both the display and
' the OK check. Stored settings load from the registry after the form becomes visible, and are
' written back only when OK passes both checks.
Imports MySql.Data.MySqlClient
Imports Devart.Data.PostgreSql

Public Class frm_f_FelhobeMentesBeallitasa
  ''' <summary>
  ''' Holds the database size in bytes; other code divides it by 1024 twice to get MB.
  ''' </summary>
  Dim dtMeret As DataTable = SQL.Sql2DataTable("SELECT pg_database_size(current_database())", False, Nothing)

  Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
    Me.DialogResult = DialogResult.Cancel
    Me.Close()
  End Sub
  Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
    ' On a mismatch nothing is saved and the dialog stays open.
    If txt_jelszo1.Text <> txt_jelszo2.Text Then
      SetError(Label4, ErrorProvider1, x("A két jelszónak azonosnak kellene lennie!"))
    Else
      ' Enabling is refused above 150 MB: 200,000,000 bytes / 1024 / 1024 ≈ 190.7 MB, so this
      ' shows the error.
      If chk_FelhobeMentesFunkcioBekapcsolasa.CheckState = CheckState.Checked _
      And (dtMeret.Rows(0)(0) / 1024) / 1024 > 150 Then
        SetError(chk_FelhobeMentesFunkcioBekapcsolasa, ErrorProvider1, "Az adatbázis mérete túl nagy a szolgáltatáshoz.")
      Else
        RegWrite_AB("CALNETO_BEKAPCOLVA", chk_FelhobeMentesFunkcioBekapcsolasa.CheckState, False, 0)
        Dim jelszo As String = ""
        ' An empty password is stored unencrypted as "", which the load step recognises and skips
        ' decrypting.
        If txt_jelszo1.Text <> "" Then jelszo = EncryptData(txt_jelszo1.Text)
        RegWrite_AB("CALNETO_JELSZO", jelszo, False, 0)
        Me.DialogResult = DialogResult.OK
        Me.Close()
      End If
    End If
  End Sub
  Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
    Dolgozom(Me, True)
    Diagnostics.Process.Start("http://backup.example")
    Dolgozom(Me, False)
  End Sub
  Private Sub cmd_MentesMost_Click(sender As Object, e As EventArgs) Handles cmd_MentesMost.Click
    If MsgBox(pt.K(ToolTip1.GetToolTip(sender)), MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) = MsgBoxResult.Yes Then
      ' The last-backup label refreshes only when the backup reports success.
      If MentesElvegzeseMost() Then
        UtolsomentesIdopontMegjelenit()
        MsgBox("Kész: " & ToolTip1.GetToolTip(sender), MsgBoxStyle.Information, Me.Text)
      End If
    End If
  End Sub

  Private Sub frm_f_FelhobeMentesBeallitasa_Load(sender As Object, e As EventArgs) Handles MyBase.Load

  End Sub

  Private Sub frm_f_FelhobeMentesBeallitasa_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
    If Me.Visible Then
      ' Loading is deferred to the timer, whose tick disables it, so settings reload once per
      ' showing.
      tmr_Load.Enabled = True
    End If
  End Sub

  Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
    tmr_Load.Enabled = False
    chk_FelhobeMentesFunkcioBekapcsolasa.CheckState = RegRead_AB("CALNETO_BEKAPCOLVA", 0, False, 0)
    ' When connected to the remote server itself, the feature is forced off and locked.
    If SQL.PGcon.DataSource = "srv1.zaldavik.hu" Then
      MsgBox("Az adatbázis jelenleg is a felhőben van. Ez a szolgáltatás akkor használható ha az adatok a felhasználó gépén vannak.", MsgBoxStyle.Information, Me.Text)
      chk_FelhobeMentesFunkcioBekapcsolasa.Enabled = False
      chk_FelhobeMentesFunkcioBekapcsolasa.CheckState = CheckState.Unchecked
    End If

    Dim jelszo As String = ""
    jelszo = RegRead_AB("CALNETO_JELSZO", "", False, 0)
    If jelszo <> "" Then txt_jelszo1.Text = DecryptData(jelszo)
    ' Mirroring keeps an unchanged password from failing the equality check on OK.
    txt_jelszo2.Text = txt_jelszo1.Text

    If dtMeret.Rows.Count = 1 Then
      ' For example, 52,428,800 bytes displays "Méret: 50 MB".
      lbl_Meret.Text = "Méret: " & Math.Round(((Sval(dtMeret.Rows(0)(0)) / 1024) / 1024), 2) & " MB"
    End If

    UtolsomentesIdopontMegjelenit()

  End Sub

  Private Sub UtolsomentesIdopontMegjelenit()
    ' "(nem volt)" appears when no backup time has been recorded.
    Dim mi As String = RegRead_AB("FelhobeMentes_UtolsoIdopont", "(nem volt)", True, 0)
    lbl_utolsoMentesInfo.Text = "Utolsó mentés időpontja: " & mi
  End Sub


End Class
