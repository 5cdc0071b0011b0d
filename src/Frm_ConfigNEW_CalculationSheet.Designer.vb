<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_ConfigNEW_CalculationSheet
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_ConfigNEW_CalculationSheet))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Btn_Close = New System.Windows.Forms.Button()
        Me.Btn_Logo = New System.Windows.Forms.Button()
        Me.chk_ShowLogo = New System.Windows.Forms.CheckBox()
        Me.img_Logo = New System.Windows.Forms.PictureBox()
        Me.lst_DetailNDC = New System.Windows.Forms.ListBox()
        Me.etq_Logo = New System.Windows.Forms.Label()
        Me.etq_Detail = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        CType(Me.img_Logo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.SystemColors.Window
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Btn_Close)
        Me.Panel1.Controls.Add(Me.Btn_Logo)
        Me.Panel1.Controls.Add(Me.chk_ShowLogo)
        Me.Panel1.Controls.Add(Me.img_Logo)
        Me.Panel1.Controls.Add(Me.lst_DetailNDC)
        Me.Panel1.Controls.Add(Me.etq_Logo)
        Me.Panel1.Controls.Add(Me.etq_Detail)
        Me.Panel1.Location = New System.Drawing.Point(267, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(547, 359)
        Me.Panel1.TabIndex = 5
        '
        'Btn_Close
        '
        Me.Btn_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Close.Image = CType(resources.GetObject("Btn_Close.Image"), System.Drawing.Image)
        Me.Btn_Close.Location = New System.Drawing.Point(501, 167)
        Me.Btn_Close.Name = "Btn_Close"
        Me.Btn_Close.Size = New System.Drawing.Size(26, 26)
        Me.Btn_Close.TabIndex = 24
        Me.Btn_Close.UseVisualStyleBackColor = True
        '
        'Btn_Logo
        '
        Me.Btn_Logo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Logo.Location = New System.Drawing.Point(28, 168)
        Me.Btn_Logo.Name = "Btn_Logo"
        Me.Btn_Logo.Size = New System.Drawing.Size(476, 24)
        Me.Btn_Logo.TabIndex = 17
        Me.Btn_Logo.Text = "Btn_Logo"
        Me.Btn_Logo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Logo.UseVisualStyleBackColor = True
        '
        'chk_ShowLogo
        '
        Me.chk_ShowLogo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chk_ShowLogo.Location = New System.Drawing.Point(28, 138)
        Me.chk_ShowLogo.Name = "chk_ShowLogo"
        Me.chk_ShowLogo.Size = New System.Drawing.Size(499, 24)
        Me.chk_ShowLogo.TabIndex = 16
        Me.chk_ShowLogo.Text = "CheckBox1"
        Me.chk_ShowLogo.UseVisualStyleBackColor = True
        '
        'img_Logo
        '
        Me.img_Logo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.img_Logo.Location = New System.Drawing.Point(28, 198)
        Me.img_Logo.Name = "img_Logo"
        Me.img_Logo.Size = New System.Drawing.Size(499, 142)
        Me.img_Logo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.img_Logo.TabIndex = 15
        Me.img_Logo.TabStop = False
        '
        'lst_DetailNDC
        '
        Me.lst_DetailNDC.FormattingEnabled = True
        Me.lst_DetailNDC.HorizontalScrollbar = True
        Me.lst_DetailNDC.Location = New System.Drawing.Point(28, 39)
        Me.lst_DetailNDC.Name = "lst_DetailNDC"
        Me.lst_DetailNDC.Size = New System.Drawing.Size(217, 69)
        Me.lst_DetailNDC.TabIndex = 14
        '
        'etq_Logo
        '
        Me.etq_Logo.AutoSize = True
        Me.etq_Logo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.etq_Logo.ForeColor = System.Drawing.Color.DarkRed
        Me.etq_Logo.Location = New System.Drawing.Point(14, 122)
        Me.etq_Logo.Name = "etq_Logo"
        Me.etq_Logo.Size = New System.Drawing.Size(52, 13)
        Me.etq_Logo.TabIndex = 13
        Me.etq_Logo.Text = "etq_Logo"
        '
        'etq_Detail
        '
        Me.etq_Detail.AutoSize = True
        Me.etq_Detail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.etq_Detail.ForeColor = System.Drawing.Color.DarkRed
        Me.etq_Detail.Location = New System.Drawing.Point(14, 12)
        Me.etq_Detail.Name = "etq_Detail"
        Me.etq_Detail.Size = New System.Drawing.Size(55, 13)
        Me.etq_Detail.TabIndex = 2
        Me.etq_Detail.Text = "etq_Detail"
        '
        'Frm_ConfigNEW_CalculationSheet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(826, 612)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Frm_ConfigNEW_CalculationSheet"
        Me.Text = "Frm_OptionsNEW_CalculationSheet"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.img_Logo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents etq_Logo As System.Windows.Forms.Label
    Friend WithEvents etq_Detail As System.Windows.Forms.Label
    Friend WithEvents lst_DetailNDC As System.Windows.Forms.ListBox
    Friend WithEvents Btn_Logo As System.Windows.Forms.Button
    Friend WithEvents chk_ShowLogo As System.Windows.Forms.CheckBox
    Friend WithEvents img_Logo As System.Windows.Forms.PictureBox
    Friend WithEvents Btn_Close As System.Windows.Forms.Button
End Class
