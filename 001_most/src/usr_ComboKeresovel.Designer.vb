<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usr_ComboKeresovel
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
        Me.lbl_Kivalaszt = New System.Windows.Forms.Label()
        Me.cmb_Kivalaszt = New System.Windows.Forms.ComboBox()
        Me.cmd_Kereses = New System.Windows.Forms.Button()
        Me.cmd_Uj = New System.Windows.Forms.Button()
        Me.cmd_Szerkeszt = New System.Windows.Forms.Button()
        Me.cmd_Terfogat = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_Kivalaszt
        '
        Me.lbl_Kivalaszt.AutoSize = True
        Me.lbl_Kivalaszt.Location = New System.Drawing.Point(0, 0)
        Me.lbl_Kivalaszt.Name = "lbl_Kivalaszt"
        Me.lbl_Kivalaszt.Size = New System.Drawing.Size(57, 13)
        Me.lbl_Kivalaszt.TabIndex = 0
        Me.lbl_Kivalaszt.Text = "Kiválaszt:"
        '
        'cmb_Kivalaszt
        '
        Me.cmb_Kivalaszt.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmb_Kivalaszt.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmb_Kivalaszt.FormattingEnabled = True
        Me.cmb_Kivalaszt.Location = New System.Drawing.Point(0, 16)
        Me.cmb_Kivalaszt.Name = "cmb_Kivalaszt"
        Me.cmb_Kivalaszt.Size = New System.Drawing.Size(372, 21)
        Me.cmb_Kivalaszt.TabIndex = 1
        '
        'cmd_Kereses
        '
        Me.cmd_Kereses.Location = New System.Drawing.Point(376, 15)
        Me.cmd_Kereses.Name = "cmd_Kereses"
        Me.cmd_Kereses.Size = New System.Drawing.Size(24, 23)
        Me.cmd_Kereses.TabIndex = 2
        Me.cmd_Kereses.TabStop = False
        Me.cmd_Kereses.Text = "..."
        Me.ToolTip1.SetToolTip(Me.cmd_Kereses, "Keresés táblázatban.")
        Me.cmd_Kereses.UseVisualStyleBackColor = True
        '
        'cmd_Uj
        '
        Me.cmd_Uj.Location = New System.Drawing.Point(352, 15)
        Me.cmd_Uj.Name = "cmd_Uj"
        Me.cmd_Uj.Size = New System.Drawing.Size(24, 23)
        Me.cmd_Uj.TabIndex = 3
        Me.cmd_Uj.TabStop = False
        Me.cmd_Uj.Text = "+"
        Me.ToolTip1.SetToolTip(Me.cmd_Uj, "Új felvitele a törzsbe.")
        Me.cmd_Uj.UseVisualStyleBackColor = True
        Me.cmd_Uj.Visible = False
        '
        'cmd_Szerkeszt
        '
        Me.cmd_Szerkeszt.Location = New System.Drawing.Point(328, 15)
        Me.cmd_Szerkeszt.Name = "cmd_Szerkeszt"
        Me.cmd_Szerkeszt.Size = New System.Drawing.Size(24, 23)
        Me.cmd_Szerkeszt.TabIndex = 4
        Me.cmd_Szerkeszt.TabStop = False
        Me.cmd_Szerkeszt.Text = "*"
        Me.ToolTip1.SetToolTip(Me.cmd_Szerkeszt, "A kiválasztott adatainak módosítása.")
        Me.cmd_Szerkeszt.UseVisualStyleBackColor = True
        Me.cmd_Szerkeszt.Visible = False
        '
        'cmd_Terfogat
        '
        Me.cmd_Terfogat.Location = New System.Drawing.Point(296, 15)
        Me.cmd_Terfogat.Name = "cmd_Terfogat"
        Me.cmd_Terfogat.Size = New System.Drawing.Size(32, 23)
        Me.cmd_Terfogat.TabIndex = 5
        Me.cmd_Terfogat.TabStop = False
        Me.cmd_Terfogat.Text = "m³"
        Me.ToolTip1.SetToolTip(Me.cmd_Terfogat, "Térfogat számítás a mennyiséghez.")
        Me.cmd_Terfogat.UseVisualStyleBackColor = True
        Me.cmd_Terfogat.Visible = False
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'usr_ComboKeresovel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cmd_Terfogat)
        Me.Controls.Add(Me.cmd_Szerkeszt)
        Me.Controls.Add(Me.cmd_Uj)
        Me.Controls.Add(Me.cmd_Kereses)
        Me.Controls.Add(Me.cmb_Kivalaszt)
        Me.Controls.Add(Me.lbl_Kivalaszt)
        Me.Name = "usr_ComboKeresovel"
        Me.Size = New System.Drawing.Size(400, 40)
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_Kivalaszt As Label
    Friend WithEvents cmb_Kivalaszt As ComboBox
    Friend WithEvents cmd_Kereses As Button
    Friend WithEvents cmd_Uj As Button
    Friend WithEvents cmd_Szerkeszt As Button
    Friend WithEvents cmd_Terfogat As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents ErrorProvider1 As ErrorProvider
End Class
