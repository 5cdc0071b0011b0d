<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_ConfigNEW_Repertoires
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.etq_WorkDir = New System.Windows.Forms.Label()
        Me.txt_Travail = New System.Windows.Forms.TextBox()
        Me.cmd_Travail = New System.Windows.Forms.Button()
        Me.etq_InitDir = New System.Windows.Forms.Label()
        Me.opt_Default = New System.Windows.Forms.RadioButton()
        Me.opt_Last = New System.Windows.Forms.RadioButton()
        Me.etq_Install = New System.Windows.Forms.Label()
        Me.txt_Install = New System.Windows.Forms.TextBox()
        Me.etq_Config = New System.Windows.Forms.Label()
        Me.txt_Config = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'etq_WorkDir
        '
        Me.etq_WorkDir.AutoSize = True
        Me.etq_WorkDir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.etq_WorkDir.ForeColor = System.Drawing.Color.DarkRed
        Me.etq_WorkDir.Location = New System.Drawing.Point(12, 12)
        Me.etq_WorkDir.Text = "etq_WorkDir"
        Me.etq_WorkDir.Name = "etq_WorkDir"
        Me.etq_WorkDir.TabIndex = 0
        '
        'txt_Travail
        '
        Me.txt_Travail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Travail.Location = New System.Drawing.Point(24, 33)
        Me.txt_Travail.Size = New System.Drawing.Size(430, 20)
        Me.txt_Travail.ReadOnly = True
        Me.txt_Travail.Name = "txt_Travail"
        Me.txt_Travail.TabIndex = 1
        '
        'cmd_Travail
        '
        Me.cmd_Travail.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Travail.Location = New System.Drawing.Point(460, 32)
        Me.cmd_Travail.Size = New System.Drawing.Size(30, 22)
        Me.cmd_Travail.Text = "..."
        Me.cmd_Travail.UseVisualStyleBackColor = True
        Me.cmd_Travail.Name = "cmd_Travail"
        Me.cmd_Travail.TabIndex = 2
        '
        'etq_InitDir
        '
        Me.etq_InitDir.AutoSize = True
        Me.etq_InitDir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.etq_InitDir.ForeColor = System.Drawing.Color.DarkRed
        Me.etq_InitDir.Location = New System.Drawing.Point(12, 70)
        Me.etq_InitDir.Text = "etq_InitDir"
        Me.etq_InitDir.Name = "etq_InitDir"
        Me.etq_InitDir.TabIndex = 3
        '
        'opt_Default
        '
        Me.opt_Default.AutoSize = True
        Me.opt_Default.Location = New System.Drawing.Point(24, 91)
        Me.opt_Default.Text = "opt_Default"
        Me.opt_Default.UseVisualStyleBackColor = True
        Me.opt_Default.Name = "opt_Default"
        Me.opt_Default.TabIndex = 4
        '
        'opt_Last
        '
        Me.opt_Last.AutoSize = True
        Me.opt_Last.Location = New System.Drawing.Point(24, 114)
        Me.opt_Last.Text = "opt_Last"
        Me.opt_Last.UseVisualStyleBackColor = True
        Me.opt_Last.Name = "opt_Last"
        Me.opt_Last.TabIndex = 5
        '
        'etq_Install
        '
        Me.etq_Install.AutoSize = True
        Me.etq_Install.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.etq_Install.ForeColor = System.Drawing.Color.DarkRed
        Me.etq_Install.Location = New System.Drawing.Point(12, 150)
        Me.etq_Install.Text = "etq_Install"
        Me.etq_Install.Name = "etq_Install"
        Me.etq_Install.TabIndex = 6
        '
        'txt_Install
        '
        Me.txt_Install.Location = New System.Drawing.Point(24, 171)
        Me.txt_Install.Size = New System.Drawing.Size(466, 20)
        Me.txt_Install.ReadOnly = True
        Me.txt_Install.Name = "txt_Install"
        Me.txt_Install.TabIndex = 7
        '
        'etq_Config
        '
        Me.etq_Config.AutoSize = True
        Me.etq_Config.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.etq_Config.ForeColor = System.Drawing.Color.DarkRed
        Me.etq_Config.Location = New System.Drawing.Point(12, 207)
        Me.etq_Config.Text = "etq_Config"
        Me.etq_Config.Name = "etq_Config"
        Me.etq_Config.TabIndex = 8
        '
        'txt_Config
        '
        Me.txt_Config.Location = New System.Drawing.Point(24, 228)
        Me.txt_Config.Size = New System.Drawing.Size(466, 20)
        Me.txt_Config.ReadOnly = True
        Me.txt_Config.Name = "txt_Config"
        Me.txt_Config.TabIndex = 9
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.SystemColors.Window
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.etq_WorkDir)
        Me.Panel1.Controls.Add(Me.txt_Travail)
        Me.Panel1.Controls.Add(Me.cmd_Travail)
        Me.Panel1.Controls.Add(Me.etq_InitDir)
        Me.Panel1.Controls.Add(Me.opt_Default)
        Me.Panel1.Controls.Add(Me.opt_Last)
        Me.Panel1.Controls.Add(Me.etq_Install)
        Me.Panel1.Controls.Add(Me.txt_Install)
        Me.Panel1.Controls.Add(Me.etq_Config)
        Me.Panel1.Controls.Add(Me.txt_Config)
        Me.Panel1.Location = New System.Drawing.Point(223, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(547, 359)
        Me.Panel1.TabIndex = 10
        '
        'Frm_ConfigNEW_Repertoires
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(782, 451)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Frm_ConfigNEW_Repertoires"
        Me.Text = "Frm_ConfigNEW_Repertoires"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents etq_WorkDir As System.Windows.Forms.Label
    Friend WithEvents txt_Travail As System.Windows.Forms.TextBox
    Friend WithEvents cmd_Travail As System.Windows.Forms.Button
    Friend WithEvents etq_InitDir As System.Windows.Forms.Label
    Friend WithEvents opt_Default As System.Windows.Forms.RadioButton
    Friend WithEvents opt_Last As System.Windows.Forms.RadioButton
    Friend WithEvents etq_Install As System.Windows.Forms.Label
    Friend WithEvents txt_Install As System.Windows.Forms.TextBox
    Friend WithEvents etq_Config As System.Windows.Forms.Label
    Friend WithEvents txt_Config As System.Windows.Forms.TextBox
End Class
