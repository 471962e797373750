<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_x_NavOnlineSzamlaStatuszAttekinto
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_x_NavOnlineSzamlaStatuszAttekinto))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.txt_UtoljaraFrissitve = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txt_InvoiceStatus = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_TransactionID = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_SzamlaSorszama = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmd_Bezar = New System.Windows.Forms.Button()
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.lbl_AdatokLekereseNavSzerverrol = New System.Windows.Forms.Label()
        Me.usr_BekuldottSzamlaAdat = New most.usr_TextMgjelenito()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.usr_BekuldeskorKapottValasz = New most.usr_TextMgjelenito()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.lnk_TechnikaiErvenytelenites = New System.Windows.Forms.LinkLabel()
        Me.Usr_Info_label1 = New most.usr_Info_label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.LinkLabel1)
        Me.GroupBox1.Controls.Add(Me.txt_UtoljaraFrissitve)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txt_InvoiceStatus)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txt_TransactionID)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txt_SzamlaSorszama)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(885, 104)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Számla alapadatok"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Location = New System.Drawing.Point(432, 64)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(296, 32)
        Me.LinkLabel1.TabIndex = 10
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Lehetséges értékek: ABORTED,DONE,PROCESSING,RECEIVED,SAVED."
        Me.ToolTip1.SetToolTip(Me.LinkLabel1, "Kattintással részletek...")
        '
        'txt_UtoljaraFrissitve
        '
        Me.txt_UtoljaraFrissitve.Location = New System.Drawing.Point(640, 40)
        Me.txt_UtoljaraFrissitve.Name = "txt_UtoljaraFrissitve"
        Me.txt_UtoljaraFrissitve.ReadOnly = True
        Me.txt_UtoljaraFrissitve.Size = New System.Drawing.Size(192, 20)
        Me.txt_UtoljaraFrissitve.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label6.Location = New System.Drawing.Point(640, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(105, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Utoljára frissítve:"
        '
        'txt_InvoiceStatus
        '
        Me.txt_InvoiceStatus.Location = New System.Drawing.Point(432, 40)
        Me.txt_InvoiceStatus.Name = "txt_InvoiceStatus"
        Me.txt_InvoiceStatus.ReadOnly = True
        Me.txt_InvoiceStatus.Size = New System.Drawing.Size(192, 20)
        Me.txt_InvoiceStatus.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.Location = New System.Drawing.Point(432, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(201, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "NAV Online Számla invoiceStatus:"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(224, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(192, 32)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "A befogadott adatszolgáltatás azonosítója."
        '
        'txt_TransactionID
        '
        Me.txt_TransactionID.Location = New System.Drawing.Point(224, 40)
        Me.txt_TransactionID.Name = "txt_TransactionID"
        Me.txt_TransactionID.ReadOnly = True
        Me.txt_TransactionID.Size = New System.Drawing.Size(192, 20)
        Me.txt_TransactionID.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(224, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(200, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "NAV Online Számla transactionID:"
        '
        'txt_SzamlaSorszama
        '
        Me.txt_SzamlaSorszama.Location = New System.Drawing.Point(16, 40)
        Me.txt_SzamlaSorszama.Name = "txt_SzamlaSorszama"
        Me.txt_SzamlaSorszama.ReadOnly = True
        Me.txt_SzamlaSorszama.Size = New System.Drawing.Size(192, 20)
        Me.txt_SzamlaSorszama.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(107, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Számla sorszáma:"
        '
        'cmd_Bezar
        '
        Me.cmd_Bezar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Bezar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Bezar.Image = CType(resources.GetObject("cmd_Bezar.Image"), System.Drawing.Image)
        Me.cmd_Bezar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Bezar.Location = New System.Drawing.Point(8, 554)
        Me.cmd_Bezar.Name = "cmd_Bezar"
        Me.cmd_Bezar.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Bezar.TabIndex = 19
        Me.cmd_Bezar.Tag = "Label4"
        Me.cmd_Bezar.Text = "Bezár"
        Me.cmd_Bezar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Bezar.UseVisualStyleBackColor = True
        Me.cmd_Bezar.UseWaitCursor = True
        '
        'tmr_Load
        '
        Me.tmr_Load.Interval = 10
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(8, 120)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(888, 424)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.lbl_AdatokLekereseNavSzerverrol)
        Me.TabPage1.Controls.Add(Me.usr_BekuldottSzamlaAdat)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(880, 398)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Beküldött XML adat"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'lbl_AdatokLekereseNavSzerverrol
        '
        Me.lbl_AdatokLekereseNavSzerverrol.BackColor = System.Drawing.SystemColors.Info
        Me.lbl_AdatokLekereseNavSzerverrol.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_AdatokLekereseNavSzerverrol.ForeColor = System.Drawing.SystemColors.InfoText
        Me.lbl_AdatokLekereseNavSzerverrol.Location = New System.Drawing.Point(292, 154)
        Me.lbl_AdatokLekereseNavSzerverrol.Name = "lbl_AdatokLekereseNavSzerverrol"
        Me.lbl_AdatokLekereseNavSzerverrol.Size = New System.Drawing.Size(336, 80)
        Me.lbl_AdatokLekereseNavSzerverrol.TabIndex = 20
        Me.lbl_AdatokLekereseNavSzerverrol.Text = "Adatok lekérésée NAV szerveréről folyamatban..."
        Me.lbl_AdatokLekereseNavSzerverrol.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl_AdatokLekereseNavSzerverrol.UseWaitCursor = True
        Me.lbl_AdatokLekereseNavSzerverrol.Visible = False
        '
        'usr_BekuldottSzamlaAdat
        '
        Me.usr_BekuldottSzamlaAdat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.usr_BekuldottSzamlaAdat.Location = New System.Drawing.Point(3, 3)
        Me.usr_BekuldottSzamlaAdat.Name = "usr_BekuldottSzamlaAdat"
        Me.usr_BekuldottSzamlaAdat.Size = New System.Drawing.Size(874, 392)
        Me.usr_BekuldottSzamlaAdat.TabIndex = 21
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.usr_BekuldeskorKapottValasz)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(880, 398)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "NAV válasza a beküldéssre"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'usr_BekuldeskorKapottValasz
        '
        Me.usr_BekuldeskorKapottValasz.Dock = System.Windows.Forms.DockStyle.Fill
        Me.usr_BekuldeskorKapottValasz.Location = New System.Drawing.Point(3, 3)
        Me.usr_BekuldeskorKapottValasz.Name = "usr_BekuldeskorKapottValasz"
        Me.usr_BekuldeskorKapottValasz.Size = New System.Drawing.Size(874, 392)
        Me.usr_BekuldeskorKapottValasz.TabIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.DataGridView1)
        Me.TabPage3.Controls.Add(Me.lnk_TechnikaiErvenytelenites)
        Me.TabPage3.Controls.Add(Me.Usr_Info_label1)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(880, 398)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Aktuális NAV státusz"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(3, 3)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.Size = New System.Drawing.Size(875, 348)
        Me.DataGridView1.TabIndex = 4
        '
        'lnk_TechnikaiErvenytelenites
        '
        Me.lnk_TechnikaiErvenytelenites.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnk_TechnikaiErvenytelenites.AutoSize = True
        Me.lnk_TechnikaiErvenytelenites.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lnk_TechnikaiErvenytelenites.LinkColor = System.Drawing.Color.Red
        Me.lnk_TechnikaiErvenytelenites.Location = New System.Drawing.Point(712, 368)
        Me.lnk_TechnikaiErvenytelenites.Name = "lnk_TechnikaiErvenytelenites"
        Me.lnk_TechnikaiErvenytelenites.Size = New System.Drawing.Size(155, 13)
        Me.lnk_TechnikaiErvenytelenites.TabIndex = 3
        Me.lnk_TechnikaiErvenytelenites.TabStop = True
        Me.lnk_TechnikaiErvenytelenites.Text = "Technikai érvénytelenítés"
        '
        'Usr_Info_label1
        '
        Me.Usr_Info_label1.Location = New System.Drawing.Point(0, 357)
        Me.Usr_Info_label1.Name = "Usr_Info_label1"
        Me.Usr_Info_label1.Size = New System.Drawing.Size(872, 35)
        Me.Usr_Info_label1.Szoveg = "A WARN (figyelmeztetés) és ERROR (hiba) nem számít hibának ha a message (üzenet) " &
    "oszlop üres."
        Me.Usr_Info_label1.TabIndex = 2
        '
        'frm_x_NavOnlineSzamlaStatuszAttekinto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Bezar
        Me.ClientSize = New System.Drawing.Size(902, 629)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmd_Bezar)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frm_x_NavOnlineSzamlaStatuszAttekinto"
        Me.ShowInTaskbar = False
        Me.Text = "frm_x_NavOnlineSzamlaStatuszAttekinto"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label3 As Label
    Friend WithEvents txt_TransactionID As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txt_SzamlaSorszama As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents cmd_Bezar As Button
    Friend WithEvents txt_InvoiceStatus As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents tmr_Load As Timer
    Friend WithEvents txt_UtoljaraFrissitve As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents lbl_AdatokLekereseNavSzerverrol As Label
    Friend WithEvents Usr_Info_label1 As usr_Info_label
    Friend WithEvents lnk_TechnikaiErvenytelenites As LinkLabel
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents usr_BekuldottSzamlaAdat As usr_TextMgjelenito
    Friend WithEvents usr_BekuldeskorKapottValasz As usr_TextMgjelenito
    Friend WithEvents LinkLabel1 As LinkLabel
End Class
