<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usr_ArfolyamBeviteliMezo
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
        Me.lbl_Arfolyam = New System.Windows.Forms.Label()
        Me.nud_Arfolyam = New System.Windows.Forms.NumericUpDown()
        Me.cmd_Lekerdezes = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.nud_Arfolyam, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_Arfolyam
        '
        Me.lbl_Arfolyam.AutoSize = True
        Me.lbl_Arfolyam.Location = New System.Drawing.Point(0, 0)
        Me.lbl_Arfolyam.Name = "lbl_Arfolyam"
        Me.lbl_Arfolyam.Size = New System.Drawing.Size(50, 13)
        Me.lbl_Arfolyam.TabIndex = 0
        Me.lbl_Arfolyam.Text = "Árfolyam:"
        '
        'nud_Arfolyam
        '
        Me.nud_Arfolyam.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nud_Arfolyam.DecimalPlaces = 4
        Me.nud_Arfolyam.Location = New System.Drawing.Point(0, 16)
        Me.nud_Arfolyam.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nud_Arfolyam.Name = "nud_Arfolyam"
        Me.nud_Arfolyam.Size = New System.Drawing.Size(112, 20)
        Me.nud_Arfolyam.TabIndex = 1
        Me.nud_Arfolyam.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nud_Arfolyam.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'cmd_Lekerdezes
        '
        Me.cmd_Lekerdezes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Lekerdezes.Location = New System.Drawing.Point(116, 15)
        Me.cmd_Lekerdezes.Name = "cmd_Lekerdezes"
        Me.cmd_Lekerdezes.Size = New System.Drawing.Size(24, 22)
        Me.cmd_Lekerdezes.TabIndex = 2
        Me.cmd_Lekerdezes.TabStop = False
        Me.cmd_Lekerdezes.Text = "..."
        Me.ToolTip1.SetToolTip(Me.cmd_Lekerdezes, "Árfolyam lekérdezése, megadása.")
        Me.cmd_Lekerdezes.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'usr_ArfolyamBeviteliMezo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cmd_Lekerdezes)
        Me.Controls.Add(Me.nud_Arfolyam)
        Me.Controls.Add(Me.lbl_Arfolyam)
        Me.Name = "usr_ArfolyamBeviteliMezo"
        Me.Size = New System.Drawing.Size(144, 40)
        CType(Me.nud_Arfolyam, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_Arfolyam As Label
    Friend WithEvents nud_Arfolyam As NumericUpDown
    Friend WithEvents cmd_Lekerdezes As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents ErrorProvider1 As ErrorProvider
End Class
