<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_ConfigNEW_Editor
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chk_DisplayNVP = New System.Windows.Forms.CheckBox()
        Me.etq_WindowSize = New System.Windows.Forms.Label()
        Me.etq_NVP = New System.Windows.Forms.Label()
        Me.Opt_Normal = New System.Windows.Forms.RadioButton()
        Me.Opt_FullScreen = New System.Windows.Forms.RadioButton()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.SystemColors.Window
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Opt_FullScreen)
        Me.Panel1.Controls.Add(Me.Opt_Normal)
        Me.Panel1.Controls.Add(Me.chk_DisplayNVP)
        Me.Panel1.Controls.Add(Me.etq_WindowSize)
        Me.Panel1.Controls.Add(Me.etq_NVP)
        Me.Panel1.Location = New System.Drawing.Point(223, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(547, 359)
        Me.Panel1.TabIndex = 6
        '
        'chk_DisplayNVP
        '
        Me.chk_DisplayNVP.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chk_DisplayNVP.Location = New System.Drawing.Point(24, 37)
        Me.chk_DisplayNVP.Name = "chk_DisplayNVP"
        Me.chk_DisplayNVP.Size = New System.Drawing.Size(499, 24)
        Me.chk_DisplayNVP.TabIndex = 16
        Me.chk_DisplayNVP.Text = "CheckBox1"
        Me.chk_DisplayNVP.UseVisualStyleBackColor = True
        '
        'etq_WindowSize
        '
        Me.etq_WindowSize.AutoSize = True
        Me.etq_WindowSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.etq_WindowSize.ForeColor = System.Drawing.Color.DarkRed
        Me.etq_WindowSize.Location = New System.Drawing.Point(12, 75)
        Me.etq_WindowSize.Name = "etq_WindowSize"
        Me.etq_WindowSize.Size = New System.Drawing.Size(87, 13)
        Me.etq_WindowSize.TabIndex = 13
        Me.etq_WindowSize.Text = "etq_WindowSize"
        '
        'etq_NVP
        '
        Me.etq_NVP.AutoSize = True
        Me.etq_NVP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.etq_NVP.ForeColor = System.Drawing.Color.DarkRed
        Me.etq_NVP.Location = New System.Drawing.Point(14, 12)
        Me.etq_NVP.Name = "etq_NVP"
        Me.etq_NVP.Size = New System.Drawing.Size(50, 13)
        Me.etq_NVP.TabIndex = 2
        Me.etq_NVP.Text = "etq_NVP"
        '
        'Opt_Normal
        '
        Me.Opt_Normal.AutoSize = True
        Me.Opt_Normal.Location = New System.Drawing.Point(24, 102)
        Me.Opt_Normal.Name = "Opt_Normal"
        Me.Opt_Normal.Size = New System.Drawing.Size(81, 17)
        Me.Opt_Normal.TabIndex = 17
        Me.Opt_Normal.TabStop = True
        Me.Opt_Normal.Text = "Opt_Normal"
        Me.Opt_Normal.UseVisualStyleBackColor = True
        '
        'Opt_FullScreen
        '
        Me.Opt_FullScreen.AutoSize = True
        Me.Opt_FullScreen.Location = New System.Drawing.Point(24, 125)
        Me.Opt_FullScreen.Name = "Opt_FullScreen"
        Me.Opt_FullScreen.Size = New System.Drawing.Size(98, 17)
        Me.Opt_FullScreen.TabIndex = 18
        Me.Opt_FullScreen.TabStop = True
        Me.Opt_FullScreen.Text = "Opt_FullScreen"
        Me.Opt_FullScreen.UseVisualStyleBackColor = True
        '
        'Frm_ConfigNEW_Editor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(782, 451)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Frm_ConfigNEW_Editor"
        Me.Text = "Frm_ConfigNEW_Editor"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents chk_DisplayNVP As System.Windows.Forms.CheckBox
    Friend WithEvents etq_WindowSize As System.Windows.Forms.Label
    Friend WithEvents etq_NVP As System.Windows.Forms.Label
    Friend WithEvents Opt_FullScreen As System.Windows.Forms.RadioButton
    Friend WithEvents Opt_Normal As System.Windows.Forms.RadioButton
End Class
