<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Telefon_HivasAdatlap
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
        Me.lbl_HivasIranya = New System.Windows.Forms.Label()
        Me.lbl_Idotartam = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_Hivotelefonszama = New System.Windows.Forms.TextBox()
        Me.usrcmb_Ugyfel = New most.usr_ComboKeresovel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_Hivaskod = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_SzovegesJegyzet = New System.Windows.Forms.TextBox()
        Me.cmd_Nemit = New System.Windows.Forms.Button()
        Me.cmd_Atkapcsol = New System.Windows.Forms.Button()
        Me.cmd_Elutasit = New System.Windows.Forms.Button()
        Me.cmd_Rogzit = New System.Windows.Forms.Button()
        Me.lbl_Allapot = New System.Windows.Forms.Label()
        Me.tmr_Idotartam = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'lbl_HivasIranya
        '
        Me.lbl_HivasIranya.Location = New System.Drawing.Point(12, 10)
        Me.lbl_HivasIranya.Name = "lbl_HivasIranya"
        Me.lbl_HivasIranya.Size = New System.Drawing.Size(300, 16)
        Me.lbl_HivasIranya.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_HivasIranya.Text = ""
        '
        'lbl_Idotartam
        '
        Me.lbl_Idotartam.Location = New System.Drawing.Point(340, 10)
        Me.lbl_Idotartam.Name = "lbl_Idotartam"
        Me.lbl_Idotartam.Size = New System.Drawing.Size(116, 16)
        Me.lbl_Idotartam.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Idotartam.Text = "00:00:00"
        Me.lbl_Idotartam.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 13)
        Me.Label1.AutoSize = True
        Me.Label1.Text = "Telefonszám:"
        '
        'txt_Hivotelefonszama
        '
        Me.txt_Hivotelefonszama.Location = New System.Drawing.Point(12, 52)
        Me.txt_Hivotelefonszama.Name = "txt_Hivotelefonszama"
        Me.txt_Hivotelefonszama.Size = New System.Drawing.Size(444, 20)
        Me.txt_Hivotelefonszama.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txt_Hivotelefonszama.ReadOnly = True
        Me.txt_Hivotelefonszama.TabStop = False
        '
        'usrcmb_Ugyfel
        '
        Me.usrcmb_Ugyfel.Location = New System.Drawing.Point(12, 80)
        Me.usrcmb_Ugyfel.Name = "usrcmb_Ugyfel"
        Me.usrcmb_Ugyfel.Size = New System.Drawing.Size(444, 44)
        Me.usrcmb_Ugyfel.Caption = "Ügyfél:"
        Me.usrcmb_Ugyfel.FelvitelMegengedett = False
        Me.usrcmb_Ugyfel.Kotelezo = False
        Me.usrcmb_Ugyfel.ModositasMegengedett = False
        Me.usrcmb_Ugyfel.SelectedValue = 0
        Me.usrcmb_Ugyfel.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 132)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 13)
        Me.Label2.AutoSize = True
        Me.Label2.Text = "Híváskód:"
        '
        'txt_Hivaskod
        '
        Me.txt_Hivaskod.Location = New System.Drawing.Point(12, 148)
        Me.txt_Hivaskod.Name = "txt_Hivaskod"
        Me.txt_Hivaskod.Size = New System.Drawing.Size(200, 20)
        Me.txt_Hivaskod.MaxLength = 255
        Me.txt_Hivaskod.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txt_Hivaskod, "Rövid kód a hívás témájához (pl. rendelés, reklamáció), a hívásnaplóban erre is lehet szűrni.")
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 176)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 13)
        Me.Label3.AutoSize = True
        Me.Label3.Text = "Szöveges jegyzet:"
        '
        'txt_SzovegesJegyzet
        '
        Me.txt_SzovegesJegyzet.Location = New System.Drawing.Point(12, 192)
        Me.txt_SzovegesJegyzet.Name = "txt_SzovegesJegyzet"
        Me.txt_SzovegesJegyzet.Size = New System.Drawing.Size(444, 112)
        Me.txt_SzovegesJegyzet.Multiline = True
        Me.txt_SzovegesJegyzet.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_SzovegesJegyzet.TabIndex = 2
        '
        'cmd_Nemit
        '
        Me.cmd_Nemit.Location = New System.Drawing.Point(12, 316)
        Me.cmd_Nemit.Name = "cmd_Nemit"
        Me.cmd_Nemit.Size = New System.Drawing.Size(106, 40)
        Me.cmd_Nemit.Enabled = False
        Me.cmd_Nemit.TabIndex = 3
        Me.cmd_Nemit.Text = "Némítás"
        Me.ToolTip1.SetToolTip(Me.cmd_Nemit, "A mikrofon némítása, újbóli kattintásra visszakapcsolása.")
        Me.cmd_Nemit.UseVisualStyleBackColor = True
        '
        'cmd_Atkapcsol
        '
        Me.cmd_Atkapcsol.Location = New System.Drawing.Point(124, 316)
        Me.cmd_Atkapcsol.Name = "cmd_Atkapcsol"
        Me.cmd_Atkapcsol.Size = New System.Drawing.Size(106, 40)
        Me.cmd_Atkapcsol.Enabled = False
        Me.cmd_Atkapcsol.TabIndex = 4
        Me.cmd_Atkapcsol.Text = "Átkapcsolás"
        Me.ToolTip1.SetToolTip(Me.cmd_Atkapcsol, "A hívás átkapcsolása egy elérhető munkatársra.")
        Me.cmd_Atkapcsol.UseVisualStyleBackColor = True
        '
        'cmd_Elutasit
        '
        Me.cmd_Elutasit.Location = New System.Drawing.Point(236, 316)
        Me.cmd_Elutasit.Name = "cmd_Elutasit"
        Me.cmd_Elutasit.Size = New System.Drawing.Size(106, 40)
        Me.cmd_Elutasit.BackColor = System.Drawing.Color.LightCoral
        Me.cmd_Elutasit.TabIndex = 5
        Me.cmd_Elutasit.Text = "Bontás"
        Me.cmd_Elutasit.UseVisualStyleBackColor = False
        '
        'cmd_Rogzit
        '
        Me.cmd_Rogzit.Location = New System.Drawing.Point(348, 316)
        Me.cmd_Rogzit.Name = "cmd_Rogzit"
        Me.cmd_Rogzit.Size = New System.Drawing.Size(108, 40)
        Me.cmd_Rogzit.Enabled = False
        Me.cmd_Rogzit.TabIndex = 6
        Me.cmd_Rogzit.Text = "Rögzít"
        Me.ToolTip1.SetToolTip(Me.cmd_Rogzit, "A hívás és a jegyzet rögzítése a hívásnaplóba, majd az adatlap bezárása.")
        Me.cmd_Rogzit.UseVisualStyleBackColor = True
        '
        'lbl_Allapot
        '
        Me.lbl_Allapot.Location = New System.Drawing.Point(12, 368)
        Me.lbl_Allapot.Name = "lbl_Allapot"
        Me.lbl_Allapot.Size = New System.Drawing.Size(444, 40)
        Me.lbl_Allapot.ForeColor = System.Drawing.Color.DimGray
        Me.lbl_Allapot.Text = ""
        '
        'tmr_Idotartam
        '
        Me.tmr_Idotartam.Interval = 1000
        '
        'frm_Telefon_HivasAdatlap
        '
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.TopMost = True
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(470, 420)
        Me.Controls.Add(Me.lbl_Allapot)
        Me.Controls.Add(Me.cmd_Rogzit)
        Me.Controls.Add(Me.cmd_Elutasit)
        Me.Controls.Add(Me.cmd_Atkapcsol)
        Me.Controls.Add(Me.cmd_Nemit)
        Me.Controls.Add(Me.txt_SzovegesJegyzet)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txt_Hivaskod)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.usrcmb_Ugyfel)
        Me.Controls.Add(Me.txt_Hivotelefonszama)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lbl_Idotartam)
        Me.Controls.Add(Me.lbl_HivasIranya)
        Me.Name = "frm_Telefon_HivasAdatlap"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Hívásadatlap"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lbl_HivasIranya As Label
    Friend WithEvents lbl_Idotartam As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents txt_Hivotelefonszama As TextBox
    Friend WithEvents usrcmb_Ugyfel As usr_ComboKeresovel
    Friend WithEvents Label2 As Label
    Friend WithEvents txt_Hivaskod As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents txt_SzovegesJegyzet As TextBox
    Friend WithEvents cmd_Nemit As Button
    Friend WithEvents cmd_Atkapcsol As Button
    Friend WithEvents cmd_Elutasit As Button
    Friend WithEvents cmd_Rogzit As Button
    Friend WithEvents lbl_Allapot As Label
    Friend WithEvents tmr_Idotartam As Timer
    Friend WithEvents ToolTip1 As ToolTip
End Class
