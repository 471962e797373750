<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_x_NavOnlineSzamlaEgySzamlaLekerEsMutat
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_x_NavOnlineSzamlaEgySzamlaLekerEsMutat))
        Me.Usr_NavOnlineSzamlaXmlNezo1 = New most.usr_NavOnlineSzamlaXmlNezo()
        Me.SuspendLayout()
        '
        'Usr_NavOnlineSzamlaXmlNezo1
        '
        Me.Usr_NavOnlineSzamlaXmlNezo1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Usr_NavOnlineSzamlaXmlNezo1.Location = New System.Drawing.Point(0, 0)
        Me.Usr_NavOnlineSzamlaXmlNezo1.Name = "Usr_NavOnlineSzamlaXmlNezo1"
        Me.Usr_NavOnlineSzamlaXmlNezo1.Size = New System.Drawing.Size(901, 619)
        Me.Usr_NavOnlineSzamlaXmlNezo1.TabIndex = 0
        '
        'frm_x_NavOnlineSzamlaEgySzamlaLekerEsMutat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(901, 619)
        Me.Controls.Add(Me.Usr_NavOnlineSzamlaXmlNezo1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_x_NavOnlineSzamlaEgySzamlaLekerEsMutat"
        Me.Text = "frm_x_NavOnlineSzamlaEgySzamlaLekerEsMutat"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Usr_NavOnlineSzamlaXmlNezo1 As usr_NavOnlineSzamlaXmlNezo
End Class
