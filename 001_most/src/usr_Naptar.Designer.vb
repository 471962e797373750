<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usr_Naptar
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
        Me.cmd_Elozo = New System.Windows.Forms.Button()
        Me.cmd_Kovetkezo = New System.Windows.Forms.Button()
        Me.lbl_Honap = New System.Windows.Forms.Label()
        Me.pnl_Napok = New System.Windows.Forms.Panel()
        Me.SuspendLayout()
        '
        'cmd_Elozo
        '
        Me.cmd_Elozo.Location = New System.Drawing.Point(0, 0)
        Me.cmd_Elozo.Name = "cmd_Elozo"
        Me.cmd_Elozo.Size = New System.Drawing.Size(32, 23)
        Me.cmd_Elozo.TabIndex = 0
        Me.cmd_Elozo.Text = "<"
        Me.cmd_Elozo.UseVisualStyleBackColor = True
        '
        'cmd_Kovetkezo
        '
        Me.cmd_Kovetkezo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Kovetkezo.Location = New System.Drawing.Point(440, 0)
        Me.cmd_Kovetkezo.Name = "cmd_Kovetkezo"
        Me.cmd_Kovetkezo.Size = New System.Drawing.Size(32, 23)
        Me.cmd_Kovetkezo.TabIndex = 2
        Me.cmd_Kovetkezo.Text = ">"
        Me.cmd_Kovetkezo.UseVisualStyleBackColor = True
        '
        'lbl_Honap
        '
        Me.lbl_Honap.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Honap.Location = New System.Drawing.Point(36, 0)
        Me.lbl_Honap.Name = "lbl_Honap"
        Me.lbl_Honap.Size = New System.Drawing.Size(400, 23)
        Me.lbl_Honap.TabIndex = 1
        Me.lbl_Honap.Text = "Hónap"
        Me.lbl_Honap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnl_Napok
        '
        Me.pnl_Napok.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl_Napok.Location = New System.Drawing.Point(0, 28)
        Me.pnl_Napok.Name = "pnl_Napok"
        Me.pnl_Napok.Size = New System.Drawing.Size(472, 180)
        Me.pnl_Napok.TabIndex = 3
        '
        'usr_Naptar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnl_Napok)
        Me.Controls.Add(Me.lbl_Honap)
        Me.Controls.Add(Me.cmd_Kovetkezo)
        Me.Controls.Add(Me.cmd_Elozo)
        Me.Name = "usr_Naptar"
        Me.Size = New System.Drawing.Size(472, 208)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmd_Elozo As Button
    Friend WithEvents cmd_Kovetkezo As Button
    Friend WithEvents lbl_Honap As Label
    Friend WithEvents pnl_Napok As Panel
End Class
