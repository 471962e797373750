<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_f_RALDELIX_EDI_kuldes_adatlap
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_f_RALDELIX_EDI_kuldes_adatlap))
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.txt_HelyiMunkaKonyvtar = New System.Windows.Forms.TextBox()
        Me.lbl_HelyiMunkaKonyvtar = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chk_ToltseFelFtpSzerverreIs = New System.Windows.Forms.CheckBox()
        Me.chk_CsakTesztAdatokKuldese = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chklst_Adatkorok = New System.Windows.Forms.CheckedListBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rdo_UtolsoFeltoltesOtaValtoott = New System.Windows.Forms.RadioButton()
        Me.dtp_Datumtol = New System.Windows.Forms.DateTimePicker()
        Me.rdo_MindenAdatMegadottDatumtol = New System.Windows.Forms.RadioButton()
        Me.txt_UtolsoFltoltesDatuma = New System.Windows.Forms.TextBox()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.lbl_Adatkook = New System.Windows.Forms.Label()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Green
        Me.Label5.Location = New System.Drawing.Point(344, 552)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(128, 16)
        Me.Label5.TabIndex = 53
        Me.Label5.Text = "ESC"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Green
        Me.Label6.Location = New System.Drawing.Point(484, 554)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(132, 18)
        Me.Label6.TabIndex = 52
        Me.Label6.Text = "ENTER"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Location = New System.Drawing.Point(336, 504)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(137, 48)
        Me.cmd_Megsem.TabIndex = 50
        Me.cmd_Megsem.Tag = "Label3"
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.Location = New System.Drawing.Point(480, 504)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(136, 48)
        Me.cmd_Rendben.TabIndex = 51
        Me.cmd_Rendben.Tag = "Label1"
        Me.cmd_Rendben.Text = "Rendben"
        Me.ToolTip1.SetToolTip(Me.cmd_Rendben, "Kijelölt adatkörök exportja helyi fájlba és/vagy feltöltése FTP szerverre..")
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'txt_HelyiMunkaKonyvtar
        '
        Me.txt_HelyiMunkaKonyvtar.Location = New System.Drawing.Point(16, 328)
        Me.txt_HelyiMunkaKonyvtar.Name = "txt_HelyiMunkaKonyvtar"
        Me.txt_HelyiMunkaKonyvtar.Size = New System.Drawing.Size(384, 20)
        Me.txt_HelyiMunkaKonyvtar.TabIndex = 54
        '
        'lbl_HelyiMunkaKonyvtar
        '
        Me.lbl_HelyiMunkaKonyvtar.AutoSize = True
        Me.lbl_HelyiMunkaKonyvtar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_HelyiMunkaKonyvtar.Location = New System.Drawing.Point(16, 312)
        Me.lbl_HelyiMunkaKonyvtar.Name = "lbl_HelyiMunkaKonyvtar"
        Me.lbl_HelyiMunkaKonyvtar.Size = New System.Drawing.Size(373, 13)
        Me.lbl_HelyiMunkaKonyvtar.TabIndex = 55
        Me.lbl_HelyiMunkaKonyvtar.Text = "Helyi mappa kiválasztása ahol a fájlok létrejönnek feltöltés előtt:"
        '
        'Button1
        '
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(408, 328)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(20, 20)
        Me.Button1.TabIndex = 56
        Me.ToolTip1.SetToolTip(Me.Button1, "Mappa kiválasztása")
        Me.Button1.UseVisualStyleBackColor = True
        '
        'chk_ToltseFelFtpSzerverreIs
        '
        Me.chk_ToltseFelFtpSzerverreIs.AutoSize = True
        Me.chk_ToltseFelFtpSzerverreIs.Location = New System.Drawing.Point(16, 376)
        Me.chk_ToltseFelFtpSzerverreIs.Name = "chk_ToltseFelFtpSzerverreIs"
        Me.chk_ToltseFelFtpSzerverreIs.Size = New System.Drawing.Size(202, 17)
        Me.chk_ToltseFelFtpSzerverreIs.TabIndex = 57
        Me.chk_ToltseFelFtpSzerverreIs.Text = "Adatok feltöltése távoli FTP szerverre"
        Me.ToolTip1.SetToolTip(Me.chk_ToltseFelFtpSzerverreIs, "Az adatok nem csak a helyi mappában jönnek létre, hanem feltöltésre kerülnek a DMS" &
        " FTP szerverére is.")
        Me.chk_ToltseFelFtpSzerverreIs.UseVisualStyleBackColor = True
        '
        'chk_CsakTesztAdatokKuldese
        '
        Me.chk_CsakTesztAdatokKuldese.AutoSize = True
        Me.chk_CsakTesztAdatokKuldese.Location = New System.Drawing.Point(16, 400)
        Me.chk_CsakTesztAdatokKuldese.Name = "chk_CsakTesztAdatokKuldese"
        Me.chk_CsakTesztAdatokKuldese.Size = New System.Drawing.Size(151, 17)
        Me.chk_CsakTesztAdatokKuldese.TabIndex = 61
        Me.chk_CsakTesztAdatokKuldese.Text = "Csak teszt adatok küldése"
        Me.ToolTip1.SetToolTip(Me.chk_CsakTesztAdatokKuldese, "Nem küli el a teljes listát, 10 sort küld csak.")
        Me.chk_CsakTesztAdatokKuldese.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(366, 24)
        Me.Label2.TabIndex = 58
        Me.Label2.Text = "Customer 360@RaldeLix – DMS interface"
        '
        'chklst_Adatkorok
        '
        Me.chklst_Adatkorok.CheckOnClick = True
        Me.chklst_Adatkorok.FormattingEnabled = True
        Me.chklst_Adatkorok.Items.AddRange(New Object() {"Accounts", "Vehicles", "Contact", "Service and Spare parts sales", "Service and Spare parts lines"})
        Me.chklst_Adatkorok.Location = New System.Drawing.Point(16, 40)
        Me.chklst_Adatkorok.Name = "chklst_Adatkorok"
        Me.chklst_Adatkorok.Size = New System.Drawing.Size(408, 109)
        Me.chklst_Adatkorok.TabIndex = 6
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.chk_CsakTesztAdatokKuldese)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.txt_UtolsoFltoltesDatuma)
        Me.GroupBox1.Controls.Add(Me.LinkLabel1)
        Me.GroupBox1.Controls.Add(Me.lbl_Adatkook)
        Me.GroupBox1.Controls.Add(Me.chklst_Adatkorok)
        Me.GroupBox1.Controls.Add(Me.chk_ToltseFelFtpSzerverreIs)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.txt_HelyiMunkaKonyvtar)
        Me.GroupBox1.Controls.Add(Me.lbl_HelyiMunkaKonyvtar)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 48)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(600, 440)
        Me.GroupBox1.TabIndex = 59
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Adatok"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rdo_UtolsoFeltoltesOtaValtoott)
        Me.GroupBox2.Controls.Add(Me.dtp_Datumtol)
        Me.GroupBox2.Controls.Add(Me.rdo_MindenAdatMegadottDatumtol)
        Me.GroupBox2.Location = New System.Drawing.Point(16, 184)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(408, 112)
        Me.GroupBox2.TabIndex = 60
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Változás kezelés"
        '
        'rdo_UtolsoFeltoltesOtaValtoott
        '
        Me.rdo_UtolsoFeltoltesOtaValtoott.AutoSize = True
        Me.rdo_UtolsoFeltoltesOtaValtoott.Checked = True
        Me.rdo_UtolsoFeltoltesOtaValtoott.Location = New System.Drawing.Point(16, 24)
        Me.rdo_UtolsoFeltoltesOtaValtoott.Name = "rdo_UtolsoFeltoltesOtaValtoott"
        Me.rdo_UtolsoFeltoltesOtaValtoott.Size = New System.Drawing.Size(337, 17)
        Me.rdo_UtolsoFeltoltesOtaValtoott.TabIndex = 2
        Me.rdo_UtolsoFeltoltesOtaValtoott.TabStop = True
        Me.rdo_UtolsoFeltoltesOtaValtoott.Text = "Utolsó feltöltés óta módosult vagy létrejött adatok betöltése (elvárt)"
        Me.rdo_UtolsoFeltoltesOtaValtoott.UseVisualStyleBackColor = True
        '
        'dtp_Datumtol
        '
        Me.dtp_Datumtol.Enabled = False
        Me.dtp_Datumtol.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtp_Datumtol.Location = New System.Drawing.Point(32, 72)
        Me.dtp_Datumtol.Name = "dtp_Datumtol"
        Me.dtp_Datumtol.Size = New System.Drawing.Size(120, 20)
        Me.dtp_Datumtol.TabIndex = 1
        '
        'rdo_MindenAdatMegadottDatumtol
        '
        Me.rdo_MindenAdatMegadottDatumtol.AutoSize = True
        Me.rdo_MindenAdatMegadottDatumtol.Location = New System.Drawing.Point(16, 48)
        Me.rdo_MindenAdatMegadottDatumtol.Name = "rdo_MindenAdatMegadottDatumtol"
        Me.rdo_MindenAdatMegadottDatumtol.Size = New System.Drawing.Size(205, 17)
        Me.rdo_MindenAdatMegadottDatumtol.TabIndex = 0
        Me.rdo_MindenAdatMegadottDatumtol.Text = "Minden adatot küldjön ettől a dátumtól"
        Me.rdo_MindenAdatMegadottDatumtol.UseVisualStyleBackColor = True
        '
        'txt_UtolsoFltoltesDatuma
        '
        Me.txt_UtolsoFltoltesDatuma.Location = New System.Drawing.Point(16, 152)
        Me.txt_UtolsoFltoltesDatuma.Name = "txt_UtolsoFltoltesDatuma"
        Me.txt_UtolsoFltoltesDatuma.ReadOnly = True
        Me.txt_UtolsoFltoltesDatuma.Size = New System.Drawing.Size(408, 20)
        Me.txt_UtolsoFltoltesDatuma.TabIndex = 59
        Me.txt_UtolsoFltoltesDatuma.Text = "Választott elem egyéb tulajdonsága."
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(16, 352)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(162, 13)
        Me.LinkLabel1.TabIndex = 58
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Kiválasztott mappa megtekintése"
        '
        'lbl_Adatkook
        '
        Me.lbl_Adatkook.AutoSize = True
        Me.lbl_Adatkook.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Adatkook.Location = New System.Drawing.Point(16, 24)
        Me.lbl_Adatkook.Name = "lbl_Adatkook"
        Me.lbl_Adatkook.Size = New System.Drawing.Size(69, 13)
        Me.lbl_Adatkook.TabIndex = 7
        Me.lbl_Adatkook.Text = "Adatkörök:"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 575)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(626, 22)
        Me.StatusStrip1.TabIndex = 60
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(611, 17)
        Me.ToolStripStatusLabel1.Spring = True
        Me.ToolStripStatusLabel1.Text = "..."
        '
        'frm_f_RALDELIX_EDI_kuldes_adatlap
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(626, 597)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frm_f_RALDELIX_EDI_kuldes_adatlap"
        Me.ShowInTaskbar = False
        Me.Text = "frm_f_RALDELIX_EDI_kuldes_adatlap"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
    Friend WithEvents cmd_Rendben As System.Windows.Forms.Button
    Friend WithEvents txt_HelyiMunkaKonyvtar As System.Windows.Forms.TextBox
    Friend WithEvents lbl_HelyiMunkaKonyvtar As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents chk_ToltseFelFtpSzerverreIs As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chklst_Adatkorok As System.Windows.Forms.CheckedListBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Adatkook As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents txt_UtolsoFltoltesDatuma As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo_UtolsoFeltoltesOtaValtoott As System.Windows.Forms.RadioButton
    Friend WithEvents dtp_Datumtol As System.Windows.Forms.DateTimePicker
    Friend WithEvents rdo_MindenAdatMegadottDatumtol As System.Windows.Forms.RadioButton
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents chk_CsakTesztAdatokKuldese As System.Windows.Forms.CheckBox
End Class
