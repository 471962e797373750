<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_x_HibaUz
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_x_HibaUz))
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cmd_Hibajelentese = New System.Windows.Forms.Button()
        Me.txt_KritikusHiba = New System.Windows.Forms.TextBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ProgramFrissítéseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdatbázisSzervizToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdatbázisMentéseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdatbázisVisszatöltéseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FelhőbeMentésBeállításaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.AktiválókódBeírásaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LejártModulokRendeléseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ÜgyfélszolgálatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TávsegítségKéréseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.BelepesiKepernyoAtlepeseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KilépésAProgrambólToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmr_AutoBezar = New System.Windows.Forms.Timer(Me.components)
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tp_HibaUzenet = New System.Windows.Forms.TabPage()
        Me.UsrTextMgjelenito_HibaSzovege = New most.usr_TextMgjelenito()
        Me.tp_HibaReszletei = New System.Windows.Forms.TabPage()
        Me.UsrTextMgjelenito_Reszletes = New most.usr_TextMgjelenito()
        Me.tp_XmlVagyEgyebAdat = New System.Windows.Forms.TabPage()
        Me.UsrTextMgjelenito_XmlVagyEgyebAdat = New most.usr_TextMgjelenito()
        Me.tp_Kornyezet = New System.Windows.Forms.TabPage()
        Me.Usr_TextMgjelenito_Kornyezet = New most.usr_TextMgjelenito()
        Me.Usr_InfoText1 = New most.usr_InfoText()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tp_HibaUzenet.SuspendLayout()
        Me.tp_HibaReszletei.SuspendLayout()
        Me.tp_XmlVagyEgyebAdat.SuspendLayout()
        Me.tp_Kornyezet.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd_Rendben.Location = New System.Drawing.Point(740, 347)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Rendben.TabIndex = 25
        Me.cmd_Rendben.Text = "Rendben"
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(604, 347)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(129, 47)
        Me.Button1.TabIndex = 39
        Me.Button1.Text = "Lehetőségek"
        Me.ToolTip1.SetToolTip(Me.Button1, "További lehetőségek megtekintése.")
        Me.Button1.UseVisualStyleBackColor = True
        '
        'cmd_Hibajelentese
        '
        Me.cmd_Hibajelentese.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Hibajelentese.Image = CType(resources.GetObject("cmd_Hibajelentese.Image"), System.Drawing.Image)
        Me.cmd_Hibajelentese.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd_Hibajelentese.Location = New System.Drawing.Point(8, 347)
        Me.cmd_Hibajelentese.Name = "cmd_Hibajelentese"
        Me.cmd_Hibajelentese.Padding = New System.Windows.Forms.Padding(5)
        Me.cmd_Hibajelentese.Size = New System.Drawing.Size(152, 47)
        Me.cmd_Hibajelentese.TabIndex = 42
        Me.cmd_Hibajelentese.Text = "Hiba jelentése"
        Me.cmd_Hibajelentese.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.cmd_Hibajelentese, "Üzenet küldése ZaldaVik Kft. hibajegykezelő rendszerébe.")
        Me.cmd_Hibajelentese.UseVisualStyleBackColor = True
        '
        'txt_KritikusHiba
        '
        Me.txt_KritikusHiba.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_KritikusHiba.Location = New System.Drawing.Point(688, 40)
        Me.txt_KritikusHiba.Name = "txt_KritikusHiba"
        Me.txt_KritikusHiba.Size = New System.Drawing.Size(72, 20)
        Me.txt_KritikusHiba.TabIndex = 36
        Me.txt_KritikusHiba.Text = "kritikus hiba"
        Me.txt_KritikusHiba.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt_KritikusHiba.Visible = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProgramFrissítéseToolStripMenuItem, Me.AdatbázisSzervizToolStripMenuItem, Me.AdatbázisMentéseToolStripMenuItem, Me.AdatbázisVisszatöltéseToolStripMenuItem, Me.FelhőbeMentésBeállításaToolStripMenuItem, Me.ToolStripMenuItem1, Me.AktiválókódBeírásaToolStripMenuItem, Me.LejártModulokRendeléseToolStripMenuItem, Me.ToolStripMenuItem2, Me.ÜgyfélszolgálatToolStripMenuItem, Me.TávsegítségKéréseToolStripMenuItem, Me.ToolStripMenuItem3, Me.BelepesiKepernyoAtlepeseToolStripMenuItem, Me.KilépésAProgrambólToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(246, 264)
        '
        'ProgramFrissítéseToolStripMenuItem
        '
        Me.ProgramFrissítéseToolStripMenuItem.Image = CType(resources.GetObject("ProgramFrissítéseToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ProgramFrissítéseToolStripMenuItem.Name = "ProgramFrissítéseToolStripMenuItem"
        Me.ProgramFrissítéseToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.ProgramFrissítéseToolStripMenuItem.Text = "Új verzió ellenőrzése"
        '
        'AdatbázisSzervizToolStripMenuItem
        '
        Me.AdatbázisSzervizToolStripMenuItem.Image = CType(resources.GetObject("AdatbázisSzervizToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AdatbázisSzervizToolStripMenuItem.Name = "AdatbázisSzervizToolStripMenuItem"
        Me.AdatbázisSzervizToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.AdatbázisSzervizToolStripMenuItem.Text = "Adatbázis szerviz"
        '
        'AdatbázisMentéseToolStripMenuItem
        '
        Me.AdatbázisMentéseToolStripMenuItem.Image = CType(resources.GetObject("AdatbázisMentéseToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AdatbázisMentéseToolStripMenuItem.Name = "AdatbázisMentéseToolStripMenuItem"
        Me.AdatbázisMentéseToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.AdatbázisMentéseToolStripMenuItem.Text = "Adatbázis mentése"
        '
        'AdatbázisVisszatöltéseToolStripMenuItem
        '
        Me.AdatbázisVisszatöltéseToolStripMenuItem.Image = CType(resources.GetObject("AdatbázisVisszatöltéseToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AdatbázisVisszatöltéseToolStripMenuItem.Name = "AdatbázisVisszatöltéseToolStripMenuItem"
        Me.AdatbázisVisszatöltéseToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.AdatbázisVisszatöltéseToolStripMenuItem.Text = "Adatbázis visszatöltése"
        '
        'FelhőbeMentésBeállításaToolStripMenuItem
        '
        Me.FelhőbeMentésBeállításaToolStripMenuItem.Name = "FelhőbeMentésBeállításaToolStripMenuItem"
        Me.FelhőbeMentésBeállításaToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.FelhőbeMentésBeállításaToolStripMenuItem.Text = "Felhőbe mentés beállítása"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(242, 6)
        '
        'AktiválókódBeírásaToolStripMenuItem
        '
        Me.AktiválókódBeírásaToolStripMenuItem.Image = CType(resources.GetObject("AktiválókódBeírásaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AktiválókódBeírásaToolStripMenuItem.Name = "AktiválókódBeírásaToolStripMenuItem"
        Me.AktiválókódBeírásaToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.AktiválókódBeírásaToolStripMenuItem.Text = "Aktiválókód beírása"
        '
        'LejártModulokRendeléseToolStripMenuItem
        '
        Me.LejártModulokRendeléseToolStripMenuItem.Image = CType(resources.GetObject("LejártModulokRendeléseToolStripMenuItem.Image"), System.Drawing.Image)
        Me.LejártModulokRendeléseToolStripMenuItem.Name = "LejártModulokRendeléseToolStripMenuItem"
        Me.LejártModulokRendeléseToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.LejártModulokRendeléseToolStripMenuItem.Text = "Lejárt modulok rendelése"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(242, 6)
        '
        'ÜgyfélszolgálatToolStripMenuItem
        '
        Me.ÜgyfélszolgálatToolStripMenuItem.Image = CType(resources.GetObject("ÜgyfélszolgálatToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ÜgyfélszolgálatToolStripMenuItem.Name = "ÜgyfélszolgálatToolStripMenuItem"
        Me.ÜgyfélszolgálatToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.ÜgyfélszolgálatToolStripMenuItem.Text = "Ügyfélszolgálat"
        '
        'TávsegítségKéréseToolStripMenuItem
        '
        Me.TávsegítségKéréseToolStripMenuItem.Image = CType(resources.GetObject("TávsegítségKéréseToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TávsegítségKéréseToolStripMenuItem.Name = "TávsegítségKéréseToolStripMenuItem"
        Me.TávsegítségKéréseToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.TávsegítségKéréseToolStripMenuItem.Text = "Távsegítség kérése"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(242, 6)
        '
        'BelepesiKepernyoAtlepeseToolStripMenuItem
        '
        Me.BelepesiKepernyoAtlepeseToolStripMenuItem.CheckOnClick = True
        Me.BelepesiKepernyoAtlepeseToolStripMenuItem.Name = "BelepesiKepernyoAtlepeseToolStripMenuItem"
        Me.BelepesiKepernyoAtlepeseToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.BelepesiKepernyoAtlepeseToolStripMenuItem.Text = "Bejelentkezési képernyő átlépése"
        '
        'KilépésAProgrambólToolStripMenuItem
        '
        Me.KilépésAProgrambólToolStripMenuItem.Image = CType(resources.GetObject("KilépésAProgrambólToolStripMenuItem.Image"), System.Drawing.Image)
        Me.KilépésAProgrambólToolStripMenuItem.Name = "KilépésAProgrambólToolStripMenuItem"
        Me.KilépésAProgrambólToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.KilépésAProgrambólToolStripMenuItem.Text = "Kilépés a programból"
        '
        'tmr_AutoBezar
        '
        Me.tmr_AutoBezar.Interval = 1000
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.tp_HibaUzenet)
        Me.TabControl1.Controls.Add(Me.tp_HibaReszletei)
        Me.TabControl1.Controls.Add(Me.tp_XmlVagyEgyebAdat)
        Me.TabControl1.Controls.Add(Me.tp_Kornyezet)
        Me.TabControl1.Location = New System.Drawing.Point(8, 80)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(868, 256)
        Me.TabControl1.TabIndex = 45
        '
        'tp_HibaUzenet
        '
        Me.tp_HibaUzenet.Controls.Add(Me.UsrTextMgjelenito_HibaSzovege)
        Me.tp_HibaUzenet.Location = New System.Drawing.Point(4, 22)
        Me.tp_HibaUzenet.Name = "tp_HibaUzenet"
        Me.tp_HibaUzenet.Padding = New System.Windows.Forms.Padding(3)
        Me.tp_HibaUzenet.Size = New System.Drawing.Size(860, 230)
        Me.tp_HibaUzenet.TabIndex = 0
        Me.tp_HibaUzenet.Text = "Hiba leírása"
        Me.tp_HibaUzenet.UseVisualStyleBackColor = True
        '
        'UsrTextMgjelenito_HibaSzovege
        '
        Me.UsrTextMgjelenito_HibaSzovege.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UsrTextMgjelenito_HibaSzovege.Location = New System.Drawing.Point(3, 3)
        Me.UsrTextMgjelenito_HibaSzovege.Name = "UsrTextMgjelenito_HibaSzovege"
        Me.UsrTextMgjelenito_HibaSzovege.Size = New System.Drawing.Size(854, 224)
        Me.UsrTextMgjelenito_HibaSzovege.TabIndex = 0
        '
        'tp_HibaReszletei
        '
        Me.tp_HibaReszletei.Controls.Add(Me.UsrTextMgjelenito_Reszletes)
        Me.tp_HibaReszletei.Location = New System.Drawing.Point(4, 22)
        Me.tp_HibaReszletei.Name = "tp_HibaReszletei"
        Me.tp_HibaReszletei.Padding = New System.Windows.Forms.Padding(3)
        Me.tp_HibaReszletei.Size = New System.Drawing.Size(860, 230)
        Me.tp_HibaReszletei.TabIndex = 2
        Me.tp_HibaReszletei.Text = "Részletes"
        Me.tp_HibaReszletei.UseVisualStyleBackColor = True
        '
        'UsrTextMgjelenito_Reszletes
        '
        Me.UsrTextMgjelenito_Reszletes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UsrTextMgjelenito_Reszletes.Location = New System.Drawing.Point(3, 3)
        Me.UsrTextMgjelenito_Reszletes.Name = "UsrTextMgjelenito_Reszletes"
        Me.UsrTextMgjelenito_Reszletes.Size = New System.Drawing.Size(854, 224)
        Me.UsrTextMgjelenito_Reszletes.TabIndex = 1
        '
        'tp_XmlVagyEgyebAdat
        '
        Me.tp_XmlVagyEgyebAdat.Controls.Add(Me.UsrTextMgjelenito_XmlVagyEgyebAdat)
        Me.tp_XmlVagyEgyebAdat.Location = New System.Drawing.Point(4, 22)
        Me.tp_XmlVagyEgyebAdat.Name = "tp_XmlVagyEgyebAdat"
        Me.tp_XmlVagyEgyebAdat.Padding = New System.Windows.Forms.Padding(3)
        Me.tp_XmlVagyEgyebAdat.Size = New System.Drawing.Size(860, 230)
        Me.tp_XmlVagyEgyebAdat.TabIndex = 1
        Me.tp_XmlVagyEgyebAdat.Text = "XML vagy egyéb adat"
        Me.tp_XmlVagyEgyebAdat.UseVisualStyleBackColor = True
        '
        'UsrTextMgjelenito_XmlVagyEgyebAdat
        '
        Me.UsrTextMgjelenito_XmlVagyEgyebAdat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UsrTextMgjelenito_XmlVagyEgyebAdat.Location = New System.Drawing.Point(3, 3)
        Me.UsrTextMgjelenito_XmlVagyEgyebAdat.Name = "UsrTextMgjelenito_XmlVagyEgyebAdat"
        Me.UsrTextMgjelenito_XmlVagyEgyebAdat.Size = New System.Drawing.Size(854, 224)
        Me.UsrTextMgjelenito_XmlVagyEgyebAdat.TabIndex = 0
        '
        'tp_Kornyezet
        '
        Me.tp_Kornyezet.Controls.Add(Me.Usr_TextMgjelenito_Kornyezet)
        Me.tp_Kornyezet.Location = New System.Drawing.Point(4, 22)
        Me.tp_Kornyezet.Name = "tp_Kornyezet"
        Me.tp_Kornyezet.Padding = New System.Windows.Forms.Padding(3)
        Me.tp_Kornyezet.Size = New System.Drawing.Size(860, 230)
        Me.tp_Kornyezet.TabIndex = 3
        Me.tp_Kornyezet.Text = "Környezet"
        Me.tp_Kornyezet.UseVisualStyleBackColor = True
        '
        'Usr_TextMgjelenito_Kornyezet
        '
        Me.Usr_TextMgjelenito_Kornyezet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Usr_TextMgjelenito_Kornyezet.Location = New System.Drawing.Point(3, 3)
        Me.Usr_TextMgjelenito_Kornyezet.Name = "Usr_TextMgjelenito_Kornyezet"
        Me.Usr_TextMgjelenito_Kornyezet.Size = New System.Drawing.Size(854, 224)
        Me.Usr_TextMgjelenito_Kornyezet.TabIndex = 1
        '
        'Usr_InfoText1
        '
        Me.Usr_InfoText1.BackColor = System.Drawing.SystemColors.Info
        Me.Usr_InfoText1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usr_InfoText1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Usr_InfoText1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Usr_InfoText1.Location = New System.Drawing.Point(0, 0)
        Me.Usr_InfoText1.Name = "Usr_InfoText1"
        Me.Usr_InfoText1.Size = New System.Drawing.Size(879, 72)
        Me.Usr_InfoText1.Szoveg = "A program futása közben nem várt hiba történt. A lenti szöveg részletesen tartalma" &
    "zza a hibával kapcsolatos információkat."
        Me.Usr_InfoText1.TabIndex = 31
        '
        'frm_x_HibaUz
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(879, 409)
        Me.ControlBox = False
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmd_Hibajelentese)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.txt_KritikusHiba)
        Me.Controls.Add(Me.Usr_InfoText1)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "frm_x_HibaUz"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Hibaüzenet"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.tp_HibaUzenet.ResumeLayout(False)
        Me.tp_HibaReszletei.ResumeLayout(False)
        Me.tp_XmlVagyEgyebAdat.ResumeLayout(False)
        Me.tp_Kornyezet.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmd_Rendben As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Usr_InfoText1 As most.usr_InfoText
    Friend WithEvents txt_KritikusHiba As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents KilépésAProgrambólToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AdatbázisSzervizToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProgramFrissítéseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AktiválókódBeírásaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LejártModulokRendeléseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TávsegítségKéréseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ÜgyfélszolgálatToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AdatbázisMentéseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BelepesiKepernyoAtlepeseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AdatbázisVisszatöltéseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmr_AutoBezar As System.Windows.Forms.Timer
    Friend WithEvents cmd_Hibajelentese As System.Windows.Forms.Button
    Friend WithEvents FelhőbeMentésBeállításaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tp_HibaUzenet As System.Windows.Forms.TabPage
    Friend WithEvents UsrTextMgjelenito_HibaSzovege As most.usr_TextMgjelenito
    Friend WithEvents tp_XmlVagyEgyebAdat As System.Windows.Forms.TabPage
    Friend WithEvents UsrTextMgjelenito_XmlVagyEgyebAdat As most.usr_TextMgjelenito
    Friend WithEvents tp_HibaReszletei As System.Windows.Forms.TabPage
    Friend WithEvents UsrTextMgjelenito_Reszletes As most.usr_TextMgjelenito
    Friend WithEvents tp_Kornyezet As TabPage
    Friend WithEvents Usr_TextMgjelenito_Kornyezet As usr_TextMgjelenito
End Class
