''' <summary>
''' Modal dialog that shows a caption and a search combo over the given SQL table and filter,
''' closing with OK only once something is selected.
''' </summary>
Public Class frm_ComboKeresovel

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

	Public Sub New(ByVal cInfoSzoveg As String, aMezok() As String, ByVal cSqlTabla As String, ByVal cWhere As String)

		' This call is required by the designer.
		InitializeComponent()

		' Add any initialization after the InitializeComponent() call.
		Me.lbl_Info.Text = cInfoSzoveg
		Usr_ComboKeresovel1.Ini(aMezok, cSqlTabla, cWhere, "", False, False, False)
	End Sub
	Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
		' Returning without setting DialogResult keeps the dialog open, so OK does nothing until a
		' row is picked.
		If Usr_ComboKeresovel1.NincsKivalasztva Then Return
		' On a modal form, setting DialogResult closes it, so no Close call is needed here.
		Me.DialogResult = Windows.Forms.DialogResult.OK
	End Sub

    Private Sub frm_ComboKeresovel_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub
End Class
