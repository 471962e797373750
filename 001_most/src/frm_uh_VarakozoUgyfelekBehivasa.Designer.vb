<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_uh_VarakozoUgyfelekBehivasa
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_uh_VarakozoUgyfelekBehivasa))
        Me.grpSzures = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmb_Ugyfelablak = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmb_Szolgaltatas = New System.Windows.Forms.ComboBox()
        Me.lnk_PultjegyezzeMeg = New System.Windows.Forms.LinkLabel()
        Me.cmd_Beker = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pct_Close = New System.Windows.Forms.PictureBox()
        Me.tmr_VarakozokFeltoltese = New System.Windows.Forms.Timer(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.pnl_BekertSorszam = New System.Windows.Forms.Panel()
        Me.lbl_BekertSorszam = New System.Windows.Forms.Label()
        Me.lbl_SorszamKeresIdopontja = New System.Windows.Forms.Label()
        Me.lbl_BekertSzolgaltatas = New System.Windows.Forms.Label()
        Me.pct_Atiranyit = New System.Windows.Forms.PictureBox()
        Me.UsrGrd_Varakozok = New most.usr_datagridview()
        Me.grpSzures.SuspendLayout()
        CType(Me.pct_Close, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_BekertSorszam.SuspendLayout()
        CType(Me.pct_Atiranyit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpSzures
        '
        Me.grpSzures.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpSzures.Controls.Add(Me.Label2)
        Me.grpSzures.Controls.Add(Me.cmb_Ugyfelablak)
        Me.grpSzures.Controls.Add(Me.Label3)
        Me.grpSzures.Controls.Add(Me.cmb_Szolgaltatas)
        Me.grpSzures.Controls.Add(Me.lnk_PultjegyezzeMeg)
        Me.grpSzures.Location = New System.Drawing.Point(12, 12)
        Me.grpSzures.Name = "grpSzures"
        Me.grpSzures.Size = New System.Drawing.Size(1210, 100)
        Me.grpSzures.TabIndex = 2
        Me.grpSzures.TabStop = False
        Me.grpSzures.Text = "Ügyfél bekérés"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(19, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(178, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Ügyfélablak (ahol ez a PC működik):"
        '
        'cmb_Ugyfelablak
        '
        Me.cmb_Ugyfelablak.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Ugyfelablak.FormattingEnabled = True
        Me.cmb_Ugyfelablak.Location = New System.Drawing.Point(22, 43)
        Me.cmb_Ugyfelablak.Name = "cmb_Ugyfelablak"
        Me.cmb_Ugyfelablak.Size = New System.Drawing.Size(331, 21)
        Me.cmb_Ugyfelablak.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.cmb_Ugyfelablak, "Szolgáltatások melyek az aktuális felhazsnáló azadott ügyfélszolgálati ponton nyúj" & _
        "rtani tud.")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(375, 27)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(106, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Szolgáltatás szűrése:"
        '
        'cmb_Szolgaltatas
        '
        Me.cmb_Szolgaltatas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Szolgaltatas.FormattingEnabled = True
        Me.cmb_Szolgaltatas.Location = New System.Drawing.Point(378, 43)
        Me.cmb_Szolgaltatas.Name = "cmb_Szolgaltatas"
        Me.cmb_Szolgaltatas.Size = New System.Drawing.Size(331, 21)
        Me.cmb_Szolgaltatas.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cmb_Szolgaltatas, "Szolgáltatások melyek az aktuális felhazsnáló azadott ügyfélszolgálati ponton nyúj" & _
        "rtani tud.")
        '
        'lnk_PultjegyezzeMeg
        '
        Me.lnk_PultjegyezzeMeg.Location = New System.Drawing.Point(259, 27)
        Me.lnk_PultjegyezzeMeg.Name = "lnk_PultjegyezzeMeg"
        Me.lnk_PultjegyezzeMeg.Size = New System.Drawing.Size(94, 23)
        Me.lnk_PultjegyezzeMeg.TabIndex = 7
        Me.lnk_PultjegyezzeMeg.TabStop = True
        Me.lnk_PultjegyezzeMeg.Text = "Jegyezze meg"
        Me.lnk_PultjegyezzeMeg.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmd_Beker
        '
        Me.cmd_Beker.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Beker.Image = CType(resources.GetObject("cmd_Beker.Image"), System.Drawing.Image)
        Me.cmd_Beker.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd_Beker.Location = New System.Drawing.Point(1077, 743)
        Me.cmd_Beker.Name = "cmd_Beker"
        Me.cmd_Beker.Padding = New System.Windows.Forms.Padding(5)
        Me.cmd_Beker.Size = New System.Drawing.Size(145, 63)
        Me.cmd_Beker.TabIndex = 3
        Me.cmd_Beker.Text = "Bekér"
        Me.cmd_Beker.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmd_Beker.UseVisualStyleBackColor = True
        '
        'pct_Close
        '
        Me.pct_Close.Image = CType(resources.GetObject("pct_Close.Image"), System.Drawing.Image)
        Me.pct_Close.Location = New System.Drawing.Point(228, 210)
        Me.pct_Close.Name = "pct_Close"
        Me.pct_Close.Size = New System.Drawing.Size(32, 32)
        Me.pct_Close.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pct_Close.TabIndex = 3
        Me.pct_Close.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pct_Close, "Bekért sorszám zárása.")
        '
        'tmr_VarakozokFeltoltese
        '
        Me.tmr_VarakozokFeltoltese.Interval = 5000
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'pnl_BekertSorszam
        '
        Me.pnl_BekertSorszam.BackColor = System.Drawing.Color.White
        Me.pnl_BekertSorszam.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl_BekertSorszam.Controls.Add(Me.pct_Atiranyit)
        Me.pnl_BekertSorszam.Controls.Add(Me.pct_Close)
        Me.pnl_BekertSorszam.Controls.Add(Me.lbl_BekertSorszam)
        Me.pnl_BekertSorszam.Controls.Add(Me.lbl_SorszamKeresIdopontja)
        Me.pnl_BekertSorszam.Controls.Add(Me.lbl_BekertSzolgaltatas)
        Me.pnl_BekertSorszam.Location = New System.Drawing.Point(477, 262)
        Me.pnl_BekertSorszam.Name = "pnl_BekertSorszam"
        Me.pnl_BekertSorszam.Size = New System.Drawing.Size(278, 262)
        Me.pnl_BekertSorszam.TabIndex = 3
        Me.pnl_BekertSorszam.Visible = False
        '
        'lbl_BekertSorszam
        '
        Me.lbl_BekertSorszam.Font = New System.Drawing.Font("Microsoft Sans Serif", 72.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_BekertSorszam.Location = New System.Drawing.Point(0, 59)
        Me.lbl_BekertSorszam.Name = "lbl_BekertSorszam"
        Me.lbl_BekertSorszam.Size = New System.Drawing.Size(274, 104)
        Me.lbl_BekertSorszam.TabIndex = 1
        Me.lbl_BekertSorszam.Text = "0"
        Me.lbl_BekertSorszam.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_SorszamKeresIdopontja
        '
        Me.lbl_SorszamKeresIdopontja.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_SorszamKeresIdopontja.Location = New System.Drawing.Point(0, 163)
        Me.lbl_SorszamKeresIdopontja.Name = "lbl_SorszamKeresIdopontja"
        Me.lbl_SorszamKeresIdopontja.Size = New System.Drawing.Size(274, 35)
        Me.lbl_SorszamKeresIdopontja.TabIndex = 2
        Me.lbl_SorszamKeresIdopontja.Text = "00:00"
        Me.lbl_SorszamKeresIdopontja.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_BekertSzolgaltatas
        '
        Me.lbl_BekertSzolgaltatas.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_BekertSzolgaltatas.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_BekertSzolgaltatas.Location = New System.Drawing.Point(0, 0)
        Me.lbl_BekertSzolgaltatas.Name = "lbl_BekertSzolgaltatas"
        Me.lbl_BekertSzolgaltatas.Size = New System.Drawing.Size(274, 59)
        Me.lbl_BekertSzolgaltatas.TabIndex = 0
        Me.lbl_BekertSzolgaltatas.Text = "szolgáltatás..."
        Me.lbl_BekertSzolgaltatas.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pct_Atiranyit
        '
        Me.pct_Atiranyit.Image = CType(resources.GetObject("pct_Atiranyit.Image"), System.Drawing.Image)
        Me.pct_Atiranyit.Location = New System.Drawing.Point(180, 210)
        Me.pct_Atiranyit.Name = "pct_Atiranyit"
        Me.pct_Atiranyit.Size = New System.Drawing.Size(32, 32)
        Me.pct_Atiranyit.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pct_Atiranyit.TabIndex = 4
        Me.pct_Atiranyit.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pct_Atiranyit, "Bekért sorszám zárása.")
        '
        'UsrGrd_Varakozok
        '
        Me.UsrGrd_Varakozok.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UsrGrd_Varakozok.BackColor = System.Drawing.Color.Transparent
        Me.UsrGrd_Varakozok.Location = New System.Drawing.Point(12, 118)
        Me.UsrGrd_Varakozok.Name = "UsrGrd_Varakozok"
        Me.UsrGrd_Varakozok.Size = New System.Drawing.Size(1210, 608)
        Me.UsrGrd_Varakozok.TabIndex = 9
        Me.UsrGrd_Varakozok.TorlesMegengedett = False
        '
        'frm_uh_VarakozoUgyfelekBehivasa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1234, 818)
        Me.Controls.Add(Me.pnl_BekertSorszam)
        Me.Controls.Add(Me.UsrGrd_Varakozok)
        Me.Controls.Add(Me.grpSzures)
        Me.Controls.Add(Me.cmd_Beker)
        Me.Name = "frm_uh_VarakozoUgyfelekBehivasa"
        Me.Text = "frm_uh_VarakozoUgyfelekBehivasa"
        Me.grpSzures.ResumeLayout(False)
        Me.grpSzures.PerformLayout()
        CType(Me.pct_Close, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_BekertSorszam.ResumeLayout(False)
        Me.pnl_BekertSorszam.PerformLayout()
        CType(Me.pct_Atiranyit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents grpSzures As GroupBox
    Friend WithEvents Label3 As Label
    Friend WithEvents cmb_Szolgaltatas As ComboBox
    Friend WithEvents cmd_Beker As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents Label2 As Label
    Friend WithEvents cmb_Ugyfelablak As ComboBox
    Friend WithEvents tmr_VarakozokFeltoltese As Timer
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents UsrGrd_Varakozok As usr_datagridview
    Friend WithEvents pnl_BekertSorszam As Panel
    Friend WithEvents pct_Close As PictureBox
    Friend WithEvents lbl_BekertSorszam As Label
    Friend WithEvents lbl_SorszamKeresIdopontja As Label
    Friend WithEvents lbl_BekertSzolgaltatas As Label
    Friend WithEvents lnk_PultjegyezzeMeg As LinkLabel
    Friend WithEvents pct_Atiranyit As PictureBox
End Class
