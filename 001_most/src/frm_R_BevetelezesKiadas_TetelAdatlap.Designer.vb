<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_R_BevetelezesKiadas_TetelAdatlap
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Usr_ComboKeresovel1 = New most.usr_ComboKeresovel()
        Me.cmb_tetelEsSzolgaltatasCsoport = New System.Windows.Forms.ComboBox()
        Me.lbl_TetelEsSzolgaltatasCsoport = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmb_tetelEsSzolgaltatasCsoport)
        Me.GroupBox1.Controls.Add(Me.lbl_TetelEsSzolgaltatasCsoport)
        Me.GroupBox1.Controls.Add(Me.Usr_ComboKeresovel1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(776, 236)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Adatok"
        '
        'Usr_ComboKeresovel1
        '
        Me.Usr_ComboKeresovel1.Caption = "Kiválaszt:"
        Me.Usr_ComboKeresovel1.FelvitelMegengedett = False
        Me.Usr_ComboKeresovel1.Kotelezo = False
        Me.Usr_ComboKeresovel1.Location = New System.Drawing.Point(19, 78)
        Me.Usr_ComboKeresovel1.ModositasMegengedett = False
        Me.Usr_ComboKeresovel1.Name = "Usr_ComboKeresovel1"
        Me.Usr_ComboKeresovel1.SelectedValue = 0
        Me.Usr_ComboKeresovel1.Size = New System.Drawing.Size(736, 44)
        Me.Usr_ComboKeresovel1.TabIndex = 0
        '
        'cmb_tetelEsSzolgaltatasCsoport
        '
        Me.cmb_tetelEsSzolgaltatasCsoport.FormattingEnabled = True
        Me.cmb_tetelEsSzolgaltatasCsoport.Location = New System.Drawing.Point(19, 42)
        Me.cmb_tetelEsSzolgaltatasCsoport.Name = "cmb_tetelEsSzolgaltatasCsoport"
        Me.cmb_tetelEsSzolgaltatasCsoport.Size = New System.Drawing.Size(456, 21)
        Me.cmb_tetelEsSzolgaltatasCsoport.TabIndex = 25
        Me.cmb_tetelEsSzolgaltatasCsoport.UseWaitCursor = True
        '
        'lbl_TetelEsSzolgaltatasCsoport
        '
        Me.lbl_TetelEsSzolgaltatasCsoport.AutoSize = True
        Me.lbl_TetelEsSzolgaltatasCsoport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_TetelEsSzolgaltatasCsoport.Location = New System.Drawing.Point(19, 26)
        Me.lbl_TetelEsSzolgaltatasCsoport.Name = "lbl_TetelEsSzolgaltatasCsoport"
        Me.lbl_TetelEsSzolgaltatasCsoport.Size = New System.Drawing.Size(174, 13)
        Me.lbl_TetelEsSzolgaltatasCsoport.TabIndex = 26
        Me.lbl_TetelEsSzolgaltatasCsoport.Text = "Tétel és szolgáltatás csoport:"
        Me.lbl_TetelEsSzolgaltatasCsoport.UseWaitCursor = True
        '
        'frm_R_BevetelezesKiadas_TetelAdatlap
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frm_R_BevetelezesKiadas_TetelAdatlap"
        Me.Text = "frm_R_BevetelezesKiadas_TetelAdatlap"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Usr_ComboKeresovel1 As usr_ComboKeresovel
    Friend WithEvents cmb_tetelEsSzolgaltatasCsoport As ComboBox
    Friend WithEvents lbl_TetelEsSzolgaltatasCsoport As Label
End Class
