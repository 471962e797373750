<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usr_CheckedListbox
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lbl_Szoveg = New System.Windows.Forms.Label()
        Me.lnk_Kivalasztas = New System.Windows.Forms.LinkLabel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'lbl_Szoveg
        '
        Me.lbl_Szoveg.AutoSize = True
        Me.lbl_Szoveg.Location = New System.Drawing.Point(0, 0)
        Me.lbl_Szoveg.Name = "lbl_Szoveg"
        Me.lbl_Szoveg.Size = New System.Drawing.Size(40, 13)
        Me.lbl_Szoveg.TabIndex = 0
        Me.lbl_Szoveg.Text = "Lista:"
        '
        'lnk_Kivalasztas
        '
        Me.lnk_Kivalasztas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnk_Kivalasztas.AutoEllipsis = True
        Me.lnk_Kivalasztas.Location = New System.Drawing.Point(0, 17)
        Me.lnk_Kivalasztas.Name = "lnk_Kivalasztas"
        Me.lnk_Kivalasztas.Size = New System.Drawing.Size(180, 16)
        Me.lnk_Kivalasztas.TabIndex = 1
        Me.lnk_Kivalasztas.TabStop = True
        Me.lnk_Kivalasztas.Text = "0 / 0"
        Me.ToolTip1.SetToolTip(Me.lnk_Kivalasztas, "Kiválasztás a listából.")
        '
        'usr_CheckedListbox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lnk_Kivalasztas)
        Me.Controls.Add(Me.lbl_Szoveg)
        Me.Name = "usr_CheckedListbox"
        Me.Size = New System.Drawing.Size(184, 38)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_Szoveg As Label
    Friend WithEvents lnk_Kivalasztas As LinkLabel
    Friend WithEvents ToolTip1 As ToolTip
End Class
