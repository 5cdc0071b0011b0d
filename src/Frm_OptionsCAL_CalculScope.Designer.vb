<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_OptionsCAL_CalculScope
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_OptionsCAL_CalculScope))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.txt_ElancementAme = New System.Windows.Forms.TextBox
        Me.chk_ElancementAme = New System.Windows.Forms.CheckBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.txt_CritMin = New System.Windows.Forms.TextBox
        Me.txt_CritMax = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txt_Critere90Tw = New System.Windows.Forms.TextBox
        Me.chk_CritereHtSurA0 = New System.Windows.Forms.CheckBox
        Me.chk_RatioAlpha = New System.Windows.Forms.CheckBox
        Me.chk_wMini = New System.Windows.Forms.CheckBox
        Me.chk_Critere90tw = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txt_AlphaMin = New System.Windows.Forms.TextBox
        Me.txt_AlphaMax = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.etq_UnitLargeurMontant = New System.Windows.Forms.Label
        Me.txt_LargeurMontant = New System.Windows.Forms.TextBox
        Me.cmd_RetablirDefaut = New System.Windows.Forms.Button
        Me.etq_Parametres = New System.Windows.Forms.Label
        Me.img_Expert = New System.Windows.Forms.PictureBox
        Me.Err_LargeurMontant = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.err_AlphaMini = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.err_AlphaMaxi = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.err_Critere90Tw = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_CritMin = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_CritMax = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_ElancementAme = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.img_Expert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_LargeurMontant, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.err_AlphaMini, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.err_AlphaMaxi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.err_Critere90Tw, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_CritMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_CritMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_ElancementAme, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.SystemColors.Window
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.img_Expert)
        Me.Panel1.Location = New System.Drawing.Point(254, 70)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(752, 491)
        Me.Panel1.TabIndex = 7
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Controls.Add(Me.txt_ElancementAme)
        Me.Panel2.Controls.Add(Me.chk_ElancementAme)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.txt_CritMin)
        Me.Panel2.Controls.Add(Me.txt_CritMax)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.txt_Critere90Tw)
        Me.Panel2.Controls.Add(Me.chk_CritereHtSurA0)
        Me.Panel2.Controls.Add(Me.chk_RatioAlpha)
        Me.Panel2.Controls.Add(Me.chk_wMini)
        Me.Panel2.Controls.Add(Me.chk_Critere90tw)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.txt_AlphaMin)
        Me.Panel2.Controls.Add(Me.txt_AlphaMax)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.etq_UnitLargeurMontant)
        Me.Panel2.Controls.Add(Me.txt_LargeurMontant)
        Me.Panel2.Controls.Add(Me.cmd_RetablirDefaut)
        Me.Panel2.Controls.Add(Me.etq_Parametres)
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(516, 464)
        Me.Panel2.TabIndex = 31
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(437, 233)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(11, 13)
        Me.Label19.TabIndex = 93
        Me.Label19.Text = "e"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(311, 234)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(43, 13)
        Me.Label17.TabIndex = 92
        Me.Label17.Text = "hw / tw"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(357, 233)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(13, 13)
        Me.Label18.TabIndex = 91
        Me.Label18.Text = "≤"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_ElancementAme
        '
        Me.txt_ElancementAme.Location = New System.Drawing.Point(376, 230)
        Me.txt_ElancementAme.Name = "txt_ElancementAme"
        Me.txt_ElancementAme.Size = New System.Drawing.Size(55, 20)
        Me.txt_ElancementAme.TabIndex = 12
        '
        'chk_ElancementAme
        '
        Me.chk_ElancementAme.AutoSize = True
        Me.chk_ElancementAme.Location = New System.Drawing.Point(32, 232)
        Me.chk_ElancementAme.Name = "chk_ElancementAme"
        Me.chk_ElancementAme.Size = New System.Drawing.Size(127, 17)
        Me.chk_ElancementAme.TabIndex = 11
        Me.chk_ElancementAme.Text = "chk_ElancementAme"
        Me.chk_ElancementAme.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(310, 190)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(41, 13)
        Me.Label12.TabIndex = 88
        Me.Label12.Text = "Ht / a0"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(357, 190)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(13, 13)
        Me.Label10.TabIndex = 87
        Me.Label10.Text = "≤"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(297, 190)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(13, 13)
        Me.Label11.TabIndex = 86
        Me.Label11.Text = "≤"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_CritMin
        '
        Me.txt_CritMin.Location = New System.Drawing.Point(233, 187)
        Me.txt_CritMin.Name = "txt_CritMin"
        Me.txt_CritMin.Size = New System.Drawing.Size(55, 20)
        Me.txt_CritMin.TabIndex = 9
        '
        'txt_CritMax
        '
        Me.txt_CritMax.Location = New System.Drawing.Point(376, 187)
        Me.txt_CritMax.Name = "txt_CritMax"
        Me.txt_CritMax.Size = New System.Drawing.Size(55, 20)
        Me.txt_CritMax.TabIndex = 10
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(311, 125)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(41, 13)
        Me.Label9.TabIndex = 85
        Me.Label9.Text = "a0 / tw"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(357, 124)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(13, 13)
        Me.Label7.TabIndex = 84
        Me.Label7.Text = "≤"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_Critere90Tw
        '
        Me.txt_Critere90Tw.Location = New System.Drawing.Point(376, 121)
        Me.txt_Critere90Tw.Name = "txt_Critere90Tw"
        Me.txt_Critere90Tw.Size = New System.Drawing.Size(55, 20)
        Me.txt_Critere90Tw.TabIndex = 7
        '
        'chk_CritereHtSurA0
        '
        Me.chk_CritereHtSurA0.AutoSize = True
        Me.chk_CritereHtSurA0.Location = New System.Drawing.Point(32, 165)
        Me.chk_CritereHtSurA0.Name = "chk_CritereHtSurA0"
        Me.chk_CritereHtSurA0.Size = New System.Drawing.Size(120, 17)
        Me.chk_CritereHtSurA0.TabIndex = 8
        Me.chk_CritereHtSurA0.Text = "chk_CritereHtSurA0"
        Me.chk_CritereHtSurA0.UseVisualStyleBackColor = True
        '
        'chk_RatioAlpha
        '
        Me.chk_RatioAlpha.AutoSize = True
        Me.chk_RatioAlpha.Checked = True
        Me.chk_RatioAlpha.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_RatioAlpha.Location = New System.Drawing.Point(32, 65)
        Me.chk_RatioAlpha.Name = "chk_RatioAlpha"
        Me.chk_RatioAlpha.Size = New System.Drawing.Size(102, 17)
        Me.chk_RatioAlpha.TabIndex = 3
        Me.chk_RatioAlpha.Text = "chk_RatioAlpha"
        Me.chk_RatioAlpha.UseVisualStyleBackColor = True
        '
        'chk_wMini
        '
        Me.chk_wMini.AutoSize = True
        Me.chk_wMini.Checked = True
        Me.chk_wMini.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_wMini.Location = New System.Drawing.Point(32, 40)
        Me.chk_wMini.Name = "chk_wMini"
        Me.chk_wMini.Size = New System.Drawing.Size(77, 17)
        Me.chk_wMini.TabIndex = 1
        Me.chk_wMini.Text = "chk_wMini"
        Me.chk_wMini.UseVisualStyleBackColor = True
        '
        'chk_Critere90tw
        '
        Me.chk_Critere90tw.AutoSize = True
        Me.chk_Critere90tw.Location = New System.Drawing.Point(32, 123)
        Me.chk_Critere90tw.Name = "chk_Critere90tw"
        Me.chk_Critere90tw.Size = New System.Drawing.Size(103, 17)
        Me.chk_Critere90tw.TabIndex = 6
        Me.chk_Critere90tw.Text = "chk_Critere90tw"
        Me.chk_Critere90tw.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(339, 88)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(14, 13)
        Me.Label6.TabIndex = 83
        Me.Label6.Text = "a"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(357, 88)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(13, 13)
        Me.Label4.TabIndex = 82
        Me.Label4.Text = "≤"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(325, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(13, 13)
        Me.Label3.TabIndex = 81
        Me.Label3.Text = "≤"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_AlphaMin
        '
        Me.txt_AlphaMin.Location = New System.Drawing.Point(261, 85)
        Me.txt_AlphaMin.Name = "txt_AlphaMin"
        Me.txt_AlphaMin.Size = New System.Drawing.Size(55, 20)
        Me.txt_AlphaMin.TabIndex = 4
        '
        'txt_AlphaMax
        '
        Me.txt_AlphaMax.Location = New System.Drawing.Point(376, 85)
        Me.txt_AlphaMax.Name = "txt_AlphaMax"
        Me.txt_AlphaMax.Size = New System.Drawing.Size(55, 20)
        Me.txt_AlphaMax.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(357, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(13, 13)
        Me.Label2.TabIndex = 80
        Me.Label2.Text = "≥"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(336, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(15, 13)
        Me.Label1.TabIndex = 79
        Me.Label1.Text = "w"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(357, 69)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(45, 13)
        Me.Label5.TabIndex = 68
        Me.Label5.Text = "= e / a0"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(337, 69)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(14, 13)
        Me.Label8.TabIndex = 78
        Me.Label8.Text = "a"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'etq_UnitLargeurMontant
        '
        Me.etq_UnitLargeurMontant.Location = New System.Drawing.Point(437, 34)
        Me.etq_UnitLargeurMontant.Name = "etq_UnitLargeurMontant"
        Me.etq_UnitLargeurMontant.Size = New System.Drawing.Size(43, 20)
        Me.etq_UnitLargeurMontant.TabIndex = 77
        Me.etq_UnitLargeurMontant.Text = "Label1"
        Me.etq_UnitLargeurMontant.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_LargeurMontant
        '
        Me.txt_LargeurMontant.Location = New System.Drawing.Point(376, 34)
        Me.txt_LargeurMontant.Name = "txt_LargeurMontant"
        Me.txt_LargeurMontant.Size = New System.Drawing.Size(55, 20)
        Me.txt_LargeurMontant.TabIndex = 2
        '
        'cmd_RetablirDefaut
        '
        Me.cmd_RetablirDefaut.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_RetablirDefaut.Location = New System.Drawing.Point(22, 279)
        Me.cmd_RetablirDefaut.Name = "cmd_RetablirDefaut"
        Me.cmd_RetablirDefaut.Size = New System.Drawing.Size(458, 24)
        Me.cmd_RetablirDefaut.TabIndex = 13
        Me.cmd_RetablirDefaut.Text = "cmd_RetablirDefaut"
        Me.cmd_RetablirDefaut.UseVisualStyleBackColor = True
        '
        'etq_Parametres
        '
        Me.etq_Parametres.AutoSize = True
        Me.etq_Parametres.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.etq_Parametres.ForeColor = System.Drawing.Color.DarkRed
        Me.etq_Parametres.Location = New System.Drawing.Point(3, 10)
        Me.etq_Parametres.Name = "etq_Parametres"
        Me.etq_Parametres.Size = New System.Drawing.Size(81, 13)
        Me.etq_Parametres.TabIndex = 2
        Me.etq_Parametres.Text = "etq_Parametres"
        '
        'img_Expert
        '
        Me.img_Expert.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.img_Expert.Image = CType(resources.GetObject("img_Expert.Image"), System.Drawing.Image)
        Me.img_Expert.Location = New System.Drawing.Point(717, 12)
        Me.img_Expert.Name = "img_Expert"
        Me.img_Expert.Size = New System.Drawing.Size(25, 26)
        Me.img_Expert.TabIndex = 30
        Me.img_Expert.TabStop = False
        '
        'Err_LargeurMontant
        '
        Me.Err_LargeurMontant.ContainerControl = Me
        '
        'err_AlphaMini
        '
        Me.err_AlphaMini.ContainerControl = Me
        '
        'err_AlphaMaxi
        '
        Me.err_AlphaMaxi.ContainerControl = Me
        '
        'err_Critere90Tw
        '
        Me.err_Critere90Tw.ContainerControl = Me
        '
        'Err_CritMin
        '
        Me.Err_CritMin.ContainerControl = Me
        '
        'Err_CritMax
        '
        Me.Err_CritMax.ContainerControl = Me
        '
        'Err_ElancementAme
        '
        Me.Err_ElancementAme.ContainerControl = Me
        '
        'Frm_OptionsCAL_CalculScope
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1109, 623)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Frm_OptionsCAL_CalculScope"
        Me.Text = "Frm_OptionsCAL_CalculScope"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.img_Expert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_LargeurMontant, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.err_AlphaMini, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.err_AlphaMaxi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.err_Critere90Tw, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_CritMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_CritMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_ElancementAme, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents etq_Parametres As System.Windows.Forms.Label
    Friend WithEvents img_Expert As System.Windows.Forms.PictureBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txt_ElancementAme As System.Windows.Forms.TextBox
    Friend WithEvents chk_ElancementAme As System.Windows.Forms.CheckBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txt_CritMin As System.Windows.Forms.TextBox
    Friend WithEvents txt_CritMax As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txt_Critere90Tw As System.Windows.Forms.TextBox
    Friend WithEvents chk_CritereHtSurA0 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_RatioAlpha As System.Windows.Forms.CheckBox
    Friend WithEvents chk_wMini As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Critere90tw As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt_AlphaMin As System.Windows.Forms.TextBox
    Friend WithEvents txt_AlphaMax As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents etq_UnitLargeurMontant As System.Windows.Forms.Label
    Friend WithEvents txt_LargeurMontant As System.Windows.Forms.TextBox
    Friend WithEvents cmd_RetablirDefaut As System.Windows.Forms.Button
    Friend WithEvents Err_LargeurMontant As System.Windows.Forms.ErrorProvider
    Friend WithEvents err_AlphaMini As System.Windows.Forms.ErrorProvider
    Friend WithEvents err_AlphaMaxi As System.Windows.Forms.ErrorProvider
    Friend WithEvents err_Critere90Tw As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_CritMin As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_CritMax As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_ElancementAme As System.Windows.Forms.ErrorProvider
End Class
