<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_crm_AktualisIntezo_AlfolyamatLista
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
        Me.Usr_datagridview1 = New most.usr_datagridview()
        Me.SuspendLayout()
        '
        'Usr_datagridview1
        '
        Me.Usr_datagridview1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Usr_datagridview1.BackColor = System.Drawing.Color.Transparent
        Me.Usr_datagridview1.Location = New System.Drawing.Point(8, 104)
        Me.Usr_datagridview1.Name = "Usr_datagridview1"
        Me.Usr_datagridview1.Size = New System.Drawing.Size(816, 248)
        Me.Usr_datagridview1.TabIndex = 0
        Me.Usr_datagridview1.TorlesMegengedett = False
        '
        'frm_crm_AktualisIntezo_AlfolyamatLista
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(830, 442)
        Me.Controls.Add(Me.Usr_datagridview1)
        Me.Name = "frm_crm_AktualisIntezo_AlfolyamatLista"
        Me.Text = "frm_crm_AktualisIntezo_AlfolyamatLista"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Usr_datagridview1 As most.usr_datagridview
End Class
