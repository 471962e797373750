''' <summary>
''' Edits three stored settings: a Data_Read.exe path, a port number and a speed. Becoming visible
''' starts tmr_Load, whose tick fills the controls from RegRead with defaults. OK checks that the
''' file exists and the port is non-zero, then saves all three with RegWrite and closes with
''' DialogResult.OK, while Cancel closes without saving.
''' </summary>
Public Class frm_x_cl8000_beallitas_adatlap

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmd_ProgramUtvonala_Click(sender As Object, e As EventArgs) Handles cmd_ProgramUtvonala.Click
        Using FileDialog1 As New OpenFileDialog()
            FileDialog1.Filter = "Data_Read.exe|Data_Read.exe"
            If FileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.txt_ProgramUtvonala.Text = FileDialog1.FileName
            End If
        End Using
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ' Each check exits at its first failure and leaves the dialog open, so the user can
        ' correct the flagged control.
        If pt.TextBoxUres(Me.txt_ProgramUtvonala, Me.ErrorProvider1, Nothing) Then Exit Sub

        If Not System.IO.File.Exists(txt_ProgramUtvonala.Text) Then
            pt.SetError(txt_ProgramUtvonala, ErrorProvider1, pt_dic.x("A fájl nem elérhető!"))
            Exit Sub
        End If

        If nud_Port.Value = 0 Then
            pt.SetError(nud_Port, ErrorProvider1, pt_dic.x("Port nincs beállítva!"))
            Exit Sub
        End If

        pt.RegWrite("CL8000_DATAREADEXE", txt_ProgramUtvonala.Text)
        pt.RegWrite("CL8000_COM", nud_Port.Value.ToString)
        pt.RegWrite("CL8000_BPS", Me.cmb_Sebesseg.Text)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub frm_x_cl8000_beallitas_adatlap_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TabPage1.Text = Me.Text
    End Sub

    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        ' Disabling first makes the load run once per showing, so a later tick cannot overwrite
        ' the user's edits.
        tmr_Load.Enabled = False
        Me.txt_ProgramUtvonala.Text = pt.RegRead("CL8000_DATAREADEXE", "")
        ' A missing key gives port 0, which the OK check rejects until a port is chosen.
        Me.nud_Port.Value = pt.Sval(pt.RegRead("CL8000_COM", 0))
        pt.CmbSelect(Me.cmb_Sebesseg, pt.RegRead("CL8000_BPS", "115200"), False, False)
    End Sub

    Private Sub frm_x_cl8000_beallitas_adatlap_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            tmr_Load.Enabled = True
        End If
    End Sub
End Class
