<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_x_RichTextEditor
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
        Label3 = New Label()
        cmd_Megsem = New Button()
        cmd_Rendben = New Button()
        Usr_RichTextBox1 = New usr_RichTextBox()
        txt_Info = New TextBox()
        SuspendLayout()
        ' 
        ' Label3
        ' 
        Label3.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Label3.Font = New Font("Microsoft Sans Serif", 6F, FontStyle.Bold, GraphicsUnit.Point, CByte(238))
        Label3.ForeColor = Color.Green
        Label3.Location = New Point(525, 449)
        Label3.Name = "Label3"
        Label3.Size = New Size(128, 16)
        Label3.TabIndex = 41
        Label3.Text = "ESC"
        Label3.TextAlign = ContentAlignment.MiddleCenter
        ' 
        ' cmd_Megsem
        ' 
        cmd_Megsem.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        cmd_Megsem.DialogResult = DialogResult.Cancel
        cmd_Megsem.Location = New Point(525, 401)
        cmd_Megsem.Name = "cmd_Megsem"
        cmd_Megsem.Size = New Size(129, 48)
        cmd_Megsem.TabIndex = 38
        cmd_Megsem.Text = "Mégsem"
        cmd_Megsem.UseVisualStyleBackColor = True
        ' 
        ' cmd_Rendben
        ' 
        cmd_Rendben.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        cmd_Rendben.Location = New Point(661, 401)
        cmd_Rendben.Name = "cmd_Rendben"
        cmd_Rendben.Size = New Size(129, 48)
        cmd_Rendben.TabIndex = 39
        cmd_Rendben.Text = "Mentés"
        cmd_Rendben.UseVisualStyleBackColor = True
        ' 
        ' Usr_RichTextBox1
        ' 
        Usr_RichTextBox1.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        Usr_RichTextBox1.BackColor = SystemColors.Window
        Usr_RichTextBox1.Location = New Point(8, 12)
        Usr_RichTextBox1.Name = "Usr_RichTextBox1"
        Usr_RichTextBox1.Size = New Size(781, 358)
        Usr_RichTextBox1.TabIndex = 1
        ' 
        ' txt_Info
        ' 
        txt_Info.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        txt_Info.BorderStyle = BorderStyle.None
        txt_Info.Location = New Point(8, 376)
        txt_Info.Name = "txt_Info"
        txt_Info.ReadOnly = True
        txt_Info.Size = New Size(780, 13)
        txt_Info.TabIndex = 42
        ' 
        ' frm_x_RichTextEditor
        ' 
        AutoScaleMode = AutoScaleMode.None
        CancelButton = cmd_Megsem
        ClientSize = New Size(800, 475)
        Controls.Add(txt_Info)
        Controls.Add(Label3)
        Controls.Add(cmd_Megsem)
        Controls.Add(cmd_Rendben)
        Controls.Add(Usr_RichTextBox1)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        Name = "frm_x_RichTextEditor"
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        Text = "frm_x_RichTextEditor"
        ResumeLayout(False)
        PerformLayout()
    End Sub
    Friend WithEvents Usr_RichTextBox1 As usr_RichTextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents cmd_Rendben As Button
    Friend WithEvents txt_Info As TextBox
End Class
