<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_t_torzskarbantarto_azonosarresfelrogziteseosszestetelcsoportra
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.lbl_Arkategoria = New System.Windows.Forms.Label()
        Me.cmb_Arkategoria = New System.Windows.Forms.ComboBox()
        Me.lbl_ArresSzazalek = New System.Windows.Forms.Label()
        Me.nud_ArresSzazalek = New System.Windows.Forms.NumericUpDown()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.nud_ArresSzazalek, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_Arkategoria
        '
        Me.lbl_Arkategoria.AutoSize = True
        Me.lbl_Arkategoria.Location = New System.Drawing.Point(12, 15)
        Me.lbl_Arkategoria.Name = "lbl_Arkategoria"
        Me.lbl_Arkategoria.Size = New System.Drawing.Size(100, 13)
        Me.lbl_Arkategoria.TabIndex = 0
        Me.lbl_Arkategoria.Text = "Árkategória:"
        '
        'cmb_Arkategoria
        '
        Me.cmb_Arkategoria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Arkategoria.Location = New System.Drawing.Point(130, 12)
        Me.cmb_Arkategoria.Name = "cmb_Arkategoria"
        Me.cmb_Arkategoria.Size = New System.Drawing.Size(315, 21)
        Me.cmb_Arkategoria.TabIndex = 1
        '
        'lbl_ArresSzazalek
        '
        Me.lbl_ArresSzazalek.AutoSize = True
        Me.lbl_ArresSzazalek.Location = New System.Drawing.Point(12, 47)
        Me.lbl_ArresSzazalek.Name = "lbl_ArresSzazalek"
        Me.lbl_ArresSzazalek.Size = New System.Drawing.Size(100, 13)
        Me.lbl_ArresSzazalek.TabIndex = 2
        Me.lbl_ArresSzazalek.Text = "Árrés százalék:"
        '
        'nud_ArresSzazalek
        '
        Me.nud_ArresSzazalek.DecimalPlaces = 2
        Me.nud_ArresSzazalek.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nud_ArresSzazalek.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.nud_ArresSzazalek.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nud_ArresSzazalek.Location = New System.Drawing.Point(130, 44)
        Me.nud_ArresSzazalek.Name = "nud_ArresSzazalek"
        Me.nud_ArresSzazalek.Size = New System.Drawing.Size(120, 20)
        Me.nud_ArresSzazalek.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.nud_ArresSzazalek, "Ez az árrés százalék kerül az árkategóriához minden tételcsoportra.")
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Location = New System.Drawing.Point(178, 110)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Megsem.TabIndex = 4
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.Location = New System.Drawing.Point(319, 110)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Rendben.TabIndex = 5
        Me.cmd_Rendben.Text = "Rendben"
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frm_t_torzskarbantarto_azonosarresfelrogziteseosszestetelcsoportra
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(460, 170)
        Me.Controls.Add(Me.lbl_Arkategoria)
        Me.Controls.Add(Me.cmb_Arkategoria)
        Me.Controls.Add(Me.lbl_ArresSzazalek)
        Me.Controls.Add(Me.nud_ArresSzazalek)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Name = "frm_t_torzskarbantarto_azonosarresfelrogziteseosszestetelcsoportra"
        Me.Text = "frm_t_torzskarbantarto_azonosarresfelrogziteseosszestetelcsoportra"
        CType(Me.nud_ArresSzazalek, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lbl_Arkategoria As System.Windows.Forms.Label
    Friend WithEvents cmb_Arkategoria As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_ArresSzazalek As System.Windows.Forms.Label
    Friend WithEvents nud_ArresSzazalek As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
    Friend WithEvents cmd_Rendben As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
End Class
