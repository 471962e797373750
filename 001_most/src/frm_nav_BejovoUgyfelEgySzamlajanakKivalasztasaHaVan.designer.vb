<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_nav_BejovoUgyfelEgySzamlajanakKivalasztasaHaVan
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_nav_BejovoUgyfelEgySzamlajanakKivalasztasaHaVan))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.UsrCmb_Ugyfel = New most.usr_ComboKeresovel()
        Me.chk_CsakUjSzamlak = New System.Windows.Forms.CheckBox()
        Me.Usr_DatumTolIg1 = New most.usr_DatumTolIg()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.lnk_NemKonyvel = New System.Windows.Forms.LinkLabel()
        Me.lnk_BetoltésFilebol = New System.Windows.Forms.LinkLabel()
        Me.DirectorySearcher1 = New System.DirectoryServices.DirectorySearcher()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lbl_SzamlakSzama = New System.Windows.Forms.Label()
        Me.Usr_NavOnlineSzamlaXmlNezo1 = New most.usr_NavOnlineSzamlaXmlNezo()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lbl_SzamlaSorszamok = New System.Windows.Forms.Label()
        Me.lst_Szamlak = New System.Windows.Forms.ListBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.UsrCmb_Ugyfel)
        Me.GroupBox1.Controls.Add(Me.chk_CsakUjSzamlak)
        Me.GroupBox1.Controls.Add(Me.Usr_DatumTolIg1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1229, 94)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Szűrés"
        '
        'UsrCmb_Ugyfel
        '
        Me.UsrCmb_Ugyfel.Caption = "Kiválaszt:"
        Me.UsrCmb_Ugyfel.FelvitelMegengedett = False
        Me.UsrCmb_Ugyfel.Kotelezo = False
        Me.UsrCmb_Ugyfel.Location = New System.Drawing.Point(267, 19)
        Me.UsrCmb_Ugyfel.ModositasMegengedett = False
        Me.UsrCmb_Ugyfel.Name = "UsrCmb_Ugyfel"
        Me.UsrCmb_Ugyfel.SelectedValue = 0
        Me.UsrCmb_Ugyfel.Size = New System.Drawing.Size(452, 60)
        Me.UsrCmb_Ugyfel.TabIndex = 2
        '
        'chk_CsakUjSzamlak
        '
        Me.chk_CsakUjSzamlak.AutoSize = True
        Me.chk_CsakUjSzamlak.Checked = True
        Me.chk_CsakUjSzamlak.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_CsakUjSzamlak.Location = New System.Drawing.Point(736, 40)
        Me.chk_CsakUjSzamlak.Name = "chk_CsakUjSzamlak"
        Me.chk_CsakUjSzamlak.Size = New System.Drawing.Size(102, 17)
        Me.chk_CsakUjSzamlak.TabIndex = 1
        Me.chk_CsakUjSzamlak.Text = "Csak új számlák"
        Me.ToolTip1.SetToolTip(Me.chk_CsakUjSzamlak, "A már letöltött számlák ne jelenjenek meg a listában.")
        Me.chk_CsakUjSzamlak.UseVisualStyleBackColor = True
        '
        'Usr_DatumTolIg1
        '
        Me.Usr_DatumTolIg1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Usr_DatumTolIg1.DatumotIdovelKezelje = False
        Me.Usr_DatumTolIg1.Location = New System.Drawing.Point(17, 19)
        Me.Usr_DatumTolIg1.Name = "Usr_DatumTolIg1"
        Me.Usr_DatumTolIg1.Size = New System.Drawing.Size(226, 60)
        Me.Usr_DatumTolIg1.TabIndex = 0
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.Image = CType(resources.GetObject("cmd_Rendben.Image"), System.Drawing.Image)
        Me.cmd_Rendben.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Rendben.Location = New System.Drawing.Point(1145, 646)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Rendben.TabIndex = 49
        Me.cmd_Rendben.Text = "Beolvas"
        Me.cmd_Rendben.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_Rendben, "Kiválasztott számla adatainak letöltése.")
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'lnk_NemKonyvel
        '
        Me.lnk_NemKonyvel.AutoSize = True
        Me.lnk_NemKonyvel.Location = New System.Drawing.Point(14, 308)
        Me.lnk_NemKonyvel.Name = "lnk_NemKonyvel"
        Me.lnk_NemKonyvel.Size = New System.Drawing.Size(69, 13)
        Me.lnk_NemKonyvel.TabIndex = 6
        Me.lnk_NemKonyvel.TabStop = True
        Me.lnk_NemKonyvel.Text = "Nem könyvel"
        Me.ToolTip1.SetToolTip(Me.lnk_NemKonyvel, "A kijelölt számlát nem szükséges beolvasni a NAV rendszeréből.")
        '
        'lnk_BetoltésFilebol
        '
        Me.lnk_BetoltésFilebol.AutoSize = True
        Me.lnk_BetoltésFilebol.Location = New System.Drawing.Point(16, 336)
        Me.lnk_BetoltésFilebol.Name = "lnk_BetoltésFilebol"
        Me.lnk_BetoltésFilebol.Size = New System.Drawing.Size(171, 13)
        Me.lnk_BetoltésFilebol.TabIndex = 7
        Me.lnk_BetoltésFilebol.TabStop = True
        Me.lnk_BetoltésFilebol.Text = "Betöltés fájlból (csak fejlesztésben)"
        Me.ToolTip1.SetToolTip(Me.lnk_BetoltésFilebol, "Abban az esetben, ha a számla xml fájl letöltött verziója áll csak rendelkezésre."& _ 
        "")
        Me.lnk_BetoltésFilebol.Visible = False
        '
        'DirectorySearcher1
        '
        Me.DirectorySearcher1.ClientTimeout = System.TimeSpan.Parse("-00:00:01")
        Me.DirectorySearcher1.ServerPageTimeLimit = System.TimeSpan.Parse("-00:00:01")
        Me.DirectorySearcher1.ServerTimeLimit = System.TimeSpan.Parse("-00:00:01")
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.lnk_BetoltésFilebol)
        Me.GroupBox2.Controls.Add(Me.lnk_NemKonyvel)
        Me.GroupBox2.Controls.Add(Me.lbl_SzamlakSzama)
        Me.GroupBox2.Controls.Add(Me.Usr_NavOnlineSzamlaXmlNezo1)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.lbl_SzamlaSorszamok)
        Me.GroupBox2.Controls.Add(Me.lst_Szamlak)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 112)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1229, 517)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Számla kiválasztása"
        '
        'lbl_SzamlakSzama
        '
        Me.lbl_SzamlakSzama.Location = New System.Drawing.Point(114, 308)
        Me.lbl_SzamlakSzama.Name = "lbl_SzamlakSzama"
        Me.lbl_SzamlakSzama.Size = New System.Drawing.Size(129, 18)
        Me.lbl_SzamlakSzama.TabIndex = 5
        Me.lbl_SzamlakSzama.Text = "Számlák száma: 0"
        Me.lbl_SzamlakSzama.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Usr_NavOnlineSzamlaXmlNezo1
        '
        Me.Usr_NavOnlineSzamlaXmlNezo1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Usr_NavOnlineSzamlaXmlNezo1.Location = New System.Drawing.Point(253, 49)
        Me.Usr_NavOnlineSzamlaXmlNezo1.Name = "Usr_NavOnlineSzamlaXmlNezo1"
        Me.Usr_NavOnlineSzamlaXmlNezo1.Size = New System.Drawing.Size(957, 441)
        Me.Usr_NavOnlineSzamlaXmlNezo1.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(250, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(84, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Számla tartalma:"
        '
        'lbl_SzamlaSorszamok
        '
        Me.lbl_SzamlaSorszamok.AutoSize = True
        Me.lbl_SzamlaSorszamok.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_SzamlaSorszamok.Location = New System.Drawing.Point(14, 33)
        Me.lbl_SzamlaSorszamok.Name = "lbl_SzamlaSorszamok"
        Me.lbl_SzamlaSorszamok.Size = New System.Drawing.Size(121, 13)
        Me.lbl_SzamlaSorszamok.TabIndex = 1
        Me.lbl_SzamlaSorszamok.Text = "Számla sorszámnok:"
        '
        'lst_Szamlak
        '
        Me.lst_Szamlak.FormattingEnabled = True
        Me.lst_Szamlak.Location = New System.Drawing.Point(17, 49)
        Me.lst_Szamlak.Name = "lst_Szamlak"
        Me.lst_Szamlak.Size = New System.Drawing.Size(226, 251)
        Me.lst_Szamlak.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(8, 710)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 16)
        Me.Label4.TabIndex = 48
        Me.Label4.Text = "CTRL+F4"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label4.UseWaitCursor = True
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Image = CType(resources.GetObject("cmd_Megsem.Image"), System.Drawing.Image)
        Me.cmd_Megsem.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Megsem.Location = New System.Drawing.Point(12, 646)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Megsem.TabIndex = 47
        Me.cmd_Megsem.Tag = "Label4"
        Me.cmd_Megsem.Text = "Bezár"
        Me.cmd_Megsem.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frm_nav_BejovoUgyfelEgySzamlajanakKivalasztasaHaVan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1253, 732)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frm_nav_BejovoUgyfelEgySzamlajanakKivalasztasaHaVan"
        Me.Text = "frm_nav_BejovoUgyfelEgySzamlajanakKivalasztasaHaVan"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Usr_DatumTolIg1 As most.usr_DatumTolIg
    Friend WithEvents chk_CsakUjSzamlak As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents DirectorySearcher1 As System.DirectoryServices.DirectorySearcher
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
    Friend WithEvents lbl_SzamlaSorszamok As System.Windows.Forms.Label
    Friend WithEvents lst_Szamlak As System.Windows.Forms.ListBox
    Friend WithEvents cmd_Rendben As System.Windows.Forms.Button
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents UsrCmb_Ugyfel As usr_ComboKeresovel
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents Usr_NavOnlineSzamlaXmlNezo1 As most.usr_NavOnlineSzamlaXmlNezo
    Friend WithEvents lbl_SzamlakSzama As System.Windows.Forms.Label
    Friend WithEvents lnk_NemKonyvel As System.Windows.Forms.LinkLabel
    Friend WithEvents lnk_BetoltésFilebol As System.Windows.Forms.LinkLabel
End Class
