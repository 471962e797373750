<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_t_AdatbazisSzerviz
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmd_Mentes = New System.Windows.Forms.Button()
        Me.cmd_Visszatoltes = New System.Windows.Forms.Button()
        Me.cmd_SzerkezetFrissitese = New System.Windows.Forms.Button()
        Me.cmd_Ujraindexeles = New System.Windows.Forms.Button()
        Me.cmd_Vacuum = New System.Windows.Forms.Button()
        Me.cmd_AzonositoSorozatokJavitasa = New System.Windows.Forms.Button()
        Me.lbl_Meret = New System.Windows.Forms.Label()
        Me.txt_Naplo = New System.Windows.Forms.TextBox()
        Me.cmd_Bezar = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmd_Mentes)
        Me.GroupBox1.Controls.Add(Me.cmd_Visszatoltes)
        Me.GroupBox1.Controls.Add(Me.cmd_SzerkezetFrissitese)
        Me.GroupBox1.Controls.Add(Me.cmd_Ujraindexeles)
        Me.GroupBox1.Controls.Add(Me.cmd_Vacuum)
        Me.GroupBox1.Controls.Add(Me.cmd_AzonositoSorozatokJavitasa)
        Me.GroupBox1.Controls.Add(Me.lbl_Meret)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(576, 210)
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Text = "Műveletek"
        '
        'cmd_Mentes
        '
        Me.cmd_Mentes.Location = New System.Drawing.Point(16, 24)
        Me.cmd_Mentes.Name = "cmd_Mentes"
        Me.cmd_Mentes.Size = New System.Drawing.Size(260, 36)
        Me.cmd_Mentes.TabIndex = 0
        Me.cmd_Mentes.Text = "Adatbázis mentése fájlba..."
        Me.ToolTip1.SetToolTip(Me.cmd_Mentes, "Titkosított biztonsági mentés készül a teljes adatbázisról.")
        Me.cmd_Mentes.UseVisualStyleBackColor = True
        '
        'cmd_Visszatoltes
        '
        Me.cmd_Visszatoltes.Location = New System.Drawing.Point(296, 24)
        Me.cmd_Visszatoltes.Name = "cmd_Visszatoltes"
        Me.cmd_Visszatoltes.Size = New System.Drawing.Size(260, 36)
        Me.cmd_Visszatoltes.TabIndex = 1
        Me.cmd_Visszatoltes.Text = "Adatbázis visszatöltése fájlból..."
        Me.ToolTip1.SetToolTip(Me.cmd_Visszatoltes, "A jelenlegi adatbázis tartalmát a mentés tartalma váltja fel, utána a program újraindul.")
        Me.cmd_Visszatoltes.UseVisualStyleBackColor = True
        '
        'cmd_SzerkezetFrissitese
        '
        Me.cmd_SzerkezetFrissitese.Location = New System.Drawing.Point(16, 68)
        Me.cmd_SzerkezetFrissitese.Name = "cmd_SzerkezetFrissitese"
        Me.cmd_SzerkezetFrissitese.Size = New System.Drawing.Size(260, 36)
        Me.cmd_SzerkezetFrissitese.TabIndex = 2
        Me.cmd_SzerkezetFrissitese.Text = "Táblák és nézetek frissítése"
        Me.ToolTip1.SetToolTip(Me.cmd_SzerkezetFrissitese, "Létrehozza a hiányzó táblákat, mezőket, függvényeket, és újra létrehozza a nézeteket.")
        Me.cmd_SzerkezetFrissitese.UseVisualStyleBackColor = True
        '
        'cmd_Ujraindexeles
        '
        Me.cmd_Ujraindexeles.Location = New System.Drawing.Point(296, 68)
        Me.cmd_Ujraindexeles.Name = "cmd_Ujraindexeles"
        Me.cmd_Ujraindexeles.Size = New System.Drawing.Size(260, 36)
        Me.cmd_Ujraindexeles.TabIndex = 3
        Me.cmd_Ujraindexeles.Text = "Újraindexelés"
        Me.ToolTip1.SetToolTip(Me.cmd_Ujraindexeles, "A program indexeit törli és újra létrehozza, a hiányzókat pótolja.")
        Me.cmd_Ujraindexeles.UseVisualStyleBackColor = True
        '
        'cmd_Vacuum
        '
        Me.cmd_Vacuum.Location = New System.Drawing.Point(16, 112)
        Me.cmd_Vacuum.Name = "cmd_Vacuum"
        Me.cmd_Vacuum.Size = New System.Drawing.Size(260, 36)
        Me.cmd_Vacuum.TabIndex = 4
        Me.cmd_Vacuum.Text = "Tömörítés és statisztika (VACUUM ANALYZE)"
        Me.ToolTip1.SetToolTip(Me.cmd_Vacuum, "Felszabadítja a törölt sorok helyét és frissíti a lekérdezéstervező statisztikáit.")
        Me.cmd_Vacuum.UseVisualStyleBackColor = True
        '
        'cmd_AzonositoSorozatokJavitasa
        '
        Me.cmd_AzonositoSorozatokJavitasa.Location = New System.Drawing.Point(296, 112)
        Me.cmd_AzonositoSorozatokJavitasa.Name = "cmd_AzonositoSorozatokJavitasa"
        Me.cmd_AzonositoSorozatokJavitasa.Size = New System.Drawing.Size(260, 36)
        Me.cmd_AzonositoSorozatokJavitasa.TabIndex = 5
        Me.cmd_AzonositoSorozatokJavitasa.Text = "Azonosító sorozatok javítása"
        Me.ToolTip1.SetToolTip(Me.cmd_AzonositoSorozatokJavitasa, "Az id mezők sorozatait a táblák legnagyobb azonosítójához igazítja.")
        Me.cmd_AzonositoSorozatokJavitasa.UseVisualStyleBackColor = True
        '
        'lbl_Meret
        '
        Me.lbl_Meret.Location = New System.Drawing.Point(16, 164)
        Me.lbl_Meret.Name = "lbl_Meret"
        Me.lbl_Meret.Size = New System.Drawing.Size(540, 32)
        Me.lbl_Meret.Text = ""
        '
        'txt_Naplo
        '
        Me.txt_Naplo.Location = New System.Drawing.Point(12, 232)
        Me.txt_Naplo.Name = "txt_Naplo"
        Me.txt_Naplo.Size = New System.Drawing.Size(576, 160)
        Me.txt_Naplo.Multiline = True
        Me.txt_Naplo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_Naplo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Naplo.ReadOnly = True
        Me.txt_Naplo.TabStop = False
        '
        'cmd_Bezar
        '
        Me.cmd_Bezar.Location = New System.Drawing.Point(460, 400)
        Me.cmd_Bezar.Name = "cmd_Bezar"
        Me.cmd_Bezar.Size = New System.Drawing.Size(129, 40)
        Me.cmd_Bezar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Bezar.TabIndex = 6
        Me.cmd_Bezar.Text = "Bezár"
        Me.cmd_Bezar.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Name = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(560, 17)
        Me.ToolStripStatusLabel1.Spring = True
        Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.Filter = "Adatbázis mentés|*.backup|Minden fájl|*.*"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "Adatbázis mentés|*.backup|Minden fájl|*.*"
        '
        'frm_t_AdatbazisSzerviz
        '
        Me.CancelButton = Me.cmd_Bezar
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(600, 470)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.cmd_Bezar)
        Me.Controls.Add(Me.txt_Naplo)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frm_t_AdatbazisSzerviz"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Adatbázis szerviz"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents cmd_Mentes As Button
    Friend WithEvents cmd_Visszatoltes As Button
    Friend WithEvents cmd_SzerkezetFrissitese As Button
    Friend WithEvents cmd_Ujraindexeles As Button
    Friend WithEvents cmd_Vacuum As Button
    Friend WithEvents cmd_AzonositoSorozatokJavitasa As Button
    Friend WithEvents lbl_Meret As Label
    Friend WithEvents txt_Naplo As TextBox
    Friend WithEvents cmd_Bezar As Button
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents ToolTip1 As ToolTip
End Class
