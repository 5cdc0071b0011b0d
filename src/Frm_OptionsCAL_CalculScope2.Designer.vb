<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_OptionsCAL_CalculScope2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_OptionsCAL_CalculScope2))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.cmd_RetablirDefautPoutreCourbe = New System.Windows.Forms.Button
        Me.etq_CriterePoutreCourbe = New System.Windows.Forms.Label
        Me.txt_CriterePoutreCourbe = New System.Windows.Forms.TextBox
        Me.etq_DistanceMaintienL = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.etq_ParamCourbes = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.txt_RatioHauteurProfiles = New System.Windows.Forms.TextBox
        Me.chk_RatioHauteurProfiles = New System.Windows.Forms.CheckBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.etq_UnitHauteurProfiles = New System.Windows.Forms.Label
        Me.txt_HauteurProfiles = New System.Windows.Forms.TextBox
        Me.chk_HauteurProfiles = New System.Windows.Forms.CheckBox
        Me.txt_AireSemelles = New System.Windows.Forms.TextBox
        Me.chk_AireSemelles = New System.Windows.Forms.CheckBox
        Me.cmd_RetablirDefautCrossSection = New System.Windows.Forms.Button
        Me.etq_ParamSection = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label20 = New System.Windows.Forms.Label
        Me.cmd_RetablirOuverturesDefaut = New System.Windows.Forms.Button
        Me.etq_PourcentOuverturesRebouchees = New System.Windows.Forms.Label
        Me.txt_PourcentOuvRebou = New System.Windows.Forms.TextBox
        Me.etq_NombreMiniOuvertures = New System.Windows.Forms.Label
        Me.txt_NbMiniOuv = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.etq_Parametres = New System.Windows.Forms.Label
        Me.img_Expert = New System.Windows.Forms.PictureBox
        Me.Err_NbMiniOuv = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_AireSemelles = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_HauteurProfile = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_PoutreCourbe = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_RatioHauteur = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_RatioOuvRebouchees = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Panel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.img_Expert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_NbMiniOuv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_AireSemelles, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_HauteurProfile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_PoutreCourbe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_RatioHauteur, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_RatioOuvRebouchees, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.SystemColors.Window
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.img_Expert)
        Me.Panel1.Location = New System.Drawing.Point(71, 45)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(752, 491)
        Me.Panel1.TabIndex = 8
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.cmd_RetablirDefautPoutreCourbe)
        Me.Panel4.Controls.Add(Me.etq_CriterePoutreCourbe)
        Me.Panel4.Controls.Add(Me.txt_CriterePoutreCourbe)
        Me.Panel4.Controls.Add(Me.etq_DistanceMaintienL)
        Me.Panel4.Controls.Add(Me.Label24)
        Me.Panel4.Controls.Add(Me.etq_ParamCourbes)
        Me.Panel4.Location = New System.Drawing.Point(3, 288)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(516, 149)
        Me.Panel4.TabIndex = 33
        '
        'cmd_RetablirDefautPoutreCourbe
        '
        Me.cmd_RetablirDefautPoutreCourbe.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_RetablirDefautPoutreCourbe.Location = New System.Drawing.Point(25, 99)
        Me.cmd_RetablirDefautPoutreCourbe.Name = "cmd_RetablirDefautPoutreCourbe"
        Me.cmd_RetablirDefautPoutreCourbe.Size = New System.Drawing.Size(458, 24)
        Me.cmd_RetablirDefautPoutreCourbe.TabIndex = 12
        Me.cmd_RetablirDefautPoutreCourbe.Text = "cmd_RetablirDefautPoutreCourbe"
        Me.cmd_RetablirDefautPoutreCourbe.UseVisualStyleBackColor = True
        '
        'etq_CriterePoutreCourbe
        '
        Me.etq_CriterePoutreCourbe.Location = New System.Drawing.Point(58, 64)
        Me.etq_CriterePoutreCourbe.Name = "etq_CriterePoutreCourbe"
        Me.etq_CriterePoutreCourbe.Size = New System.Drawing.Size(301, 16)
        Me.etq_CriterePoutreCourbe.TabIndex = 65
        Me.etq_CriterePoutreCourbe.Text = "etq_CriterePoutreCourbe"
        Me.etq_CriterePoutreCourbe.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_CriterePoutreCourbe
        '
        Me.txt_CriterePoutreCourbe.Location = New System.Drawing.Point(383, 62)
        Me.txt_CriterePoutreCourbe.Name = "txt_CriterePoutreCourbe"
        Me.txt_CriterePoutreCourbe.Size = New System.Drawing.Size(55, 20)
        Me.txt_CriterePoutreCourbe.TabIndex = 11
        '
        'etq_DistanceMaintienL
        '
        Me.etq_DistanceMaintienL.AutoSize = True
        Me.etq_DistanceMaintienL.Location = New System.Drawing.Point(55, 39)
        Me.etq_DistanceMaintienL.Name = "etq_DistanceMaintienL"
        Me.etq_DistanceMaintienL.Size = New System.Drawing.Size(116, 13)
        Me.etq_DistanceMaintienL.TabIndex = 63
        Me.etq_DistanceMaintienL.Text = "etq_DistanceMaintienL"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(364, 65)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(12, 13)
        Me.Label24.TabIndex = 64
        Me.Label24.Text = "/"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'etq_ParamCourbes
        '
        Me.etq_ParamCourbes.AutoSize = True
        Me.etq_ParamCourbes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.etq_ParamCourbes.ForeColor = System.Drawing.Color.DarkRed
        Me.etq_ParamCourbes.Location = New System.Drawing.Point(3, 10)
        Me.etq_ParamCourbes.Name = "etq_ParamCourbes"
        Me.etq_ParamCourbes.Size = New System.Drawing.Size(97, 13)
        Me.etq_ParamCourbes.TabIndex = 2
        Me.etq_ParamCourbes.Text = "etq_ParamCourbes"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.txt_RatioHauteurProfiles)
        Me.Panel3.Controls.Add(Me.chk_RatioHauteurProfiles)
        Me.Panel3.Controls.Add(Me.Label13)
        Me.Panel3.Controls.Add(Me.Label14)
        Me.Panel3.Controls.Add(Me.etq_UnitHauteurProfiles)
        Me.Panel3.Controls.Add(Me.txt_HauteurProfiles)
        Me.Panel3.Controls.Add(Me.chk_HauteurProfiles)
        Me.Panel3.Controls.Add(Me.txt_AireSemelles)
        Me.Panel3.Controls.Add(Me.chk_AireSemelles)
        Me.Panel3.Controls.Add(Me.cmd_RetablirDefautCrossSection)
        Me.Panel3.Controls.Add(Me.etq_ParamSection)
        Me.Panel3.Location = New System.Drawing.Point(3, 129)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(516, 153)
        Me.Panel3.TabIndex = 32
        '
        'txt_RatioHauteurProfiles
        '
        Me.txt_RatioHauteurProfiles.Location = New System.Drawing.Point(379, 84)
        Me.txt_RatioHauteurProfiles.Name = "txt_RatioHauteurProfiles"
        Me.txt_RatioHauteurProfiles.Size = New System.Drawing.Size(55, 20)
        Me.txt_RatioHauteurProfiles.TabIndex = 9
        '
        'chk_RatioHauteurProfiles
        '
        Me.chk_RatioHauteurProfiles.AutoSize = True
        Me.chk_RatioHauteurProfiles.Location = New System.Drawing.Point(35, 86)
        Me.chk_RatioHauteurProfiles.Name = "chk_RatioHauteurProfiles"
        Me.chk_RatioHauteurProfiles.Size = New System.Drawing.Size(147, 17)
        Me.chk_RatioHauteurProfiles.TabIndex = 8
        Me.chk_RatioHauteurProfiles.Text = "chk_RatioHauteurProfiles"
        Me.chk_RatioHauteurProfiles.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(360, 61)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(13, 13)
        Me.Label13.TabIndex = 67
        Me.Label13.Text = "≥"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(339, 61)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(16, 13)
        Me.Label14.TabIndex = 66
        Me.Label14.Text = "ht"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'etq_UnitHauteurProfiles
        '
        Me.etq_UnitHauteurProfiles.AutoSize = True
        Me.etq_UnitHauteurProfiles.Location = New System.Drawing.Point(440, 61)
        Me.etq_UnitHauteurProfiles.Name = "etq_UnitHauteurProfiles"
        Me.etq_UnitHauteurProfiles.Size = New System.Drawing.Size(39, 13)
        Me.etq_UnitHauteurProfiles.TabIndex = 65
        Me.etq_UnitHauteurProfiles.Text = "Label1"
        Me.etq_UnitHauteurProfiles.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_HauteurProfiles
        '
        Me.txt_HauteurProfiles.Location = New System.Drawing.Point(379, 58)
        Me.txt_HauteurProfiles.Name = "txt_HauteurProfiles"
        Me.txt_HauteurProfiles.Size = New System.Drawing.Size(55, 20)
        Me.txt_HauteurProfiles.TabIndex = 7
        '
        'chk_HauteurProfiles
        '
        Me.chk_HauteurProfiles.AutoSize = True
        Me.chk_HauteurProfiles.Location = New System.Drawing.Point(35, 60)
        Me.chk_HauteurProfiles.Name = "chk_HauteurProfiles"
        Me.chk_HauteurProfiles.Size = New System.Drawing.Size(122, 17)
        Me.chk_HauteurProfiles.TabIndex = 6
        Me.chk_HauteurProfiles.Text = "chk_HauteurProfiles"
        Me.chk_HauteurProfiles.UseVisualStyleBackColor = True
        '
        'txt_AireSemelles
        '
        Me.txt_AireSemelles.Location = New System.Drawing.Point(379, 32)
        Me.txt_AireSemelles.Name = "txt_AireSemelles"
        Me.txt_AireSemelles.Size = New System.Drawing.Size(55, 20)
        Me.txt_AireSemelles.TabIndex = 5
        '
        'chk_AireSemelles
        '
        Me.chk_AireSemelles.AutoSize = True
        Me.chk_AireSemelles.Location = New System.Drawing.Point(35, 34)
        Me.chk_AireSemelles.Name = "chk_AireSemelles"
        Me.chk_AireSemelles.Size = New System.Drawing.Size(110, 17)
        Me.chk_AireSemelles.TabIndex = 4
        Me.chk_AireSemelles.Text = "chk_AireSemelles"
        Me.chk_AireSemelles.UseVisualStyleBackColor = True
        '
        'cmd_RetablirDefautCrossSection
        '
        Me.cmd_RetablirDefautCrossSection.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_RetablirDefautCrossSection.Location = New System.Drawing.Point(25, 115)
        Me.cmd_RetablirDefautCrossSection.Name = "cmd_RetablirDefautCrossSection"
        Me.cmd_RetablirDefautCrossSection.Size = New System.Drawing.Size(458, 24)
        Me.cmd_RetablirDefautCrossSection.TabIndex = 10
        Me.cmd_RetablirDefautCrossSection.Text = "cmd_RetablirDefautCrossSection"
        Me.cmd_RetablirDefautCrossSection.UseVisualStyleBackColor = True
        '
        'etq_ParamSection
        '
        Me.etq_ParamSection.AutoSize = True
        Me.etq_ParamSection.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.etq_ParamSection.ForeColor = System.Drawing.Color.DarkRed
        Me.etq_ParamSection.Location = New System.Drawing.Point(3, 10)
        Me.etq_ParamSection.Name = "etq_ParamSection"
        Me.etq_ParamSection.Size = New System.Drawing.Size(94, 13)
        Me.etq_ParamSection.TabIndex = 2
        Me.etq_ParamSection.Text = "etq_ParamSection"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Controls.Add(Me.cmd_RetablirOuverturesDefaut)
        Me.Panel2.Controls.Add(Me.etq_PourcentOuverturesRebouchees)
        Me.Panel2.Controls.Add(Me.txt_PourcentOuvRebou)
        Me.Panel2.Controls.Add(Me.etq_NombreMiniOuvertures)
        Me.Panel2.Controls.Add(Me.txt_NbMiniOuv)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.etq_Parametres)
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(516, 120)
        Me.Panel2.TabIndex = 31
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(440, 56)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(43, 20)
        Me.Label20.TabIndex = 71
        Me.Label20.Text = "%"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmd_RetablirOuverturesDefaut
        '
        Me.cmd_RetablirOuverturesDefaut.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_RetablirOuverturesDefaut.Location = New System.Drawing.Point(25, 82)
        Me.cmd_RetablirOuverturesDefaut.Name = "cmd_RetablirOuverturesDefaut"
        Me.cmd_RetablirOuverturesDefaut.Size = New System.Drawing.Size(458, 24)
        Me.cmd_RetablirOuverturesDefaut.TabIndex = 3
        Me.cmd_RetablirOuverturesDefaut.Text = "cmd_RetablirOuverturesDefaut"
        Me.cmd_RetablirOuverturesDefaut.UseVisualStyleBackColor = True
        '
        'etq_PourcentOuverturesRebouchees
        '
        Me.etq_PourcentOuverturesRebouchees.AutoSize = True
        Me.etq_PourcentOuverturesRebouchees.Location = New System.Drawing.Point(51, 59)
        Me.etq_PourcentOuverturesRebouchees.Name = "etq_PourcentOuverturesRebouchees"
        Me.etq_PourcentOuverturesRebouchees.Size = New System.Drawing.Size(184, 13)
        Me.etq_PourcentOuverturesRebouchees.TabIndex = 68
        Me.etq_PourcentOuverturesRebouchees.Text = "etq_PourcentOuverturesRebouchees"
        '
        'txt_PourcentOuvRebou
        '
        Me.txt_PourcentOuvRebou.Location = New System.Drawing.Point(379, 56)
        Me.txt_PourcentOuvRebou.Name = "txt_PourcentOuvRebou"
        Me.txt_PourcentOuvRebou.Size = New System.Drawing.Size(55, 20)
        Me.txt_PourcentOuvRebou.TabIndex = 2
        '
        'etq_NombreMiniOuvertures
        '
        Me.etq_NombreMiniOuvertures.AutoSize = True
        Me.etq_NombreMiniOuvertures.Location = New System.Drawing.Point(51, 33)
        Me.etq_NombreMiniOuvertures.Name = "etq_NombreMiniOuvertures"
        Me.etq_NombreMiniOuvertures.Size = New System.Drawing.Size(136, 13)
        Me.etq_NombreMiniOuvertures.TabIndex = 64
        Me.etq_NombreMiniOuvertures.Text = "etq_NombreMiniOuvertures"
        '
        'txt_NbMiniOuv
        '
        Me.txt_NbMiniOuv.Location = New System.Drawing.Point(379, 30)
        Me.txt_NbMiniOuv.Name = "txt_NbMiniOuv"
        Me.txt_NbMiniOuv.Size = New System.Drawing.Size(55, 20)
        Me.txt_NbMiniOuv.TabIndex = 1
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(339, 34)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(13, 13)
        Me.Label16.TabIndex = 66
        Me.Label16.Text = "n"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(360, 34)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(13, 13)
        Me.Label15.TabIndex = 67
        Me.Label15.Text = "≥"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        'Err_NbMiniOuv
        '
        Me.Err_NbMiniOuv.ContainerControl = Me
        '
        'Err_AireSemelles
        '
        Me.Err_AireSemelles.ContainerControl = Me
        '
        'Err_HauteurProfile
        '
        Me.Err_HauteurProfile.ContainerControl = Me
        '
        'Err_PoutreCourbe
        '
        Me.Err_PoutreCourbe.ContainerControl = Me
        '
        'Err_RatioHauteur
        '
        Me.Err_RatioHauteur.ContainerControl = Me
        '
        'Err_RatioOuvRebouchees
        '
        Me.Err_RatioOuvRebouchees.ContainerControl = Me
        '
        'Frm_OptionsCAL_CalculScope2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(894, 580)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Frm_OptionsCAL_CalculScope2"
        Me.Text = "Frm_OptionsCAL_CalculScope2"
        Me.Panel1.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.img_Expert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_NbMiniOuv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_AireSemelles, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_HauteurProfile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_PoutreCourbe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_RatioHauteur, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_RatioOuvRebouchees, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents etq_Parametres As System.Windows.Forms.Label
    Friend WithEvents img_Expert As System.Windows.Forms.PictureBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents etq_ParamSection As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents cmd_RetablirOuverturesDefaut As System.Windows.Forms.Button
    Friend WithEvents etq_PourcentOuverturesRebouchees As System.Windows.Forms.Label
    Friend WithEvents txt_PourcentOuvRebou As System.Windows.Forms.TextBox
    Friend WithEvents etq_NombreMiniOuvertures As System.Windows.Forms.Label
    Friend WithEvents txt_NbMiniOuv As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents etq_ParamCourbes As System.Windows.Forms.Label
    Friend WithEvents txt_RatioHauteurProfiles As System.Windows.Forms.TextBox
    Friend WithEvents chk_RatioHauteurProfiles As System.Windows.Forms.CheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents etq_UnitHauteurProfiles As System.Windows.Forms.Label
    Friend WithEvents txt_HauteurProfiles As System.Windows.Forms.TextBox
    Friend WithEvents chk_HauteurProfiles As System.Windows.Forms.CheckBox
    Friend WithEvents txt_AireSemelles As System.Windows.Forms.TextBox
    Friend WithEvents chk_AireSemelles As System.Windows.Forms.CheckBox
    Friend WithEvents cmd_RetablirDefautCrossSection As System.Windows.Forms.Button
    Friend WithEvents cmd_RetablirDefautPoutreCourbe As System.Windows.Forms.Button
    Friend WithEvents etq_CriterePoutreCourbe As System.Windows.Forms.Label
    Friend WithEvents txt_CriterePoutreCourbe As System.Windows.Forms.TextBox
    Friend WithEvents etq_DistanceMaintienL As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Err_NbMiniOuv As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_AireSemelles As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_HauteurProfile As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_PoutreCourbe As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_RatioHauteur As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_RatioOuvRebouchees As System.Windows.Forms.ErrorProvider
End Class
