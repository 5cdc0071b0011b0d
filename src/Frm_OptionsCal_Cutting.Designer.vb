<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_OptionsCal_Cutting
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
Me.components = New System.ComponentModel.Container
Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_OptionsCal_Cutting))
Me.Panel1 = New System.Windows.Forms.Panel
Me.img_Expert = New System.Windows.Forms.PictureBox
Me.etq_ParamW = New System.Windows.Forms.Label
Me.opt_NonOptimisation = New System.Windows.Forms.RadioButton
Me.opt_Optimisation = New System.Windows.Forms.RadioButton
Me.etq_ParamC = New System.Windows.Forms.Label
Me.etq_RayonElastique = New System.Windows.Forms.Label
Me.txt_kRayon = New System.Windows.Forms.TextBox
Me.etq_RayonMini = New System.Windows.Forms.Label
Me.img_Parametres = New System.Windows.Forms.PictureBox
Me.chk_DecoupeMontantExtremite = New System.Windows.Forms.CheckBox
Me.cmd_RetablirDefaut = New System.Windows.Forms.Button
Me.etq_UnitB = New System.Windows.Forms.Label
Me.txt_ParametreB = New System.Windows.Forms.TextBox
Me.etq_ParametreB = New System.Windows.Forms.Label
Me.etq_UnitC = New System.Windows.Forms.Label
Me.txt_ParametreC = New System.Windows.Forms.TextBox
Me.etq_ParametreC = New System.Windows.Forms.Label
Me.etq_UnitA = New System.Windows.Forms.Label
Me.txt_ParametreA = New System.Windows.Forms.TextBox
Me.etq_ParametreA = New System.Windows.Forms.Label
Me.etq_Parametres = New System.Windows.Forms.Label
Me.Err_ParametreC = New System.Windows.Forms.ErrorProvider(Me.components)
Me.Err_ParametreB = New System.Windows.Forms.ErrorProvider(Me.components)
Me.Err_kRayon = New System.Windows.Forms.ErrorProvider(Me.components)
Me.Err_ParametreA = New System.Windows.Forms.ErrorProvider(Me.components)
Me.Panel1.SuspendLayout()
CType(Me.img_Expert, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.img_Parametres, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.Err_ParametreC, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.Err_ParametreB, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.Err_kRayon, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.Err_ParametreA, System.ComponentModel.ISupportInitialize).BeginInit()
Me.SuspendLayout()
'
'Panel1
'
Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
Me.Panel1.BackColor = System.Drawing.SystemColors.Window
Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.Panel1.AutoScroll = True
Me.Panel1.Controls.Add(Me.img_Expert)
Me.Panel1.Controls.Add(Me.etq_ParamW)
Me.Panel1.Controls.Add(Me.opt_NonOptimisation)
Me.Panel1.Controls.Add(Me.opt_Optimisation)
Me.Panel1.Controls.Add(Me.etq_ParamC)
Me.Panel1.Controls.Add(Me.etq_RayonElastique)
Me.Panel1.Controls.Add(Me.txt_kRayon)
Me.Panel1.Controls.Add(Me.etq_RayonMini)
Me.Panel1.Controls.Add(Me.img_Parametres)
Me.Panel1.Controls.Add(Me.chk_DecoupeMontantExtremite)
Me.Panel1.Controls.Add(Me.cmd_RetablirDefaut)
Me.Panel1.Controls.Add(Me.etq_UnitB)
Me.Panel1.Controls.Add(Me.txt_ParametreB)
Me.Panel1.Controls.Add(Me.etq_ParametreB)
Me.Panel1.Controls.Add(Me.etq_UnitC)
Me.Panel1.Controls.Add(Me.txt_ParametreC)
Me.Panel1.Controls.Add(Me.etq_ParametreC)
Me.Panel1.Controls.Add(Me.etq_UnitA)
Me.Panel1.Controls.Add(Me.txt_ParametreA)
Me.Panel1.Controls.Add(Me.etq_ParametreA)
Me.Panel1.Controls.Add(Me.etq_Parametres)
Me.Panel1.Location = New System.Drawing.Point(188, 38)
Me.Panel1.Name = "Panel1"
Me.Panel1.Size = New System.Drawing.Size(547, 491)
Me.Panel1.TabIndex = 5
'
'img_Expert
'
Me.img_Expert.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.img_Expert.Image = CType(resources.GetObject("img_Expert.Image"), System.Drawing.Image)
Me.img_Expert.Location = New System.Drawing.Point(512, 12)
Me.img_Expert.Name = "img_Expert"
Me.img_Expert.Size = New System.Drawing.Size(25, 26)
Me.img_Expert.TabIndex = 30
Me.img_Expert.TabStop = False
'
'etq_ParamW
'
Me.etq_ParamW.AutoSize = True
Me.etq_ParamW.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.etq_ParamW.ForeColor = System.Drawing.Color.DarkRed
Me.etq_ParamW.Location = New System.Drawing.Point(14, 387)
Me.etq_ParamW.Name = "etq_ParamW"
Me.etq_ParamW.Size = New System.Drawing.Size(69, 13)
Me.etq_ParamW.TabIndex = 29
Me.etq_ParamW.Text = "etq_ParamW"
'
'opt_NonOptimisation
'
Me.opt_NonOptimisation.AutoSize = True
Me.opt_NonOptimisation.Location = New System.Drawing.Point(61, 427)
Me.opt_NonOptimisation.Name = "opt_NonOptimisation"
Me.opt_NonOptimisation.Size = New System.Drawing.Size(123, 17)
Me.opt_NonOptimisation.TabIndex = 28
Me.opt_NonOptimisation.TabStop = True
Me.opt_NonOptimisation.Text = "opt_NonOptimisation"
Me.opt_NonOptimisation.UseVisualStyleBackColor = True
'
'opt_Optimisation
'
Me.opt_Optimisation.AutoSize = True
Me.opt_Optimisation.Location = New System.Drawing.Point(61, 405)
Me.opt_Optimisation.Name = "opt_Optimisation"
Me.opt_Optimisation.Size = New System.Drawing.Size(103, 17)
Me.opt_Optimisation.TabIndex = 27
Me.opt_Optimisation.TabStop = True
Me.opt_Optimisation.Text = "opt_Optimisation"
Me.opt_Optimisation.UseVisualStyleBackColor = True
'
'etq_ParamC
'
Me.etq_ParamC.AutoSize = True
Me.etq_ParamC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.etq_ParamC.ForeColor = System.Drawing.Color.DarkRed
Me.etq_ParamC.Location = New System.Drawing.Point(14, 343)
Me.etq_ParamC.Name = "etq_ParamC"
Me.etq_ParamC.Size = New System.Drawing.Size(65, 13)
Me.etq_ParamC.TabIndex = 26
Me.etq_ParamC.Text = "etq_ParamC"
'
'etq_RayonElastique
'
Me.etq_RayonElastique.Location = New System.Drawing.Point(348, 356)
Me.etq_RayonElastique.Name = "etq_RayonElastique"
Me.etq_RayonElastique.Size = New System.Drawing.Size(158, 20)
Me.etq_RayonElastique.TabIndex = 25
Me.etq_RayonElastique.Text = "x Rayon elastiquE"
Me.etq_RayonElastique.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'txt_kRayon
'
Me.txt_kRayon.Location = New System.Drawing.Point(278, 357)
Me.txt_kRayon.Name = "txt_kRayon"
Me.txt_kRayon.Size = New System.Drawing.Size(64, 20)
Me.txt_kRayon.TabIndex = 24
'
'etq_RayonMini
'
Me.etq_RayonMini.Location = New System.Drawing.Point(44, 356)
Me.etq_RayonMini.Name = "etq_RayonMini"
Me.etq_RayonMini.Size = New System.Drawing.Size(228, 20)
Me.etq_RayonMini.TabIndex = 23
Me.etq_RayonMini.Text = "Rayon miNimal de courbure ="
Me.etq_RayonMini.TextAlign = System.Drawing.ContentAlignment.MiddleRight
'
'img_Parametres
'
Me.img_Parametres.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.img_Parametres.Image = CType(resources.GetObject("img_Parametres.Image"), System.Drawing.Image)
Me.img_Parametres.Location = New System.Drawing.Point(43, 178)
Me.img_Parametres.Name = "img_Parametres"
Me.img_Parametres.Size = New System.Drawing.Size(450, 148)
Me.img_Parametres.TabIndex = 22
Me.img_Parametres.TabStop = False
'
'chk_DecoupeMontantExtremite
'
Me.chk_DecoupeMontantExtremite.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
Me.chk_DecoupeMontantExtremite.Location = New System.Drawing.Point(61, 116)
Me.chk_DecoupeMontantExtremite.Name = "chk_DecoupeMontantExtremite"
Me.chk_DecoupeMontantExtremite.Size = New System.Drawing.Size(345, 26)
Me.chk_DecoupeMontantExtremite.TabIndex = 21
Me.chk_DecoupeMontantExtremite.Text = "chk_DecoupeMontantExtremite"
Me.chk_DecoupeMontantExtremite.TextAlign = System.Drawing.ContentAlignment.MiddleRight
Me.chk_DecoupeMontantExtremite.UseVisualStyleBackColor = True
'
'cmd_RetablirDefaut
'
Me.cmd_RetablirDefaut.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.cmd_RetablirDefaut.Location = New System.Drawing.Point(43, 148)
Me.cmd_RetablirDefaut.Name = "cmd_RetablirDefaut"
Me.cmd_RetablirDefaut.Size = New System.Drawing.Size(463, 24)
Me.cmd_RetablirDefaut.TabIndex = 20
Me.cmd_RetablirDefaut.Text = "Button1"
Me.cmd_RetablirDefaut.UseVisualStyleBackColor = True
'
'etq_UnitB
'
Me.etq_UnitB.Location = New System.Drawing.Point(463, 90)
Me.etq_UnitB.Name = "etq_UnitB"
Me.etq_UnitB.Size = New System.Drawing.Size(43, 20)
Me.etq_UnitB.TabIndex = 19
Me.etq_UnitB.Text = "Label1"
Me.etq_UnitB.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'txt_ParametreB
'
Me.txt_ParametreB.Location = New System.Drawing.Point(393, 90)
Me.txt_ParametreB.Name = "txt_ParametreB"
Me.txt_ParametreB.Size = New System.Drawing.Size(64, 20)
Me.txt_ParametreB.TabIndex = 18
'
'etq_ParametreB
'
Me.etq_ParametreB.Location = New System.Drawing.Point(40, 89)
Me.etq_ParametreB.Name = "etq_ParametreB"
Me.etq_ParametreB.Size = New System.Drawing.Size(347, 20)
Me.etq_ParametreB.TabIndex = 17
Me.etq_ParametreB.Text = "Distance minimale d'une ouverture au congé de raccordement : a ="
Me.etq_ParametreB.TextAlign = System.Drawing.ContentAlignment.MiddleRight
'
'etq_UnitC
'
Me.etq_UnitC.Location = New System.Drawing.Point(463, 64)
Me.etq_UnitC.Name = "etq_UnitC"
Me.etq_UnitC.Size = New System.Drawing.Size(43, 20)
Me.etq_UnitC.TabIndex = 16
Me.etq_UnitC.Text = "Label1"
Me.etq_UnitC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'txt_ParametreC
'
Me.txt_ParametreC.Location = New System.Drawing.Point(393, 64)
Me.txt_ParametreC.Name = "txt_ParametreC"
Me.txt_ParametreC.Size = New System.Drawing.Size(64, 20)
Me.txt_ParametreC.TabIndex = 15
'
'etq_ParametreC
'
Me.etq_ParametreC.Location = New System.Drawing.Point(40, 63)
Me.etq_ParametreC.Name = "etq_ParametreC"
Me.etq_ParametreC.Size = New System.Drawing.Size(347, 20)
Me.etq_ParametreC.TabIndex = 14
Me.etq_ParametreC.Text = "Distance minimale d'une ouverture au congé de raccordement : a ="
Me.etq_ParametreC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
'
'etq_UnitA
'
Me.etq_UnitA.Location = New System.Drawing.Point(463, 38)
Me.etq_UnitA.Name = "etq_UnitA"
Me.etq_UnitA.Size = New System.Drawing.Size(43, 20)
Me.etq_UnitA.TabIndex = 13
Me.etq_UnitA.Text = "Label1"
Me.etq_UnitA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'txt_ParametreA
'
Me.txt_ParametreA.Location = New System.Drawing.Point(393, 38)
Me.txt_ParametreA.Name = "txt_ParametreA"
Me.txt_ParametreA.Size = New System.Drawing.Size(64, 20)
Me.txt_ParametreA.TabIndex = 12
'
'etq_ParametreA
'
Me.etq_ParametreA.Location = New System.Drawing.Point(40, 37)
Me.etq_ParametreA.Name = "etq_ParametreA"
Me.etq_ParametreA.Size = New System.Drawing.Size(347, 20)
Me.etq_ParametreA.TabIndex = 11
Me.etq_ParametreA.Text = "Distance minimale d'une ouverture au congé de raccordement : a ="
Me.etq_ParametreA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
'
'etq_Parametres
'
Me.etq_Parametres.AutoSize = True
Me.etq_Parametres.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.etq_Parametres.ForeColor = System.Drawing.Color.DarkRed
Me.etq_Parametres.Location = New System.Drawing.Point(14, 12)
Me.etq_Parametres.Name = "etq_Parametres"
Me.etq_Parametres.Size = New System.Drawing.Size(81, 13)
Me.etq_Parametres.TabIndex = 2
Me.etq_Parametres.Text = "etq_Parametres"
'
'Err_ParametreC
'
Me.Err_ParametreC.ContainerControl = Me
'
'Err_ParametreB
'
Me.Err_ParametreB.ContainerControl = Me
'
'Err_kRayon
'
Me.Err_kRayon.ContainerControl = Me
'
'Err_ParametreA
'
Me.Err_ParametreA.ContainerControl = Me
'
'Frm_OptionsCal_Cutting
'
Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.ClientSize = New System.Drawing.Size(922, 608)
Me.Controls.Add(Me.Panel1)
Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
Me.Name = "Frm_OptionsCal_Cutting"
Me.Text = "Frm_OptionsCal_Cutting"
Me.Panel1.ResumeLayout(False)
Me.Panel1.PerformLayout()
CType(Me.img_Expert, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.img_Parametres, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.Err_ParametreC, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.Err_ParametreB, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.Err_kRayon, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.Err_ParametreA, System.ComponentModel.ISupportInitialize).EndInit()
Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents etq_Parametres As System.Windows.Forms.Label
    Friend WithEvents chk_DecoupeMontantExtremite As System.Windows.Forms.CheckBox
    Friend WithEvents cmd_RetablirDefaut As System.Windows.Forms.Button
    Friend WithEvents etq_UnitB As System.Windows.Forms.Label
    Friend WithEvents txt_ParametreB As System.Windows.Forms.TextBox
    Friend WithEvents etq_ParametreB As System.Windows.Forms.Label
    Friend WithEvents etq_UnitC As System.Windows.Forms.Label
    Friend WithEvents txt_ParametreC As System.Windows.Forms.TextBox
    Friend WithEvents etq_ParametreC As System.Windows.Forms.Label
    Friend WithEvents etq_UnitA As System.Windows.Forms.Label
    Friend WithEvents txt_ParametreA As System.Windows.Forms.TextBox
    Friend WithEvents etq_ParametreA As System.Windows.Forms.Label
    Friend WithEvents img_Parametres As System.Windows.Forms.PictureBox
    Friend WithEvents etq_ParamC As System.Windows.Forms.Label
    Friend WithEvents etq_RayonElastique As System.Windows.Forms.Label
    Friend WithEvents txt_kRayon As System.Windows.Forms.TextBox
    Friend WithEvents etq_RayonMini As System.Windows.Forms.Label
    Friend WithEvents etq_ParamW As System.Windows.Forms.Label
    Friend WithEvents opt_NonOptimisation As System.Windows.Forms.RadioButton
    Friend WithEvents opt_Optimisation As System.Windows.Forms.RadioButton
    Friend WithEvents img_Expert As System.Windows.Forms.PictureBox
    Friend WithEvents Err_ParametreC As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_ParametreB As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_kRayon As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_ParametreA As System.Windows.Forms.ErrorProvider
End Class
