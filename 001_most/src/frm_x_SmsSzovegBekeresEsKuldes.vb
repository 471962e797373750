''' <summary>
''' Dialog that lets the user pick one of a customer's phone numbers, type an SMS and send it. The
''' caller must set nPt_t_ugyfel_id before the form loads, because Load reads that customer's row
''' and splits its Telefon field into the number list. The OK handler checks both inputs and passes
''' the id on with the message to pt.SmsKuldes.
''' </summary>
Public Class frm_x_SmsSzovegBekeresEsKuldes


    Public nPt_t_ugyfel_id As Integer = 0

    Private Sub txt_SmsSzovege_TextChanged(sender As Object, e As EventArgs) Handles txt_SmsSzovege.TextChanged
        ' Leszámoljuk a karakterek számát
        lbl_Karakterek.Text = txt_SmsSzovege.Text.Length & "/" & txt_SmsSzovege.MaxLength
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ' Adatok ellenőrzése
        ErrorProvider1.Clear()

        ' If either field is empty, the send is stopped and the dialog stays open with the
        ' ErrorProvider mark shown.
        If pt.ComboBoxUres(cmb_Telefonszam, ErrorProvider1, True, Nothing) Then Exit Sub
        If pt.TextBoxUres(txt_SmsSzovege, ErrorProvider1, Nothing) Then Exit Sub

        ' Küldjük le az SMS-t
        pt.Dolgozom(Me, True)
        pt.SmsKuldes(cmb_Telefonszam.Text, txt_SmsSzovege.Text, nPt_t_ugyfel_id)
        pt.Dolgozom(Me, False)

        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub frm_x_SmsSzovegBekeresEsKuldes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A formon kitesszük, hogy miről szólnak az adatok
        GroupBox1.Text = Me.Text

        ' Telefonszámok feltöltése
        Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_ugyfel WHERE [id]=" & pt.Sval(nPt_t_ugyfel_id) & " LIMIT 1", False, Nothing)

        ' A telefonszámokat feltöltjük
        If dt.Rows.Count = 1 Then
            ' Telefon holds numbers separated by semicolons, so "111;222" gives two choices.
            Dim s() As String = Split(dt.Rows(0)("Telefon"), ";")
            cmb_Telefonszam.Items.Clear()
            For t As Integer = 0 To UBound(s)
                cmb_Telefonszam.Items.Add(s(t))
            Next t
            ' A single number is preselected, but with several the user must choose one.
            If cmb_Telefonszam.Items.Count = 1 Then cmb_Telefonszam.SelectedIndex = 0

            ' Kitöltjük az ügyfél nevét
            lbl_UgyfelNeve.Text = dt.Rows(0)("Számlázási név")
            lbl_UgyfelNeve.Visible = True
        End If

        dt.Dispose()
    End Sub

End Class
