' A dialog for MySQL connection settings: server, port, database, user and password. On load the
' fields are filled by RegRead_AB and on OK written back by RegWrite_AB, both keyed by each
' control's Name. A link tests the typed values by opening and closing a connection.
Imports MySql.Data.MySqlClient

Public Class frm_PRITEFEN_RendelesekOlvasasaMySqlbol_MySqlSetup_Adatlap
    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ' Checks run in field order and stop at the first failure, so only one control is flagged
        ' at a time; a port of zero counts as not given.
        If TextBoxUres(txt_PRITEFEN_MySql_Szerver, ErrorProvider1, Nothing) Then Exit Sub
        If nud_PRITEFEN_MySql_Port.Value = 0 Then
            SetError(nud_PRITEFEN_MySql_Port, ErrorProvider1, "Port megadádása kötelező.")
            Exit Sub
        End If
        If TextBoxUres(txt_PRITEFEN_MySql_Adatbazis, ErrorProvider1, Nothing) Then Exit Sub
        If TextBoxUres(txt_PRITEFEN_MySql_Felhasznalo, ErrorProvider1, Nothing) Then Exit Sub
        If TextBoxUres(txt_PRITEFEN_MySql_Jelszo, ErrorProvider1, Nothing) Then Exit Sub
        ' Each value is stored under its control's Name, the same key Load reads, so renaming a
        ' control loses its stored value. Nothing is written unless every check passed.
        RegWrite_AB(txt_PRITEFEN_MySql_Szerver.Name, txt_PRITEFEN_MySql_Szerver.Text, True, 0)
        RegWrite_AB(txt_PRITEFEN_MySql_Adatbazis.Name, txt_PRITEFEN_MySql_Adatbazis.Text, True, 0)
        RegWrite_AB(nud_PRITEFEN_MySql_Port.Name, CStr(nud_PRITEFEN_MySql_Port.Value), True, 0)
        RegWrite_AB(txt_PRITEFEN_MySql_Felhasznalo.Name, txt_PRITEFEN_MySql_Felhasznalo.Text, True, 0)
        RegWrite_AB(txt_PRITEFEN_MySql_Jelszo.Name, txt_PRITEFEN_MySql_Jelszo.Text, True, 0)
        DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub txt_Jelszo_TextChanged(sender As Object, e As EventArgs) Handles txt_PRITEFEN_MySql_Jelszo.TextChanged

    End Sub

    Private Sub frm_PRITEFEN_RendelesekOlvasasaMySqlbol_MySqlSetup_Adatlap_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txt_PRITEFEN_MySql_Szerver.Text = RegRead_AB(txt_PRITEFEN_MySql_Szerver.Name, "", True, 0)
        ' The port is stored as text; when none is stored it falls back to "0", which the OK check
        ' rejects until a port is entered.
        nud_PRITEFEN_MySql_Port.Value = CDec(RegRead_AB(nud_PRITEFEN_MySql_Port.Name, CStr(0), True, 0))
        txt_PRITEFEN_MySql_Adatbazis.Text = RegRead_AB(txt_PRITEFEN_MySql_Adatbazis.Name, "", True, 0)
        txt_PRITEFEN_MySql_Felhasznalo.Text = RegRead_AB(txt_PRITEFEN_MySql_Felhasznalo.Name, "", True, 0)
        txt_PRITEFEN_MySql_Jelszo.Text = RegRead_AB(txt_PRITEFEN_MySql_Jelszo.Name, "", True, 0)
    End Sub

    Private Sub lnk_Ellenorzes_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_Ellenorzes.LinkClicked
        On Error GoTo hiba
        Dolgozom(Me, True)
        'Create a new MySqlConnection object
        Dim conn As New MySqlConnection()

        ' Create a connection string
        Dim builder As New MySql.Data.MySqlClient.MySqlConnectionStringBuilder

        ' The test uses the values currently typed, not the stored ones, so a passing test does
        ' not mean they are saved.
        With builder
            .Server = txt_PRITEFEN_MySql_Szerver.Text
            .Port = CUInt(nud_PRITEFEN_MySql_Port.Value)
            .UserID = txt_PRITEFEN_MySql_Felhasznalo.Text
            .Password = txt_PRITEFEN_MySql_Jelszo.Text
            .Database = txt_PRITEFEN_MySql_Adatbazis.Text
        End With

        conn.ConnectionString = builder.ConnectionString
        ' Open the connection
        conn.Open()
        ' Close the connection
        conn.Close()
        Dolgozom(Me, False)
        MsgBox("A kapcsolat műküdik.", MsgBoxStyle.Information, Me.Text)
        Exit Sub
' Any error from CUInt or Open lands here; Dolgozom is switched off on this path too, and the
' driver's message is shown.
hiba:
        Dolgozom(Me, False)
        MsgBox("A kapcsolat NEM műküdik." & vbCrLf & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, Me.Text)
    End Sub
End Class
