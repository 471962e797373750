<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_t_Darabjegyzekek_Fa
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
        Me.lbl_Szulo = New System.Windows.Forms.Label()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.cmd_Felvitel = New System.Windows.Forms.Button()
        Me.cmd_Modositas = New System.Windows.Forms.Button()
        Me.cmd_Torles = New System.Windows.Forms.Button()
        Me.cmd_Bezaras = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_Szulo
        '
        Me.lbl_Szulo.AutoSize = True
        Me.lbl_Szulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Szulo.Location = New System.Drawing.Point(12, 12)
        Me.lbl_Szulo.Name = "lbl_Szulo"
        Me.lbl_Szulo.TabIndex = 0
        Me.lbl_Szulo.Text = ""
        '
        'TreeView1
        '
        Me.TreeView1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TreeView1.HideSelection = False
        Me.TreeView1.FullRowSelect = True
        Me.TreeView1.Location = New System.Drawing.Point(12, 34)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(576, 356)
        Me.TreeView1.TabIndex = 1
        '
        'cmd_Felvitel
        '
        Me.cmd_Felvitel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Felvitel.UseVisualStyleBackColor = True
        Me.cmd_Felvitel.Location = New System.Drawing.Point(12, 402)
        Me.cmd_Felvitel.Name = "cmd_Felvitel"
        Me.cmd_Felvitel.Size = New System.Drawing.Size(110, 48)
        Me.cmd_Felvitel.TabIndex = 2
        Me.cmd_Felvitel.Text = "Felvitel"
        Me.ToolTip1.SetToolTip(Me.cmd_Felvitel, "Új beépülő (gyermek) tétel a kijelölt tételhez.")
        '
        'cmd_Modositas
        '
        Me.cmd_Modositas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Modositas.UseVisualStyleBackColor = True
        Me.cmd_Modositas.Location = New System.Drawing.Point(128, 402)
        Me.cmd_Modositas.Name = "cmd_Modositas"
        Me.cmd_Modositas.Size = New System.Drawing.Size(110, 48)
        Me.cmd_Modositas.TabIndex = 3
        Me.cmd_Modositas.Text = "Módosítás"
        Me.ToolTip1.SetToolTip(Me.cmd_Modositas, "A kijelölt összekapcsolás módosítása.")
        '
        'cmd_Torles
        '
        Me.cmd_Torles.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Torles.UseVisualStyleBackColor = True
        Me.cmd_Torles.Location = New System.Drawing.Point(244, 402)
        Me.cmd_Torles.Name = "cmd_Torles"
        Me.cmd_Torles.Size = New System.Drawing.Size(110, 48)
        Me.cmd_Torles.TabIndex = 4
        Me.cmd_Torles.Text = "Törlés"
        Me.ToolTip1.SetToolTip(Me.cmd_Torles, "A kijelölt összekapcsolás törlése (a tételek megmaradnak).")
        '
        'cmd_Bezaras
        '
        Me.cmd_Bezaras.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Bezaras.UseVisualStyleBackColor = True
        Me.cmd_Bezaras.Location = New System.Drawing.Point(478, 402)
        Me.cmd_Bezaras.Name = "cmd_Bezaras"
        Me.cmd_Bezaras.Size = New System.Drawing.Size(110, 48)
        Me.cmd_Bezaras.TabIndex = 5
        Me.cmd_Bezaras.Text = "Bezárás"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frm_t_Darabjegyzekek_Fa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 462)
        Me.Controls.Add(Me.lbl_Szulo)
        Me.Controls.Add(Me.TreeView1)
        Me.Controls.Add(Me.cmd_Felvitel)
        Me.Controls.Add(Me.cmd_Modositas)
        Me.Controls.Add(Me.cmd_Torles)
        Me.Controls.Add(Me.cmd_Bezaras)
        Me.Name = "frm_t_Darabjegyzekek_Fa"
        Me.Text = "frm_t_Darabjegyzekek_Fa"
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_Szulo As Label
    Friend WithEvents TreeView1 As TreeView
    Friend WithEvents cmd_Felvitel As Button
    Friend WithEvents cmd_Modositas As Button
    Friend WithEvents cmd_Torles As Button
    Friend WithEvents cmd_Bezaras As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents ErrorProvider1 As ErrorProvider
End Class
