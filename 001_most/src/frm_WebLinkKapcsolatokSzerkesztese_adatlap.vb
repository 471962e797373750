''' <summary>
''' Edit dialog for one row of pt_crm_weblinkkapcsolat, covering its name, description, data source
''' and link template. A positive nID makes the dialog load that row when it becomes visible.
''' Choosing a source loads the column names of the matching view into a filterable list, and the
''' insert button splices the selected name into the link as a placeholder. OK validates the name,
''' source and link, then closes with DialogResult.OK.
''' </summary>
Public Class frm_WebLinkKapcsolatokSzerkesztese_adatlap

    ''' <summary>
    ''' Column schema of the chosen view, which stays Nothing until a source is selected.
    ''' </summary>
    Dim dtAdatmezok As DataTable
    ''' <summary>
    ''' Id of the row to edit; 0 or less means a new entry, and nothing is loaded.
    ''' </summary>
    Public nID As Integer = 0

    Private Sub frm_WebLinkKapcsolatokSzerkesztese_adatlap_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

    Private Sub frm_WebLinkKapcsolatokSzerkesztese_adatlap_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            GroupBox1.Text = Me.Text

            If (nID) > 0 Then
                ' Rows(0) requires the id to match an existing row.
                Dim dt = SQL.Sql2DataTable("SELECT * FROM pt_crm_weblinkkapcsolat WHERE [id]=" & nID)
                txt_Megnevezes.Text = Strim(dt.Rows(0)("Megnevezés"))
                txt_Leiras.Text = Strim(dt.Rows(0)("Leírás"))

                ' Setting SelectedIndex raises SelectedIndexChanged, which fills the field list. A
                ' stored value other than "Ü" or "T" leaves the combo unselected.
                Select Case dt.Rows(0)("Adat forrása")
                    Case "Ü"
                        cmb_AdatForras.SelectedIndex = 0
                    Case "T"
                        cmb_AdatForras.SelectedIndex = 1
                End Select
                cmb_AdatForras.Enabled = False
                txt_Weblink.Text = Strim(dt.Rows(0)("Link"))
            End If

        End If
    End Sub

    Private Sub cmb_AdatForras_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_AdatForras.SelectedIndexChanged
        Dim tablename As String = ""
        ' Only the first character of the combo item picks the view, so each item must start with
        ' Ü or T.
        Select Case SLeft(cmb_AdatForras.Text, 1)
            Case "Ü"
                tablename = "pt_v_t_ugyfel"
            Case "T"
                tablename = "pt_v_t_tetel"
            Case Else
                MsgBox("Ismeretlen adatforrás.", MsgBoxStyle.Exclamation, Me.Text)
                Exit Sub
        End Select
        ' LIMIT 0 returns no rows, only the column definitions used for the list.
        dtAdatmezok = SQL.Sql2DataTable("SELECT * FROM " & tablename & " LIMIT 0")
        ValaszthatoMezokfeltoltese()
    End Sub

    Private Sub ValaszthatoMezokfeltoltese()
        ListBox1.Items.Clear()
        If dtAdatmezok Is Nothing Then Exit Sub
        Dim adatmezonev As String

        For i As Integer = 0 To dtAdatmezok.Columns.Count - 1 'először is kiszűröm a felhasználó számára nem értelmezhető mezőket
            adatmezonev = dtAdatmezok.Columns(i).Caption
            ' Column names ending in _id, in any letter case, are skipped.
            If UCase(SRight(adatmezonev, 3)) <> "_ID" Then 'csak azokat mutatjuk amik NEM _ID-re végződnek
                If Trim(txt_AdatmezokSzurese.Text) = "" Then 'nincs szűrés, mindent bele kell hogy tegyek
                    ListBox1.Items.Add(adatmezonev)
                Else
                    ' Substring match after passing both the column name and the filter through
                    ' UA; InStr returns 0 when there is no match.
                    If InStr(UA(adatmezonev), UA(txt_AdatmezokSzurese.Text)) <> 0 Then ListBox1.Items.Add(adatmezonev)
                End If
            End If
        Next
    End Sub

    Private Sub txt_AdatmezokSzurese_TextChanged(sender As Object, e As EventArgs) Handles txt_AdatmezokSzurese.TextChanged
        ValaszthatoMezokfeltoltese()
    End Sub

    Private Sub cmd_beszur_Click(sender As Object, e As EventArgs) Handles cmd_beszur.Click
        If ListBox1.Text <> "" Then
            ' Inserts at the caret position. For example, link "a/b" with the caret at 2 and field
            ' X gives "a/<X>b". The source is then locked so that placeholders keep matching its
            ' columns.
            txt_Weblink.Text = txt_Weblink.Text.Insert(txt_Weblink.SelectionStart, "<" & ListBox1.Text & ">")
            cmb_AdatForras.Enabled = False
        End If
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ' The checks run in order and stop at the first failing control.
        If TextBoxUres(txt_Megnevezes, ErrorProvider1) Then Exit Sub
        If cmb_AdatForras.SelectedIndex < 0 Then
            SetError(cmb_AdatForras, ErrorProvider1, pt_dic.x("Nincs kiválasztva adatforrás."))
            Exit Sub
        End If
        If TextBoxUres(txt_Weblink, ErrorProvider1) Then Exit Sub

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub txt_Weblink_TextChanged(sender As Object, e As EventArgs) Handles txt_Weblink.TextChanged

    End Sub

    Private Sub txt_Weblink_GotFocus(sender As Object, e As EventArgs) Handles txt_Weblink.GotFocus
        ' Without the accept button, Enter inside the link box no longer closes the dialog;
        ' LostFocus restores the button.
        Me.AcceptButton = Nothing
    End Sub

    Private Sub txt_Weblink_LostFocus(sender As Object, e As EventArgs) Handles txt_Weblink.LostFocus
        Me.AcceptButton = cmd_Rendben
    End Sub

End Class
