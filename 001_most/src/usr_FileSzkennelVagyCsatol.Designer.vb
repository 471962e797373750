<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usr_FileSzkennelVagyCsatol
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
        Me.lst_Fileok = New System.Windows.Forms.ListBox()
        Me.cmd_Csatolas = New System.Windows.Forms.Button()
        Me.cmd_Szkenneles = New System.Windows.Forms.Button()
        Me.cmd_Eltavolitas = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'lst_Fileok
        '
        Me.lst_Fileok.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lst_Fileok.FormattingEnabled = True
        Me.lst_Fileok.HorizontalScrollbar = True
        Me.lst_Fileok.IntegralHeight = False
        Me.lst_Fileok.Location = New System.Drawing.Point(0, 0)
        Me.lst_Fileok.Name = "lst_Fileok"
        Me.lst_Fileok.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lst_Fileok.Size = New System.Drawing.Size(440, 164)
        Me.lst_Fileok.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.lst_Fileok, "Csatolandó fájlok.")
        '
        'cmd_Csatolas
        '
        Me.cmd_Csatolas.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Csatolas.Location = New System.Drawing.Point(448, 0)
        Me.cmd_Csatolas.Name = "cmd_Csatolas"
        Me.cmd_Csatolas.Size = New System.Drawing.Size(128, 32)
        Me.cmd_Csatolas.TabIndex = 1
        Me.cmd_Csatolas.Text = "Fájl csatolása..."
        Me.cmd_Csatolas.UseVisualStyleBackColor = True
        '
        'cmd_Szkenneles
        '
        Me.cmd_Szkenneles.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Szkenneles.Location = New System.Drawing.Point(448, 40)
        Me.cmd_Szkenneles.Name = "cmd_Szkenneles"
        Me.cmd_Szkenneles.Size = New System.Drawing.Size(128, 32)
        Me.cmd_Szkenneles.TabIndex = 2
        Me.cmd_Szkenneles.Text = "Szkennelés..."
        Me.cmd_Szkenneles.UseVisualStyleBackColor = True
        '
        'cmd_Eltavolitas
        '
        Me.cmd_Eltavolitas.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Eltavolitas.Location = New System.Drawing.Point(448, 80)
        Me.cmd_Eltavolitas.Name = "cmd_Eltavolitas"
        Me.cmd_Eltavolitas.Size = New System.Drawing.Size(128, 32)
        Me.cmd_Eltavolitas.TabIndex = 3
        Me.cmd_Eltavolitas.Text = "Eltávolítás"
        Me.ToolTip1.SetToolTip(Me.cmd_Eltavolitas, "A kijelölt fájlok eltávolítása a listából.")
        Me.cmd_Eltavolitas.UseVisualStyleBackColor = True
        '
        'usr_FileSzkennelVagyCsatol
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cmd_Eltavolitas)
        Me.Controls.Add(Me.cmd_Szkenneles)
        Me.Controls.Add(Me.cmd_Csatolas)
        Me.Controls.Add(Me.lst_Fileok)
        Me.Name = "usr_FileSzkennelVagyCsatol"
        Me.Size = New System.Drawing.Size(576, 164)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lst_Fileok As ListBox
    Friend WithEvents cmd_Csatolas As Button
    Friend WithEvents cmd_Szkenneles As Button
    Friend WithEvents cmd_Eltavolitas As Button
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents ToolTip1 As ToolTip
End Class
