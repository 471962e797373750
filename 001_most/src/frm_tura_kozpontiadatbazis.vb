''' <summary>
''' Edits the central server and database names: Load fills both boxes from RegRead with empty
''' defaults, and OK saves them through RegWrite and closes with DialogResult.OK.
''' </summary>
Public Class frm_tura_kozpontiadatbazis

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click

        ' Both TextBoxUres checks run before any RegWrite, so a rejected entry leaves both stored
        ' values unchanged.
        If TextBoxUres(txt_KozpontiSzerver, ErrorProvider1, Nothing) Then
            Exit Sub
        End If
        If TextBoxUres(txt_KozpontiAdatbazis, ErrorProvider1, Nothing) Then
            Exit Sub
        End If

        RegWrite("KOZPONTI_SZERVER", txt_KozpontiSzerver.Text)
        RegWrite("KOZPONTI_ADATBAZIS", txt_KozpontiAdatbazis.Text)

        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub frm_tura_kozpontiadatbazis_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txt_KozpontiSzerver.Text = RegRead("KOZPONTI_SZERVER", "")
        txt_KozpontiAdatbazis.Text = RegRead("KOZPONTI_ADATBAZIS", "")
    End Sub
End Class
