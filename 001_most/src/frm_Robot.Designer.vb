<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Robot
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Robot))
        Me.cmd_Leallit = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tsl_LogFileneve = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsl_VisszaSzamoloSecEmailOlvasas = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsl_VisszaSzamoloSecRendelesekFelolvasasaPRITEFEN = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tmr_Utemezo = New System.Windows.Forms.Timer(Me.components)
        Me.txt_Log = New System.Windows.Forms.TextBox()
        Me.cmd_Beallitas = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmd_MostCsinald = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmnu_MostFuttatni = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EmailFeladadatFuttatásaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RendelésekFelolvasásaPRITEFENFeladatFuttatásaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1.SuspendLayout()
        Me.cmnu_MostFuttatni.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmd_Leallit
        '
        Me.cmd_Leallit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Leallit.Image = CType(resources.GetObject("cmd_Leallit.Image"), System.Drawing.Image)
        Me.cmd_Leallit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd_Leallit.Location = New System.Drawing.Point(8, 408)
        Me.cmd_Leallit.Name = "cmd_Leallit"
        Me.cmd_Leallit.Padding = New System.Windows.Forms.Padding(5)
        Me.cmd_Leallit.Size = New System.Drawing.Size(120, 56)
        Me.cmd_Leallit.TabIndex = 1
        Me.cmd_Leallit.Text = "Leállít"
        Me.cmd_Leallit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.cmd_Leallit, "Ütemezett funkciók leállítása és ablak bezárása.")
        Me.cmd_Leallit.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsl_LogFileneve, Me.tsl_VisszaSzamoloSecEmailOlvasas, Me.tsl_VisszaSzamoloSecRendelesekFelolvasasaPRITEFEN})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 474)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(800, 22)
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tsl_LogFileneve
        '
        Me.tsl_LogFileneve.IsLink = True
        Me.tsl_LogFileneve.Name = "tsl_LogFileneve"
        Me.tsl_LogFileneve.Size = New System.Drawing.Size(16, 17)
        Me.tsl_LogFileneve.Text = "..."
        '
        'tsl_VisszaSzamoloSecEmailOlvasas
        '
        Me.tsl_VisszaSzamoloSecEmailOlvasas.AutoSize = False
        Me.tsl_VisszaSzamoloSecEmailOlvasas.Image = CType(resources.GetObject("tsl_VisszaSzamoloSecEmailOlvasas.Image"), System.Drawing.Image)
        Me.tsl_VisszaSzamoloSecEmailOlvasas.Name = "tsl_VisszaSzamoloSecEmailOlvasas"
        Me.tsl_VisszaSzamoloSecEmailOlvasas.Size = New System.Drawing.Size(100, 17)
        Me.tsl_VisszaSzamoloSecEmailOlvasas.Text = "0 mp"
        '
        'tsl_VisszaSzamoloSecRendelesekFelolvasasaPRITEFEN
        '
        Me.tsl_VisszaSzamoloSecRendelesekFelolvasasaPRITEFEN.AutoSize = False
        Me.tsl_VisszaSzamoloSecRendelesekFelolvasasaPRITEFEN.Image = CType(resources.GetObject("tsl_VisszaSzamoloSecRendelesekFelolvasasaPRITEFEN.Image"), System.Drawing.Image)
        Me.tsl_VisszaSzamoloSecRendelesekFelolvasasaPRITEFEN.Name = "tsl_VisszaSzamoloSecRendelesekFelolvasasaPRITEFEN"
        Me.tsl_VisszaSzamoloSecRendelesekFelolvasasaPRITEFEN.Size = New System.Drawing.Size(100, 17)
        Me.tsl_VisszaSzamoloSecRendelesekFelolvasasaPRITEFEN.Text = "0 mp"
        '
        'tmr_Utemezo
        '
        Me.tmr_Utemezo.Interval = 1000
        '
        'txt_Log
        '
        Me.txt_Log.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Log.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txt_Log.Location = New System.Drawing.Point(8, 8)
        Me.txt_Log.Multiline = True
        Me.txt_Log.Name = "txt_Log"
        Me.txt_Log.ReadOnly = True
        Me.txt_Log.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txt_Log.Size = New System.Drawing.Size(784, 392)
        Me.txt_Log.TabIndex = 3
        '
        'cmd_Beallitas
        '
        Me.cmd_Beallitas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Beallitas.Image = CType(resources.GetObject("cmd_Beallitas.Image"), System.Drawing.Image)
        Me.cmd_Beallitas.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd_Beallitas.Location = New System.Drawing.Point(672, 408)
        Me.cmd_Beallitas.Name = "cmd_Beallitas"
        Me.cmd_Beallitas.Padding = New System.Windows.Forms.Padding(5)
        Me.cmd_Beallitas.Size = New System.Drawing.Size(120, 56)
        Me.cmd_Beallitas.TabIndex = 4
        Me.cmd_Beallitas.Text = "Beállítás"
        Me.cmd_Beallitas.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmd_Beallitas.UseVisualStyleBackColor = True
        '
        'cmd_MostCsinald
        '
        Me.cmd_MostCsinald.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_MostCsinald.Image = CType(resources.GetObject("cmd_MostCsinald.Image"), System.Drawing.Image)
        Me.cmd_MostCsinald.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd_MostCsinald.Location = New System.Drawing.Point(152, 408)
        Me.cmd_MostCsinald.Name = "cmd_MostCsinald"
        Me.cmd_MostCsinald.Padding = New System.Windows.Forms.Padding(5)
        Me.cmd_MostCsinald.Size = New System.Drawing.Size(120, 56)
        Me.cmd_MostCsinald.TabIndex = 6
        Me.cmd_MostCsinald.Text = "Most"
        Me.cmd_MostCsinald.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.cmd_MostCsinald, "Email fiók olvasása azonnal.")
        Me.cmd_MostCsinald.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Panel1.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.Panel1.Location = New System.Drawing.Point(136, 408)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(8, 56)
        Me.Panel1.TabIndex = 5
        '
        'cmnu_MostFuttatni
        '
        Me.cmnu_MostFuttatni.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EmailFeladadatFuttatásaToolStripMenuItem, Me.RendelésekFelolvasásaPRITEFENFeladatFuttatásaToolStripMenuItem})
        Me.cmnu_MostFuttatni.Name = "cmnu_MostFuttatni"
        Me.cmnu_MostFuttatni.Size = New System.Drawing.Size(324, 48)
        '
        'EmailFeladadatFuttatásaToolStripMenuItem
        '
        Me.EmailFeladadatFuttatásaToolStripMenuItem.Name = "EmailFeladadatFuttatásaToolStripMenuItem"
        Me.EmailFeladadatFuttatásaToolStripMenuItem.Size = New System.Drawing.Size(323, 22)
        Me.EmailFeladadatFuttatásaToolStripMenuItem.Text = "Email feladadat futtatása"
        '
        'RendelésekFelolvasásaPRITEFENFeladatFuttatásaToolStripMenuItem
        '
        Me.RendelésekFelolvasásaPRITEFENFeladatFuttatásaToolStripMenuItem.Name = "RendelésekFelolvasásaPRITEFENFeladatFuttatásaToolStripMenuItem"
        Me.RendelésekFelolvasásaPRITEFENFeladatFuttatásaToolStripMenuItem.Size = New System.Drawing.Size(323, 22)
        Me.RendelésekFelolvasásaPRITEFENFeladatFuttatásaToolStripMenuItem.Text = "Rendelések felolvasása (PRITEFEN) feladat futtatása"
        '
        'frm_Robot
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 496)
        Me.Controls.Add(Me.cmd_MostCsinald)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.cmd_Beallitas)
        Me.Controls.Add(Me.txt_Log)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.cmd_Leallit)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_Robot"
        Me.Text = "frm_Robot"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.cmnu_MostFuttatni.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cmd_Leallit As Button
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents tsl_LogFileneve As ToolStripStatusLabel
    Friend WithEvents tmr_Utemezo As Timer
    Friend WithEvents txt_Log As TextBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents cmd_Beallitas As Button
    Friend WithEvents tsl_VisszaSzamoloSecEmailOlvasas As ToolStripStatusLabel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents cmd_MostCsinald As Button
    Friend WithEvents tsl_VisszaSzamoloSecRendelesekFelolvasasaPRITEFEN As ToolStripStatusLabel
    Friend WithEvents cmnu_MostFuttatni As ContextMenuStrip
    Friend WithEvents EmailFeladadatFuttatásaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RendelésekFelolvasásaPRITEFENFeladatFuttatásaToolStripMenuItem As ToolStripMenuItem
End Class
