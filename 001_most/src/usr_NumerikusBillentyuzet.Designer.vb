<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class usr_NumerikusBillentyuzet
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        cmd_12 = New Button()
        cmd_11 = New Button()
        cmd_10 = New Button()
        cmd_09 = New Button()
        cmd_08 = New Button()
        cmd_07 = New Button()
        cmd_06 = New Button()
        cmd_05 = New Button()
        cmd_04 = New Button()
        cmd_03 = New Button()
        cmd_02 = New Button()
        cmd_01 = New Button()
        SuspendLayout()
        ' 
        ' cmd_12
        ' 
        cmd_12.Font = New Font("Consolas", 14.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(238))
        cmd_12.Location = New Point(152, 200)
        cmd_12.Name = "cmd_12"
        cmd_12.Size = New Size(64, 56)
        cmd_12.TabIndex = 11
        cmd_12.Text = "<<"
        cmd_12.UseVisualStyleBackColor = True
        ' 
        ' cmd_11
        ' 
        cmd_11.Font = New Font("Consolas", 14.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(238))
        cmd_11.Location = New Point(80, 200)
        cmd_11.Name = "cmd_11"
        cmd_11.Size = New Size(64, 56)
        cmd_11.TabIndex = 10
        cmd_11.Text = ","
        cmd_11.UseVisualStyleBackColor = True
        ' 
        ' cmd_10
        ' 
        cmd_10.Font = New Font("Consolas", 14.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(238))
        cmd_10.Location = New Point(8, 200)
        cmd_10.Name = "cmd_10"
        cmd_10.Size = New Size(64, 56)
        cmd_10.TabIndex = 9
        cmd_10.Text = "0"
        cmd_10.UseVisualStyleBackColor = True
        ' 
        ' cmd_09
        ' 
        cmd_09.Font = New Font("Consolas", 14.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(238))
        cmd_09.Location = New Point(152, 136)
        cmd_09.Name = "cmd_09"
        cmd_09.Size = New Size(64, 56)
        cmd_09.TabIndex = 8
        cmd_09.Text = "3"
        cmd_09.UseVisualStyleBackColor = True
        ' 
        ' cmd_08
        ' 
        cmd_08.Font = New Font("Consolas", 14.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(238))
        cmd_08.Location = New Point(80, 136)
        cmd_08.Name = "cmd_08"
        cmd_08.Size = New Size(64, 56)
        cmd_08.TabIndex = 7
        cmd_08.Text = "2"
        cmd_08.UseVisualStyleBackColor = True
        ' 
        ' cmd_07
        ' 
        cmd_07.Font = New Font("Consolas", 14.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(238))
        cmd_07.Location = New Point(8, 136)
        cmd_07.Name = "cmd_07"
        cmd_07.Size = New Size(64, 56)
        cmd_07.TabIndex = 6
        cmd_07.Text = "1"
        cmd_07.UseVisualStyleBackColor = True
        ' 
        ' cmd_06
        ' 
        cmd_06.Font = New Font("Consolas", 14.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(238))
        cmd_06.Location = New Point(152, 72)
        cmd_06.Name = "cmd_06"
        cmd_06.Size = New Size(64, 56)
        cmd_06.TabIndex = 5
        cmd_06.Text = "6"
        cmd_06.UseVisualStyleBackColor = True
        ' 
        ' cmd_05
        ' 
        cmd_05.Font = New Font("Consolas", 14.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(238))
        cmd_05.Location = New Point(80, 72)
        cmd_05.Name = "cmd_05"
        cmd_05.Size = New Size(64, 56)
        cmd_05.TabIndex = 4
        cmd_05.Text = "5"
        cmd_05.UseVisualStyleBackColor = True
        ' 
        ' cmd_04
        ' 
        cmd_04.Font = New Font("Consolas", 14.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(238))
        cmd_04.Location = New Point(8, 72)
        cmd_04.Name = "cmd_04"
        cmd_04.Size = New Size(64, 56)
        cmd_04.TabIndex = 3
        cmd_04.Text = "4"
        cmd_04.UseVisualStyleBackColor = True
        ' 
        ' cmd_03
        ' 
        cmd_03.Font = New Font("Consolas", 14.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(238))
        cmd_03.Location = New Point(152, 8)
        cmd_03.Name = "cmd_03"
        cmd_03.Size = New Size(64, 56)
        cmd_03.TabIndex = 2
        cmd_03.Text = "9"
        cmd_03.UseVisualStyleBackColor = True
        ' 
        ' cmd_02
        ' 
        cmd_02.Font = New Font("Consolas", 14.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(238))
        cmd_02.Location = New Point(80, 8)
        cmd_02.Name = "cmd_02"
        cmd_02.Size = New Size(64, 56)
        cmd_02.TabIndex = 1
        cmd_02.Text = "8"
        cmd_02.UseVisualStyleBackColor = True
        ' 
        ' cmd_01
        ' 
        cmd_01.Font = New Font("Consolas", 14.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(238))
        cmd_01.Location = New Point(8, 8)
        cmd_01.Name = "cmd_01"
        cmd_01.Size = New Size(64, 56)
        cmd_01.TabIndex = 0
        cmd_01.Text = "7"
        cmd_01.UseVisualStyleBackColor = True
        ' 
        ' usr_NumerikusBillentyuzet
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        Controls.Add(cmd_12)
        Controls.Add(cmd_11)
        Controls.Add(cmd_01)
        Controls.Add(cmd_10)
        Controls.Add(cmd_02)
        Controls.Add(cmd_09)
        Controls.Add(cmd_03)
        Controls.Add(cmd_08)
        Controls.Add(cmd_04)
        Controls.Add(cmd_07)
        Controls.Add(cmd_05)
        Controls.Add(cmd_06)
        Name = "usr_NumerikusBillentyuzet"
        Size = New Size(736, 289)
        ResumeLayout(False)
    End Sub

    Friend WithEvents cmd_12 As Button
    Friend WithEvents cmd_11 As Button
    Friend WithEvents cmd_10 As Button
    Friend WithEvents cmd_09 As Button
    Friend WithEvents cmd_08 As Button
    Friend WithEvents cmd_07 As Button
    Friend WithEvents cmd_06 As Button
    Friend WithEvents cmd_05 As Button
    Friend WithEvents cmd_04 As Button
    Friend WithEvents cmd_03 As Button
    Friend WithEvents cmd_02 As Button
    Friend WithEvents cmd_01 As Button

End Class
