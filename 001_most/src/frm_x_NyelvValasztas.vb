' Lets the user choose the program language from a combo box and shows the image at the same index
' from ImageList1. Each time the form becomes visible, a timer tick loads the stored index from
' the registry, with 0 as the default, and remembers it. The dictionary menu icon is shown only
' when pt.Fejlesztes is true. Confirming a different index asks the user, then saves it under the
' same registry value and restarts the application.
Imports System.ComponentModel
Public Class frm_x_NyelvValasztas
    ''' <summary>
    ''' Holds the index loaded at the timer tick, so the OK button can tell whether the choice
    ''' changed.
    ''' </summary>
    Dim nEredetiNyelv As Integer = -1

    Private Sub cmb_Nyelv_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Nyelv.SelectedIndexChanged
        ' SelectedIndex is -1 when nothing is selected, and this guard keeps -1 from being used as
        ' an image index.
        If cmb_Nyelv.SelectedIndex >= 0 Then
            pct_Nyelv.Image = ImageList1.Images(cmb_Nyelv.SelectedIndex)
        End If
    End Sub

    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        ' The timer is turned off first, so the load runs once each time the form is shown.
        tmr_Load.Enabled = False
        cmb_Nyelv.SelectedIndex = pt.RegRead("frm_Login_Nyelv_SelectedIndex", 0)
        nEredetiNyelv = cmb_Nyelv.SelectedIndex
        If pt.Fejlesztes Then
            pct_SzotarMuveletek.Visible = True
        Else
            pct_SzotarMuveletek.Visible = False
        End If
    End Sub

    Private Sub frm_x_NyelvValasztas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TabPage1.Text = Me.Text
    End Sub

    Private Sub frm_x_NyelvValasztas_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            tmr_Load.Enabled = True
        End If
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ' An unchanged choice just closes the form, with no prompt and no restart.
        If cmb_Nyelv.SelectedIndex = nEredetiNyelv Then
            Me.Close
            Exit Sub
        End If
        If pt_MsgBox.MsgBox(pt_dic.x("Program nyelvének megváltoztatása erre:") & " " & cmb_Nyelv.Text, vbYesNo + vbQuestion, Me.Text) = vbYes Then
            pt.RegWrite("frm_Login_Nyelv_SelectedIndex", cmb_Nyelv.SelectedIndex)
            pt.ApplicationRestart()
        End If

    End Sub

    Private Sub pct_SzotarMuveletek_Click(sender As Object, e As EventArgs) Handles pct_SzotarMuveletek.Click
        ' The X offset always works out to 0, and Y is minus the icon height, so a 32-pixel icon
        ' puts the menu at (0, -32).
        ContextMenuStrip1.Show(pct_SzotarMuveletek, New Point(-1 * (pct_SzotarMuveletek.Width - pct_SzotarMuveletek.Width), -1 * pct_SzotarMuveletek.Height))
    End Sub

    Private Sub SzótárImportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SzótárImportToolStripMenuItem.Click
        Dim ofd As New OpenFileDialog
        ofd.Filter = "*.dic|*.dic"
        ofd.Title = DirectCast(sender, ToolStripItem).Text
        If ofd.ShowDialog = Windows.Forms.DialogResult.OK Then
            pt_dic.SzotarDicImport(ofd.FileName)
        End If
    End Sub

    Private Sub ContextMenuStrip1_Opening(sender As Object, e As CancelEventArgs) Handles ContextMenuStrip1.Opening

    End Sub

    Private Sub SzótárFájltTartalmazóMappaNyitásaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SzótárFájltTartalmazóMappaNyitásaToolStripMenuItem.Click
        pt.FajltTartalmazoMappaNyitasa(pt_dic.cMdbFajlNeve)
    End Sub
End Class
