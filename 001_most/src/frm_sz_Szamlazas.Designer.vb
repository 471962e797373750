<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_sz_Szamlazas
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
        Me.Usr_datagridview1 = New most.usr_datagridview()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grd_Tetelek = New System.Windows.Forms.DataGridView()
        Me.cmd_Szamlazas = New System.Windows.Forms.Button()
        Me.cmd_Frissites = New System.Windows.Forms.Button()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.grd_Tetelek, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        Me.Usr_datagridview1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Usr_datagridview1.BackColor = System.Drawing.Color.Transparent
        Me.Usr_datagridview1.Location = New System.Drawing.Point(16, 16)
        Me.Usr_datagridview1.Name = "Usr_datagridview1"
        Me.Usr_datagridview1.Size = New System.Drawing.Size(1000, 300)
        Me.Usr_datagridview1.TabIndex = 0
        Me.Usr_datagridview1.TorlesMegengedett = False
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Location = New System.Drawing.Point(16, 324)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(600, 16)
        Me.Label1.Text = "A kijelölt hibajegy számlázatlan ráfordításai:"
        Me.grd_Tetelek.AllowUserToAddRows = False
        Me.grd_Tetelek.AllowUserToDeleteRows = False
        Me.grd_Tetelek.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grd_Tetelek.Location = New System.Drawing.Point(16, 342)
        Me.grd_Tetelek.Name = "grd_Tetelek"
        Me.grd_Tetelek.ReadOnly = True
        Me.grd_Tetelek.Size = New System.Drawing.Size(1000, 150)
        Me.grd_Tetelek.TabIndex = 1
        Me.grd_Tetelek.TabStop = False
        Me.cmd_Szamlazas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Szamlazas.Location = New System.Drawing.Point(16, 504)
        Me.cmd_Szamlazas.Name = "cmd_Szamlazas"
        Me.cmd_Szamlazas.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Szamlazas.TabIndex = 2
        Me.cmd_Szamlazas.Text = "Számla készítése"
        Me.cmd_Szamlazas.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.cmd_Szamlazas, "Új számla a kijelölt hibajegy számlázatlan ráfordításaiból.")
        Me.cmd_Frissites.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Frissites.Location = New System.Drawing.Point(152, 504)
        Me.cmd_Frissites.Name = "cmd_Frissites"
        Me.cmd_Frissites.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Frissites.TabIndex = 3
        Me.cmd_Frissites.Text = "Frissítés"
        Me.cmd_Frissites.UseVisualStyleBackColor = True
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.Location = New System.Drawing.Point(887, 504)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Megsem.TabIndex = 4
        Me.cmd_Megsem.Text = "Bezár"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1032, 564)
        Me.Controls.Add(Me.Usr_datagridview1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.grd_Tetelek)
        Me.Controls.Add(Me.cmd_Szamlazas)
        Me.Controls.Add(Me.cmd_Frissites)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Name = "frm_sz_Szamlazas"
        Me.Text = "Szerviz számlázás"
        CType(Me.grd_Tetelek, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Usr_datagridview1 As most.usr_datagridview
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grd_Tetelek As System.Windows.Forms.DataGridView
    Friend WithEvents cmd_Szamlazas As System.Windows.Forms.Button
    Friend WithEvents cmd_Frissites As System.Windows.Forms.Button
    Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
