<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usr_PosMezoNyomtatasParameter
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(usr_PosMezoNyomtatasParameter))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsdrcmd_Uzemmodok = New System.Windows.Forms.ToolStripDropDownButton()
        Me.txt_NyomtatandoSzoveg = New System.Windows.Forms.ToolStripTextBox()
        Me.tscmb_MezoKivalaszt = New System.Windows.Forms.ToolStripComboBox()
        Me.tstxt_VonalhozHasznaltKarakter = New System.Windows.Forms.ToolStripTextBox()
        Me.tssep_Elrendezes = New System.Windows.Forms.ToolStripSeparator()
        Me.tslcmd_Left = New System.Windows.Forms.ToolStripButton()
        Me.tslcmd_Center = New System.Windows.Forms.ToolStripButton()
        Me.tslcmd_Right = New System.Windows.Forms.ToolStripButton()
        Me.tstxt_AdatmezoOsszesKarakterekSzama = New System.Windows.Forms.ToolStripTextBox()
        Me.tstxt_TizedesekSzama = New System.Windows.Forms.ToolStripTextBox()
        Me.tssep_FontStilusok = New System.Windows.Forms.ToolStripSeparator()
        Me.tscmb_FontSize = New System.Windows.Forms.ToolStripComboBox()
        Me.tscmd_FontKover = New System.Windows.Forms.ToolStripButton()
        Me.tscmd_FontAlahuzott = New System.Windows.Forms.ToolStripButton()
        Me.tscmd_VonalkodLegyen = New System.Windows.Forms.ToolStripButton()
        Me.tssep_NumerikusTulajdonsagok = New System.Windows.Forms.ToolStripSeparator()
        Me.tscmd_AdjaOssze = New System.Windows.Forms.ToolStripButton()
        Me.tscmd_Torol = New System.Windows.Forms.ToolStripButton()
        Me.tssep_Torol = New System.Windows.Forms.ToolStripSeparator()
        Me.tscmd_LeEgyel = New System.Windows.Forms.ToolStripButton()
        Me.tscmd_FelEgyel = New System.Windows.Forms.ToolStripButton()
        Me.tssep_UjSortkezd = New System.Windows.Forms.ToolStripSeparator()
        Me.tscmd_UjSortKezd = New System.Windows.Forms.ToolStripButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolStrip1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsdrcmd_Uzemmodok, Me.txt_NyomtatandoSzoveg, Me.tscmb_MezoKivalaszt, Me.tstxt_VonalhozHasznaltKarakter, Me.tssep_Elrendezes, Me.tslcmd_Left, Me.tslcmd_Center, Me.tslcmd_Right, Me.tstxt_AdatmezoOsszesKarakterekSzama, Me.tstxt_TizedesekSzama, Me.tssep_FontStilusok, Me.tscmb_FontSize, Me.tscmd_FontKover, Me.tscmd_FontAlahuzott, Me.tscmd_VonalkodLegyen, Me.tssep_NumerikusTulajdonsagok, Me.tscmd_AdjaOssze, Me.tscmd_Torol, Me.tssep_Torol, Me.tscmd_LeEgyel, Me.tscmd_FelEgyel, Me.tssep_UjSortkezd, Me.tscmd_UjSortKezd})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1316, 177)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsdrcmd_Uzemmodok
        '
        Me.tsdrcmd_Uzemmodok.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsdrcmd_Uzemmodok.Image = CType(resources.GetObject("tsdrcmd_Uzemmodok.Image"), System.Drawing.Image)
        Me.tsdrcmd_Uzemmodok.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsdrcmd_Uzemmodok.Name = "tsdrcmd_Uzemmodok"
        Me.tsdrcmd_Uzemmodok.Size = New System.Drawing.Size(29, 174)
        Me.tsdrcmd_Uzemmodok.ToolTipText = "Sor jellege"
        '
        'txt_NyomtatandoSzoveg
        '
        Me.txt_NyomtatandoSzoveg.Name = "txt_NyomtatandoSzoveg"
        Me.txt_NyomtatandoSzoveg.Size = New System.Drawing.Size(100, 177)
        Me.txt_NyomtatandoSzoveg.ToolTipText = "Ez a szöveg lesz kinyomtatva."
        '
        'tscmb_MezoKivalaszt
        '
        Me.tscmb_MezoKivalaszt.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.tscmb_MezoKivalaszt.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.tscmb_MezoKivalaszt.Name = "tscmb_MezoKivalaszt"
        Me.tscmb_MezoKivalaszt.Size = New System.Drawing.Size(242, 177)
        Me.tscmb_MezoKivalaszt.ToolTipText = "Adatmező kiválasztása"
        '
        'tstxt_VonalhozHasznaltKarakter
        '
        Me.tstxt_VonalhozHasznaltKarakter.MaxLength = 1
        Me.tstxt_VonalhozHasznaltKarakter.Name = "tstxt_VonalhozHasznaltKarakter"
        Me.tstxt_VonalhozHasznaltKarakter.Size = New System.Drawing.Size(100, 177)
        Me.tstxt_VonalhozHasznaltKarakter.Text = "-"
        Me.tstxt_VonalhozHasznaltKarakter.ToolTipText = "Vonalhoz használt karakter"
        '
        'tssep_Elrendezes
        '
        Me.tssep_Elrendezes.Name = "tssep_Elrendezes"
        Me.tssep_Elrendezes.Size = New System.Drawing.Size(6, 177)
        '
        'tslcmd_Left
        '
        Me.tslcmd_Left.CheckOnClick = True
        Me.tslcmd_Left.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tslcmd_Left.Image = CType(resources.GetObject("tslcmd_Left.Image"), System.Drawing.Image)
        Me.tslcmd_Left.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tslcmd_Left.Name = "tslcmd_Left"
        Me.tslcmd_Left.Size = New System.Drawing.Size(23, 174)
        Me.tslcmd_Left.Text = "ToolStripButton1"
        Me.tslcmd_Left.ToolTipText = "Balra igazít"
        '
        'tslcmd_Center
        '
        Me.tslcmd_Center.CheckOnClick = True
        Me.tslcmd_Center.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tslcmd_Center.Image = CType(resources.GetObject("tslcmd_Center.Image"), System.Drawing.Image)
        Me.tslcmd_Center.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tslcmd_Center.Name = "tslcmd_Center"
        Me.tslcmd_Center.Size = New System.Drawing.Size(23, 174)
        Me.tslcmd_Center.Text = "ToolStripButton2"
        Me.tslcmd_Center.ToolTipText = "Középre igazít"
        '
        'tslcmd_Right
        '
        Me.tslcmd_Right.CheckOnClick = True
        Me.tslcmd_Right.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tslcmd_Right.Image = CType(resources.GetObject("tslcmd_Right.Image"), System.Drawing.Image)
        Me.tslcmd_Right.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tslcmd_Right.Name = "tslcmd_Right"
        Me.tslcmd_Right.Size = New System.Drawing.Size(23, 174)
        Me.tslcmd_Right.Text = "Jobbra igazít"
        '
        'tstxt_AdatmezoOsszesKarakterekSzama
        '
        Me.tstxt_AdatmezoOsszesKarakterekSzama.MaxLength = 3
        Me.tstxt_AdatmezoOsszesKarakterekSzama.Name = "tstxt_AdatmezoOsszesKarakterekSzama"
        Me.tstxt_AdatmezoOsszesKarakterekSzama.Size = New System.Drawing.Size(25, 177)
        Me.tstxt_AdatmezoOsszesKarakterekSzama.Text = "15"
        Me.tstxt_AdatmezoOsszesKarakterekSzama.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tstxt_AdatmezoOsszesKarakterekSzama.ToolTipText = "Kinyomtatott maximális karakterek száma."
        '
        'tstxt_TizedesekSzama
        '
        Me.tstxt_TizedesekSzama.MaxLength = 1
        Me.tstxt_TizedesekSzama.Name = "tstxt_TizedesekSzama"
        Me.tstxt_TizedesekSzama.Size = New System.Drawing.Size(25, 177)
        Me.tstxt_TizedesekSzama.Text = "2"
        Me.tstxt_TizedesekSzama.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tstxt_TizedesekSzama.ToolTipText = "Tizedesek száma."
        '
        'tssep_FontStilusok
        '
        Me.tssep_FontStilusok.Name = "tssep_FontStilusok"
        Me.tssep_FontStilusok.Size = New System.Drawing.Size(6, 177)
        '
        'tscmb_FontSize
        '
        Me.tscmb_FontSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tscmb_FontSize.Items.AddRange(New Object() {"Normál", "Kétszeres", "Háromszoros", "Négyszeres"})
        Me.tscmb_FontSize.Name = "tscmb_FontSize"
        Me.tscmb_FontSize.Size = New System.Drawing.Size(121, 177)
        Me.tscmb_FontSize.ToolTipText = "Betű mérete"
        '
        'tscmd_FontKover
        '
        Me.tscmd_FontKover.CheckOnClick = True
        Me.tscmd_FontKover.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tscmd_FontKover.Image = CType(resources.GetObject("tscmd_FontKover.Image"), System.Drawing.Image)
        Me.tscmd_FontKover.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tscmd_FontKover.Name = "tscmd_FontKover"
        Me.tscmd_FontKover.Size = New System.Drawing.Size(23, 174)
        Me.tscmd_FontKover.Text = "Kövér stílus"
        '
        'tscmd_FontAlahuzott
        '
        Me.tscmd_FontAlahuzott.CheckOnClick = True
        Me.tscmd_FontAlahuzott.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tscmd_FontAlahuzott.Image = CType(resources.GetObject("tscmd_FontAlahuzott.Image"), System.Drawing.Image)
        Me.tscmd_FontAlahuzott.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tscmd_FontAlahuzott.Name = "tscmd_FontAlahuzott"
        Me.tscmd_FontAlahuzott.Size = New System.Drawing.Size(23, 174)
        Me.tscmd_FontAlahuzott.Text = "Aláhúzott stílus"
        '
        'tscmd_VonalkodLegyen
        '
        Me.tscmd_VonalkodLegyen.CheckOnClick = True
        Me.tscmd_VonalkodLegyen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tscmd_VonalkodLegyen.Image = CType(resources.GetObject("tscmd_VonalkodLegyen.Image"), System.Drawing.Image)
        Me.tscmd_VonalkodLegyen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tscmd_VonalkodLegyen.Name = "tscmd_VonalkodLegyen"
        Me.tscmd_VonalkodLegyen.Size = New System.Drawing.Size(23, 174)
        Me.tscmd_VonalkodLegyen.Text = "Vonalkódot nyomtasson"
        '
        'tssep_NumerikusTulajdonsagok
        '
        Me.tssep_NumerikusTulajdonsagok.Name = "tssep_NumerikusTulajdonsagok"
        Me.tssep_NumerikusTulajdonsagok.Size = New System.Drawing.Size(6, 177)
        '
        'tscmd_AdjaOssze
        '
        Me.tscmd_AdjaOssze.CheckOnClick = True
        Me.tscmd_AdjaOssze.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tscmd_AdjaOssze.Image = CType(resources.GetObject("tscmd_AdjaOssze.Image"), System.Drawing.Image)
        Me.tscmd_AdjaOssze.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tscmd_AdjaOssze.Name = "tscmd_AdjaOssze"
        Me.tscmd_AdjaOssze.Size = New System.Drawing.Size(23, 174)
        Me.tscmd_AdjaOssze.ToolTipText = "A lista végén mindösszesen nyomtatása"
        '
        'tscmd_Torol
        '
        Me.tscmd_Torol.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tscmd_Torol.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tscmd_Torol.Image = CType(resources.GetObject("tscmd_Torol.Image"), System.Drawing.Image)
        Me.tscmd_Torol.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tscmd_Torol.Name = "tscmd_Torol"
        Me.tscmd_Torol.Size = New System.Drawing.Size(23, 174)
        Me.tscmd_Torol.ToolTipText = "Elem törlése"
        '
        'tssep_Torol
        '
        Me.tssep_Torol.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tssep_Torol.Name = "tssep_Torol"
        Me.tssep_Torol.Size = New System.Drawing.Size(6, 177)
        '
        'tscmd_LeEgyel
        '
        Me.tscmd_LeEgyel.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tscmd_LeEgyel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tscmd_LeEgyel.Image = CType(resources.GetObject("tscmd_LeEgyel.Image"), System.Drawing.Image)
        Me.tscmd_LeEgyel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tscmd_LeEgyel.Name = "tscmd_LeEgyel"
        Me.tscmd_LeEgyel.Size = New System.Drawing.Size(23, 174)
        Me.tscmd_LeEgyel.ToolTipText = "Egyel le"
        '
        'tscmd_FelEgyel
        '
        Me.tscmd_FelEgyel.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tscmd_FelEgyel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tscmd_FelEgyel.Image = CType(resources.GetObject("tscmd_FelEgyel.Image"), System.Drawing.Image)
        Me.tscmd_FelEgyel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tscmd_FelEgyel.Name = "tscmd_FelEgyel"
        Me.tscmd_FelEgyel.Size = New System.Drawing.Size(23, 174)
        Me.tscmd_FelEgyel.ToolTipText = "Egyel fel"
        '
        'tssep_UjSortkezd
        '
        Me.tssep_UjSortkezd.Name = "tssep_UjSortkezd"
        Me.tssep_UjSortkezd.Size = New System.Drawing.Size(6, 177)
        '
        'tscmd_UjSortKezd
        '
        Me.tscmd_UjSortKezd.CheckOnClick = True
        Me.tscmd_UjSortKezd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tscmd_UjSortKezd.Image = CType(resources.GetObject("tscmd_UjSortKezd.Image"), System.Drawing.Image)
        Me.tscmd_UjSortKezd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tscmd_UjSortKezd.Name = "tscmd_UjSortKezd"
        Me.tscmd_UjSortKezd.Size = New System.Drawing.Size(23, 174)
        Me.tscmd_UjSortKezd.Text = "Soremelés"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'usr_PosMezoNyomtatasParameter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "usr_PosMezoNyomtatasParameter"
        Me.Size = New System.Drawing.Size(1316, 177)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolStrip1 As Global.System.Windows.Forms.ToolStrip
    Friend WithEvents tslcmd_Left As Global.System.Windows.Forms.ToolStripButton
    Friend WithEvents tslcmd_Center As Global.System.Windows.Forms.ToolStripButton
    Friend WithEvents tslcmd_Right As Global.System.Windows.Forms.ToolStripButton
    Friend WithEvents tssep_FontStilusok As Global.System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tscmb_FontSize As Global.System.Windows.Forms.ToolStripComboBox
    Friend WithEvents tscmd_FontKover As Global.System.Windows.Forms.ToolStripButton
    Friend WithEvents tscmd_FontAlahuzott As Global.System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolTip1 As Global.System.Windows.Forms.ToolTip
    Friend WithEvents txt_NyomtatandoSzoveg As Global.System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ErrorProvider1 As Global.System.Windows.Forms.ErrorProvider
    Friend WithEvents tscmb_MezoKivalaszt As Global.System.Windows.Forms.ToolStripComboBox
    Friend WithEvents tsdrcmd_Uzemmodok As Global.System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tscmd_VonalkodLegyen As Global.System.Windows.Forms.ToolStripButton
    Friend WithEvents tscmd_UjSortKezd As Global.System.Windows.Forms.ToolStripButton
    Friend WithEvents tscmd_Torol As Global.System.Windows.Forms.ToolStripButton
    Friend WithEvents tscmd_LeEgyel As Global.System.Windows.Forms.ToolStripButton
    Friend WithEvents tscmd_FelEgyel As Global.System.Windows.Forms.ToolStripButton
    Friend WithEvents tssep_Torol As Global.System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tssep_NumerikusTulajdonsagok As Global.System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tscmd_AdjaOssze As Global.System.Windows.Forms.ToolStripButton
    Friend WithEvents tstxt_VonalhozHasznaltKarakter As Global.System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tstxt_TizedesekSzama As Global.System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tssep_UjSortkezd As Global.System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tstxt_AdatmezoOsszesKarakterekSzama As Global.System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tssep_Elrendezes As ToolStripSeparator
End Class
