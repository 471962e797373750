<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_x_CsatoltFileok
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_x_CsatoltFileok))
    Me.cmd_Megtekintes = New System.Windows.Forms.Button()
    Me.cmd_Mentes = New System.Windows.Forms.Button()
    Me.Label4 = New System.Windows.Forms.Label()
    Me.cmd_Megsem = New System.Windows.Forms.Button()
    Me.cmd_Csatolas = New System.Windows.Forms.Button()
    Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
    Me.cmd_Torles = New System.Windows.Forms.Button()
    Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
    Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
    Me.ListView1 = New System.Windows.Forms.ListView()
    Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
    CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'cmd_Megtekintes
    '
    Me.cmd_Megtekintes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.cmd_Megtekintes.Image = CType(resources.GetObject("cmd_Megtekintes.Image"), System.Drawing.Image)
    Me.cmd_Megtekintes.ImageAlign = System.Drawing.ContentAlignment.TopCenter
    Me.cmd_Megtekintes.Location = New System.Drawing.Point(608, 288)
    Me.cmd_Megtekintes.Name = "cmd_Megtekintes"
    Me.cmd_Megtekintes.Size = New System.Drawing.Size(96, 64)
    Me.cmd_Megtekintes.TabIndex = 42
    Me.cmd_Megtekintes.Tag = "Label4"
    Me.cmd_Megtekintes.Text = "Megtekint"
    Me.cmd_Megtekintes.TextAlign = System.Drawing.ContentAlignment.BottomCenter
    Me.ToolTip1.SetToolTip(Me.cmd_Megtekintes, "Fájl megtekintése alapértelmezett programmal.")
    Me.cmd_Megtekintes.UseVisualStyleBackColor = True
    '
    'cmd_Mentes
    '
    Me.cmd_Mentes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.cmd_Mentes.Image = CType(resources.GetObject("cmd_Mentes.Image"), System.Drawing.Image)
    Me.cmd_Mentes.ImageAlign = System.Drawing.ContentAlignment.TopCenter
    Me.cmd_Mentes.Location = New System.Drawing.Point(504, 288)
    Me.cmd_Mentes.Name = "cmd_Mentes"
    Me.cmd_Mentes.Size = New System.Drawing.Size(96, 64)
    Me.cmd_Mentes.TabIndex = 41
    Me.cmd_Mentes.Tag = "Label4"
    Me.cmd_Mentes.Text = "Mentés fájlba"
    Me.cmd_Mentes.TextAlign = System.Drawing.ContentAlignment.BottomCenter
    Me.ToolTip1.SetToolTip(Me.cmd_Mentes, "Kijelölt fájlok mentése fájlba.")
    Me.cmd_Mentes.UseVisualStyleBackColor = True
    '
    'Label4
    '
    Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.Label4.ForeColor = System.Drawing.Color.Green
    Me.Label4.Location = New System.Drawing.Point(8, 352)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(96, 16)
    Me.Label4.TabIndex = 40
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
    Me.cmd_Megsem.Location = New System.Drawing.Point(8, 288)
    Me.cmd_Megsem.Name = "cmd_Megsem"
    Me.cmd_Megsem.Size = New System.Drawing.Size(96, 64)
    Me.cmd_Megsem.TabIndex = 39
    Me.cmd_Megsem.Tag = "Label4"
    Me.cmd_Megsem.Text = "Bezár"
    Me.cmd_Megsem.TextAlign = System.Drawing.ContentAlignment.BottomCenter
    Me.cmd_Megsem.UseVisualStyleBackColor = True
    '
    'cmd_Csatolas
    '
    Me.cmd_Csatolas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.cmd_Csatolas.Image = CType(resources.GetObject("cmd_Csatolas.Image"), System.Drawing.Image)
    Me.cmd_Csatolas.ImageAlign = System.Drawing.ContentAlignment.TopCenter
    Me.cmd_Csatolas.Location = New System.Drawing.Point(400, 288)
    Me.cmd_Csatolas.Name = "cmd_Csatolas"
    Me.cmd_Csatolas.Size = New System.Drawing.Size(96, 64)
    Me.cmd_Csatolas.TabIndex = 43
    Me.cmd_Csatolas.Text = "Csatolás"
    Me.cmd_Csatolas.TextAlign = System.Drawing.ContentAlignment.BottomCenter
    Me.ToolTip1.SetToolTip(Me.cmd_Csatolas, "Új fájlok csatolása.")
    Me.cmd_Csatolas.UseVisualStyleBackColor = True
    '
    'cmd_Torles
    '
    Me.cmd_Torles.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.cmd_Torles.Image = CType(resources.GetObject("cmd_Torles.Image"), System.Drawing.Image)
    Me.cmd_Torles.ImageAlign = System.Drawing.ContentAlignment.TopCenter
    Me.cmd_Torles.Location = New System.Drawing.Point(296, 288)
    Me.cmd_Torles.Name = "cmd_Torles"
    Me.cmd_Torles.Size = New System.Drawing.Size(96, 64)
    Me.cmd_Torles.TabIndex = 44
    Me.cmd_Torles.Text = "Törlés"
    Me.cmd_Torles.TextAlign = System.Drawing.ContentAlignment.BottomCenter
    Me.ToolTip1.SetToolTip(Me.cmd_Torles, "Kijelölt fájlok végleges törlése.")
    Me.cmd_Torles.UseVisualStyleBackColor = True
    '
    'ImageList1
    '
    Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
    Me.ImageList1.ImageSize = New System.Drawing.Size(32, 32)
    Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
    '
    'tmr_Load
    '
    Me.tmr_Load.Interval = 10
    '
    'ListView1
    '
    Me.ListView1.HideSelection = False
    Me.ListView1.LargeImageList = Me.ImageList1
    Me.ListView1.Location = New System.Drawing.Point(8, 8)
    Me.ListView1.Name = "ListView1"
    Me.ListView1.Size = New System.Drawing.Size(696, 272)
    Me.ListView1.TabIndex = 45
    Me.ListView1.UseCompatibleStateImageBehavior = False
    '
    'ErrorProvider1
    '
    Me.ErrorProvider1.ContainerControl = Me
    '
    'frm_x_CsatoltFileok
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(712, 375)
    Me.Controls.Add(Me.ListView1)
    Me.Controls.Add(Me.cmd_Torles)
    Me.Controls.Add(Me.cmd_Csatolas)
    Me.Controls.Add(Me.cmd_Megtekintes)
    Me.Controls.Add(Me.cmd_Mentes)
    Me.Controls.Add(Me.Label4)
    Me.Controls.Add(Me.cmd_Megsem)
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Name = "frm_x_CsatoltFileok"
    Me.Text = "frm_x_CsatoltFileok"
    CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

End Sub

    Friend WithEvents cmd_Megtekintes As Button
    Friend WithEvents cmd_Mentes As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents cmd_Csatolas As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents cmd_Torles As Button
    Friend WithEvents ImageList1 As ImageList
    Friend WithEvents tmr_Load As Timer
    Friend WithEvents ListView1 As ListView
    Friend WithEvents ErrorProvider1 As ErrorProvider
End Class
