<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_OptionDecoupeParametres
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_OptionDecoupeParametres))
        Me.grp_Parametres = New System.Windows.Forms.GroupBox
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
        Me.cmd_Annuler = New System.Windows.Forms.Button
        Me.cmd_Valider = New System.Windows.Forms.Button
        Me.grp_Dessin = New System.Windows.Forms.GroupBox
        Me.img_Parametres = New System.Windows.Forms.PictureBox
        Me.Err_ParametreA = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_ParametreB = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_ParametreC = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.HelpProvider = New System.Windows.Forms.HelpProvider
        Me.img_Expert = New System.Windows.Forms.PictureBox
        Me.grp_OptionAssistant = New System.Windows.Forms.GroupBox
        Me.opt_NonOptimisation = New System.Windows.Forms.RadioButton
        Me.opt_Optimisation = New System.Windows.Forms.RadioButton
        Me.grp_PoutresCourbes = New System.Windows.Forms.GroupBox
        Me.txt_kRayon = New System.Windows.Forms.TextBox
        Me.etq_RayonMini = New System.Windows.Forms.Label
        Me.etq_RayonElastique = New System.Windows.Forms.Label
        Me.Err_kRayon = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.grp_Parametres.SuspendLayout()
        Me.grp_Dessin.SuspendLayout()
        CType(Me.img_Parametres, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_ParametreA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_ParametreB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_ParametreC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_Expert, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_OptionAssistant.SuspendLayout()
        Me.grp_PoutresCourbes.SuspendLayout()
        CType(Me.Err_kRayon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grp_Parametres
        '
        Me.grp_Parametres.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Parametres.Controls.Add(Me.chk_DecoupeMontantExtremite)
        Me.grp_Parametres.Controls.Add(Me.cmd_RetablirDefaut)
        Me.grp_Parametres.Controls.Add(Me.etq_UnitB)
        Me.grp_Parametres.Controls.Add(Me.txt_ParametreB)
        Me.grp_Parametres.Controls.Add(Me.etq_ParametreB)
        Me.grp_Parametres.Controls.Add(Me.etq_UnitC)
        Me.grp_Parametres.Controls.Add(Me.txt_ParametreC)
        Me.grp_Parametres.Controls.Add(Me.etq_ParametreC)
        Me.grp_Parametres.Controls.Add(Me.etq_UnitA)
        Me.grp_Parametres.Controls.Add(Me.txt_ParametreA)
        Me.grp_Parametres.Controls.Add(Me.etq_ParametreA)
        Me.grp_Parametres.Location = New System.Drawing.Point(12, 12)
        Me.grp_Parametres.Name = "grp_Parametres"
        Me.grp_Parametres.Size = New System.Drawing.Size(481, 159)
        Me.grp_Parametres.TabIndex = 0
        Me.grp_Parametres.TabStop = False
        Me.grp_Parametres.Text = "grp_Parametres"
        '
        'chk_DecoupeMontantExtremite
        '
        Me.chk_DecoupeMontantExtremite.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_DecoupeMontantExtremite.Location = New System.Drawing.Point(27, 95)
        Me.chk_DecoupeMontantExtremite.Name = "chk_DecoupeMontantExtremite"
        Me.chk_DecoupeMontantExtremite.Size = New System.Drawing.Size(345, 26)
        Me.chk_DecoupeMontantExtremite.TabIndex = 10
        Me.chk_DecoupeMontantExtremite.Text = "chk_DecoupeMontantExtremite"
        Me.chk_DecoupeMontantExtremite.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_DecoupeMontantExtremite.UseVisualStyleBackColor = True
        '
        'cmd_RetablirDefaut
        '
        Me.cmd_RetablirDefaut.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_RetablirDefaut.Location = New System.Drawing.Point(9, 126)
        Me.cmd_RetablirDefaut.Name = "cmd_RetablirDefaut"
        Me.cmd_RetablirDefaut.Size = New System.Drawing.Size(463, 24)
        Me.cmd_RetablirDefaut.TabIndex = 9
        Me.cmd_RetablirDefaut.Text = "Button1"
        Me.cmd_RetablirDefaut.UseVisualStyleBackColor = True
        '
        'etq_UnitB
        '
        Me.etq_UnitB.Location = New System.Drawing.Point(429, 69)
        Me.etq_UnitB.Name = "etq_UnitB"
        Me.etq_UnitB.Size = New System.Drawing.Size(43, 20)
        Me.etq_UnitB.TabIndex = 8
        Me.etq_UnitB.Text = "Label1"
        Me.etq_UnitB.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_ParametreB
        '
        Me.txt_ParametreB.Location = New System.Drawing.Point(359, 69)
        Me.txt_ParametreB.Name = "txt_ParametreB"
        Me.txt_ParametreB.Size = New System.Drawing.Size(64, 20)
        Me.txt_ParametreB.TabIndex = 7
        '
        'etq_ParametreB
        '
        Me.etq_ParametreB.Location = New System.Drawing.Point(6, 68)
        Me.etq_ParametreB.Name = "etq_ParametreB"
        Me.etq_ParametreB.Size = New System.Drawing.Size(347, 20)
        Me.etq_ParametreB.TabIndex = 6
        Me.etq_ParametreB.Text = "Distance minimale d'une ouverture au congé de raccordement : a ="
        Me.etq_ParametreB.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_UnitC
        '
        Me.etq_UnitC.Location = New System.Drawing.Point(429, 43)
        Me.etq_UnitC.Name = "etq_UnitC"
        Me.etq_UnitC.Size = New System.Drawing.Size(43, 20)
        Me.etq_UnitC.TabIndex = 5
        Me.etq_UnitC.Text = "Label1"
        Me.etq_UnitC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_ParametreC
        '
        Me.txt_ParametreC.Location = New System.Drawing.Point(359, 43)
        Me.txt_ParametreC.Name = "txt_ParametreC"
        Me.txt_ParametreC.Size = New System.Drawing.Size(64, 20)
        Me.txt_ParametreC.TabIndex = 4
        '
        'etq_ParametreC
        '
        Me.etq_ParametreC.Location = New System.Drawing.Point(6, 42)
        Me.etq_ParametreC.Name = "etq_ParametreC"
        Me.etq_ParametreC.Size = New System.Drawing.Size(347, 20)
        Me.etq_ParametreC.TabIndex = 3
        Me.etq_ParametreC.Text = "Distance minimale d'une ouverture au congé de raccordement : a ="
        Me.etq_ParametreC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_UnitA
        '
        Me.etq_UnitA.Location = New System.Drawing.Point(429, 17)
        Me.etq_UnitA.Name = "etq_UnitA"
        Me.etq_UnitA.Size = New System.Drawing.Size(43, 20)
        Me.etq_UnitA.TabIndex = 2
        Me.etq_UnitA.Text = "Label1"
        Me.etq_UnitA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_ParametreA
        '
        Me.txt_ParametreA.Location = New System.Drawing.Point(359, 17)
        Me.txt_ParametreA.Name = "txt_ParametreA"
        Me.txt_ParametreA.Size = New System.Drawing.Size(64, 20)
        Me.txt_ParametreA.TabIndex = 1
        '
        'etq_ParametreA
        '
        Me.etq_ParametreA.Location = New System.Drawing.Point(6, 16)
        Me.etq_ParametreA.Name = "etq_ParametreA"
        Me.etq_ParametreA.Size = New System.Drawing.Size(347, 20)
        Me.etq_ParametreA.TabIndex = 0
        Me.etq_ParametreA.Text = "Distance minimale d'une ouverture au congé de raccordement : a ="
        Me.etq_ParametreA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmd_Annuler
        '
        Me.cmd_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Annuler.Location = New System.Drawing.Point(323, 510)
        Me.cmd_Annuler.Name = "cmd_Annuler"
        Me.cmd_Annuler.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Annuler.TabIndex = 8
        Me.cmd_Annuler.Text = "cmd_Annuler"
        Me.cmd_Annuler.UseVisualStyleBackColor = True
        '
        'cmd_Valider
        '
        Me.cmd_Valider.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Valider.Location = New System.Drawing.Point(411, 510)
        Me.cmd_Valider.Name = "cmd_Valider"
        Me.cmd_Valider.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Valider.TabIndex = 7
        Me.cmd_Valider.Text = "cmd_Valider"
        Me.cmd_Valider.UseVisualStyleBackColor = True
        '
        'grp_Dessin
        '
        Me.grp_Dessin.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Dessin.Controls.Add(Me.img_Parametres)
        Me.grp_Dessin.Location = New System.Drawing.Point(12, 177)
        Me.grp_Dessin.Name = "grp_Dessin"
        Me.grp_Dessin.Size = New System.Drawing.Size(481, 181)
        Me.grp_Dessin.TabIndex = 9
        Me.grp_Dessin.TabStop = False
        Me.grp_Dessin.Text = "grp_Dessin"
        '
        'img_Parametres
        '
        Me.img_Parametres.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.img_Parametres.Image = CType(resources.GetObject("img_Parametres.Image"), System.Drawing.Image)
        Me.img_Parametres.Location = New System.Drawing.Point(14, 19)
        Me.img_Parametres.Name = "img_Parametres"
        Me.img_Parametres.Size = New System.Drawing.Size(450, 148)
        Me.img_Parametres.TabIndex = 0
        Me.img_Parametres.TabStop = False
        '
        'Err_ParametreA
        '
        Me.Err_ParametreA.ContainerControl = Me
        '
        'Err_ParametreB
        '
        Me.Err_ParametreB.ContainerControl = Me
        '
        'Err_ParametreC
        '
        Me.Err_ParametreC.ContainerControl = Me
        '
        'img_Expert
        '
        Me.img_Expert.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.img_Expert.Image = CType(resources.GetObject("img_Expert.Image"), System.Drawing.Image)
        Me.img_Expert.Location = New System.Drawing.Point(12, 508)
        Me.img_Expert.Name = "img_Expert"
        Me.img_Expert.Size = New System.Drawing.Size(25, 26)
        Me.img_Expert.TabIndex = 14
        Me.img_Expert.TabStop = False
        '
        'grp_OptionAssistant
        '
        Me.grp_OptionAssistant.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_OptionAssistant.Controls.Add(Me.opt_NonOptimisation)
        Me.grp_OptionAssistant.Controls.Add(Me.opt_Optimisation)
        Me.grp_OptionAssistant.Location = New System.Drawing.Point(12, 431)
        Me.grp_OptionAssistant.Name = "grp_OptionAssistant"
        Me.grp_OptionAssistant.Size = New System.Drawing.Size(481, 73)
        Me.grp_OptionAssistant.TabIndex = 15
        Me.grp_OptionAssistant.TabStop = False
        Me.grp_OptionAssistant.Text = "grp_OptionAssistant"
        '
        'opt_NonOptimisation
        '
        Me.opt_NonOptimisation.AutoSize = True
        Me.opt_NonOptimisation.Location = New System.Drawing.Point(14, 44)
        Me.opt_NonOptimisation.Name = "opt_NonOptimisation"
        Me.opt_NonOptimisation.Size = New System.Drawing.Size(123, 17)
        Me.opt_NonOptimisation.TabIndex = 1
        Me.opt_NonOptimisation.TabStop = True
        Me.opt_NonOptimisation.Text = "opt_NonOptimisation"
        Me.opt_NonOptimisation.UseVisualStyleBackColor = True
        '
        'opt_Optimisation
        '
        Me.opt_Optimisation.AutoSize = True
        Me.opt_Optimisation.Location = New System.Drawing.Point(14, 22)
        Me.opt_Optimisation.Name = "opt_Optimisation"
        Me.opt_Optimisation.Size = New System.Drawing.Size(103, 17)
        Me.opt_Optimisation.TabIndex = 0
        Me.opt_Optimisation.TabStop = True
        Me.opt_Optimisation.Text = "opt_Optimisation"
        Me.opt_Optimisation.UseVisualStyleBackColor = True
        '
        'grp_PoutresCourbes
        '
        Me.grp_PoutresCourbes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_PoutresCourbes.Controls.Add(Me.etq_RayonElastique)
        Me.grp_PoutresCourbes.Controls.Add(Me.txt_kRayon)
        Me.grp_PoutresCourbes.Controls.Add(Me.etq_RayonMini)
        Me.grp_PoutresCourbes.Location = New System.Drawing.Point(12, 364)
        Me.grp_PoutresCourbes.Name = "grp_PoutresCourbes"
        Me.grp_PoutresCourbes.Size = New System.Drawing.Size(481, 61)
        Me.grp_PoutresCourbes.TabIndex = 16
        Me.grp_PoutresCourbes.TabStop = False
        Me.grp_PoutresCourbes.Text = "grp_PoutresCourbes"
        '
        'txt_kRayon
        '
        Me.txt_kRayon.Location = New System.Drawing.Point(240, 25)
        Me.txt_kRayon.Name = "txt_kRayon"
        Me.txt_kRayon.Size = New System.Drawing.Size(64, 20)
        Me.txt_kRayon.TabIndex = 9
        '
        'etq_RayonMini
        '
        Me.etq_RayonMini.Location = New System.Drawing.Point(6, 24)
        Me.etq_RayonMini.Name = "etq_RayonMini"
        Me.etq_RayonMini.Size = New System.Drawing.Size(228, 20)
        Me.etq_RayonMini.TabIndex = 8
        Me.etq_RayonMini.Text = "Rayon miNimal de courbure ="
        Me.etq_RayonMini.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_RayonElastique
        '
        Me.etq_RayonElastique.Location = New System.Drawing.Point(310, 24)
        Me.etq_RayonElastique.Name = "etq_RayonElastique"
        Me.etq_RayonElastique.Size = New System.Drawing.Size(158, 20)
        Me.etq_RayonElastique.TabIndex = 10
        Me.etq_RayonElastique.Text = "x Rayon elastiquE"
        Me.etq_RayonElastique.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Err_kRayon
        '
        Me.Err_kRayon.ContainerControl = Me
        '
        'Frm_OptionDecoupeParametres
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(505, 546)
        Me.Controls.Add(Me.grp_PoutresCourbes)
        Me.Controls.Add(Me.grp_OptionAssistant)
        Me.Controls.Add(Me.img_Expert)
        Me.Controls.Add(Me.grp_Dessin)
        Me.Controls.Add(Me.cmd_Annuler)
        Me.Controls.Add(Me.cmd_Valider)
        Me.Controls.Add(Me.grp_Parametres)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpProvider.SetHelpKeyword(Me, "310")
        Me.HelpProvider.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_OptionDecoupeParametres"
        Me.HelpProvider.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Frm_OptionDecoupeParametres"
        Me.grp_Parametres.ResumeLayout(False)
        Me.grp_Parametres.PerformLayout()
        Me.grp_Dessin.ResumeLayout(False)
        CType(Me.img_Parametres, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_ParametreA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_ParametreB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_ParametreC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_Expert, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_OptionAssistant.ResumeLayout(False)
        Me.grp_OptionAssistant.PerformLayout()
        Me.grp_PoutresCourbes.ResumeLayout(False)
        Me.grp_PoutresCourbes.PerformLayout()
        CType(Me.Err_kRayon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grp_Parametres As System.Windows.Forms.GroupBox
    Friend WithEvents etq_UnitA As System.Windows.Forms.Label
    Friend WithEvents txt_ParametreA As System.Windows.Forms.TextBox
    Friend WithEvents etq_ParametreA As System.Windows.Forms.Label
    Friend WithEvents etq_UnitB As System.Windows.Forms.Label
    Friend WithEvents txt_ParametreB As System.Windows.Forms.TextBox
    Friend WithEvents etq_ParametreB As System.Windows.Forms.Label
    Friend WithEvents etq_UnitC As System.Windows.Forms.Label
    Friend WithEvents txt_ParametreC As System.Windows.Forms.TextBox
    Friend WithEvents etq_ParametreC As System.Windows.Forms.Label
    Friend WithEvents cmd_Annuler As System.Windows.Forms.Button
    Friend WithEvents cmd_Valider As System.Windows.Forms.Button
    Friend WithEvents grp_Dessin As System.Windows.Forms.GroupBox
    Friend WithEvents img_Parametres As System.Windows.Forms.PictureBox
    Friend WithEvents cmd_RetablirDefaut As System.Windows.Forms.Button
    Friend WithEvents Err_ParametreA As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_ParametreB As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_ParametreC As System.Windows.Forms.ErrorProvider
    Friend WithEvents HelpProvider As System.Windows.Forms.HelpProvider
    Friend WithEvents img_Expert As System.Windows.Forms.PictureBox
    Friend WithEvents chk_DecoupeMontantExtremite As System.Windows.Forms.CheckBox
    Friend WithEvents grp_OptionAssistant As System.Windows.Forms.GroupBox
    Friend WithEvents opt_NonOptimisation As System.Windows.Forms.RadioButton
    Friend WithEvents opt_Optimisation As System.Windows.Forms.RadioButton
    Friend WithEvents grp_PoutresCourbes As System.Windows.Forms.GroupBox
    Friend WithEvents etq_RayonElastique As System.Windows.Forms.Label
    Friend WithEvents txt_kRayon As System.Windows.Forms.TextBox
    Friend WithEvents etq_RayonMini As System.Windows.Forms.Label
    Friend WithEvents Err_kRayon As System.Windows.Forms.ErrorProvider

End Class
