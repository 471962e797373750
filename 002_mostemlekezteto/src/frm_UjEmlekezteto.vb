''' <summary>
''' A dialog that collects a company, a reminder time and a reminder text, then inserts one reminder
''' row into the chosen company's database through the pt_emlekezteto module. Showing the form
''' positions it at the bottom-right of the screen and starts tmr_Load, whose tick fills the company
''' list, restores the last used company from the registry and resets the time picker. Saving
''' validates the fields and runs the INSERT. Only when exactly one row is affected does it store
''' the chosen company and close with OK; Cancel closes without saving.
''' </summary>
Public Class frm_UjEmlekezteto

    Private Sub frm_UjEmlekezteto_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Closes with Cancel so the caller knows nothing was saved.
    ''' </summary>
    Private Sub cmd_Megsem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmd_Rogzit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Rogzit.Click
        ' Checks stop at the first failure, so only one field is flagged at a time.
        ErrorProvider1.Clear()
        If cmb_Ceg.SelectedIndex < 0 Then
            ErrorProvider1.SetError(lbl_Ceg, "Nincs kiválasztva cég.")
            Exit Sub
        End If
        ' The time counts as unset while it still equals MinDate, because tmr_Load_Tick sets both
        ' to the same Now.
        If dtp_Mikor.MinDate = dtp_Mikor.Value Then
            ErrorProvider1.SetError(lbl_Mikor, "Nincs megadva időpont.")
            Exit Sub
        End If
        If txt_Szoveg.Text = "" Then
            ErrorProvider1.SetError(lbl_Szoveg, "Nincs beírva szöveg.")
            Exit Sub
        End If
        Dim i As Integer
        ' The index is found from the combo text and picks both the recipient user id and the
        ' connection.
        i = pt_emlekezteto.Ceg2Index(cmb_Ceg.Text)
        ' The date goes through SqlDatum and the text through SqlT inside quotes, while the user
        ' id is inserted unquoted. The form only closes if Sql2Execute returns 1.
        If pt_emlekezteto.Sql2Execute("INSERT INTO pt_emlekezteto ([Figyelmeztetés időpontja],[Figyelmeztetés szövege],[Címzett pt_t_felhasznalo_id]) VALUES ('" & pt_emlekezteto.SqlDatum(dtp_Mikor.Value) & "','" & pt_emlekezteto.SqlT(txt_Szoveg.Text) & "'," & " " & pt_emlekezteto.aAdatbazisok(i).nPt_t_felhasznalok_id & " " & ")", pt_emlekezteto.aAdatbazisok(i).PGcon, False, True) = 1 Then
            pt_emlekezteto.nKovetkezoFeladat_pt_emlekezteto_id = 0
            pt_emlekezteto.cKovetkezoFeladat_CegNeve = ""
            ' Stored under "<form name>_<combo name>", the same key tmr_Load_Tick reads back.
            pt_emlekezteto.RegWrite(Me.Name & "_" & cmb_Ceg.Name, cmb_Ceg.SelectedIndex)
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
        Exit Sub
    End Sub

    Private Sub cmd_Rogzit_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Rogzit.VisibleChanged
        ' Places the form 5 pixels from the bottom-right of the working area and defers loading to
        ' the timer.
        If Me.Visible Then
            Me.Top = My.Computer.Screen.WorkingArea.Height - Me.Height - 5
            Me.Left = My.Computer.Screen.WorkingArea.Width - Me.Width - 5
            tmr_Load.Enabled = True
        End If
    End Sub

    Private Sub cmb_Ceg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_Ceg.SelectedIndexChanged
        ErrorProvider1.Clear()
    End Sub

    Private Sub lnk_EgyOraMulva_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnk_EgyOraMulva.LinkClicked
        ErrorProvider1.Clear()
        ' Now plus one hour is always later than MinDate, so this also passes the time check.
        dtp_Mikor.Value = DateAdd(DateInterval.Hour, 1, Now)
    End Sub

    Private Sub lnk_Holnap_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnk_Holnap.LinkClicked
        ErrorProvider1.Clear()
        dtp_Mikor.Value = DateAdd(DateInterval.Day, 1, Now)
    End Sub

    Private Sub txt_Szoveg_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Szoveg.GotFocus
        ' Without an AcceptButton, Enter stays in the text box; Leave restores it.
        Me.AcceptButton = Nothing
    End Sub

    Private Sub txt_Szoveg_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Szoveg.Leave
        Me.AcceptButton = cmd_Rogzit
    End Sub

    Private Sub txt_Szoveg_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Szoveg.TextChanged
    End Sub

    Private Sub tmr_Load_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmr_Load.Tick
        ' Disabled first so loading runs once per showing.
        tmr_Load.Enabled = False
        pt_emlekezteto.Adatbazisok2CmbCeg(cmb_Ceg)
        If cmb_Ceg.Items.Count > 0 Then
            cmb_Ceg.SelectedIndex = 0
            Try
                ' The default of -1 means nothing is stored. If a stored index is out of range,
                ' assigning it throws, and the Catch keeps index 0.
                If pt_emlekezteto.RegRead(Me.Name & "_" & cmb_Ceg.Name, -1) > -1 Then
                    cmb_Ceg.SelectedIndex = pt_emlekezteto.RegRead(Me.Name & "_" & cmb_Ceg.Name, -1)
                End If
            Catch ex As Exception
            End Try
        End If
        Me.Text = System.Windows.Forms.Application.ProductName
        ' Sets MinDate and Value to the same moment, which the save check treats as no time given.
        dtp_Mikor.MinDate = Now
        dtp_Mikor.Value = Now
        txt_Szoveg.Focus()
    End Sub

    Private Sub frm_UjEmlekezteto_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

End Class
