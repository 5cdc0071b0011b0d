<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_ConfigNEW_DataBases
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
        Me.components = New System.ComponentModel.Container()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chk_EC3 = New System.Windows.Forms.CheckBox()
        Me.chk_GeneralisedDataBases = New System.Windows.Forms.CheckBox()
        Me.chk_Sauvegarde = New System.Windows.Forms.CheckBox()
        Me.etq_OptionsExpert = New System.Windows.Forms.Label()
        Me.etq_UpdatedDataBases = New System.Windows.Forms.Label()
        Me.btn_EffacerFichiersWeb = New System.Windows.Forms.Button()
        Me.txt_NbFichiersWeb = New System.Windows.Forms.TextBox()
        Me.etq_NbFichiersWeb = New System.Windows.Forms.Label()
        Me.cmb_ChoixAcier = New System.Windows.Forms.ComboBox()
        Me.chk_AciersNonCompatibleEpaisseur = New System.Windows.Forms.CheckBox()
        Me.etq_ChoixSteel = New System.Windows.Forms.Label()
        Me.chk_HideProfileFilter = New System.Windows.Forms.CheckBox()
        Me.txt_FiltreSoft = New System.Windows.Forms.TextBox()
        Me.etq_FiltreSolft = New System.Windows.Forms.Label()
        Me.etq_VersionSteel = New System.Windows.Forms.Label()
        Me.etq_VersionProfiles = New System.Windows.Forms.Label()
        Me.etq_ClickToEdit = New System.Windows.Forms.Label()
        Me.txt_Acier = New System.Windows.Forms.TextBox()
        Me.etq_Acier = New System.Windows.Forms.Label()
        Me.txt_Profiles = New System.Windows.Forms.TextBox()
        Me.etq_Profiles = New System.Windows.Forms.Label()
        Me.txt_Bac = New System.Windows.Forms.TextBox()
        Me.etq_Bac = New System.Windows.Forms.Label()
        Me.txt_Hilti = New System.Windows.Forms.TextBox()
        Me.etq_Hilti = New System.Windows.Forms.Label()
        Me.txt_Studs = New System.Windows.Forms.TextBox()
        Me.etq_Studs = New System.Windows.Forms.Label()
        Me.etq_DataBases = New System.Windows.Forms.Label()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.SystemColors.Window
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.chk_EC3)
        Me.Panel1.Controls.Add(Me.chk_GeneralisedDataBases)
        Me.Panel1.Controls.Add(Me.chk_Sauvegarde)
        Me.Panel1.Controls.Add(Me.etq_OptionsExpert)
        Me.Panel1.Controls.Add(Me.etq_UpdatedDataBases)
        Me.Panel1.Controls.Add(Me.btn_EffacerFichiersWeb)
        Me.Panel1.Controls.Add(Me.txt_NbFichiersWeb)
        Me.Panel1.Controls.Add(Me.etq_NbFichiersWeb)
        Me.Panel1.Controls.Add(Me.cmb_ChoixAcier)
        Me.Panel1.Controls.Add(Me.chk_AciersNonCompatibleEpaisseur)
        Me.Panel1.Controls.Add(Me.etq_ChoixSteel)
        Me.Panel1.Controls.Add(Me.chk_HideProfileFilter)
        Me.Panel1.Controls.Add(Me.txt_FiltreSoft)
        Me.Panel1.Controls.Add(Me.etq_FiltreSolft)
        Me.Panel1.Controls.Add(Me.etq_VersionSteel)
        Me.Panel1.Controls.Add(Me.etq_VersionProfiles)
        Me.Panel1.Controls.Add(Me.etq_ClickToEdit)
        Me.Panel1.Controls.Add(Me.txt_Acier)
        Me.Panel1.Controls.Add(Me.etq_Acier)
        Me.Panel1.Controls.Add(Me.txt_Profiles)
        Me.Panel1.Controls.Add(Me.etq_Profiles)
        Me.Panel1.Controls.Add(Me.txt_Bac)
        Me.Panel1.Controls.Add(Me.etq_Bac)
        Me.Panel1.Controls.Add(Me.txt_Hilti)
        Me.Panel1.Controls.Add(Me.etq_Hilti)
        Me.Panel1.Controls.Add(Me.txt_Studs)
        Me.Panel1.Controls.Add(Me.etq_Studs)
        Me.Panel1.Controls.Add(Me.etq_DataBases)
        Me.Panel1.Location = New System.Drawing.Point(109, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(547, 447)
        Me.Panel1.TabIndex = 5
        '
        'chk_EC3
        '
        Me.chk_EC3.AutoSize = True
        Me.chk_EC3.Location = New System.Drawing.Point(42, 331)
        Me.chk_EC3.Name = "chk_EC3"
        Me.chk_EC3.Size = New System.Drawing.Size(70, 17)
        Me.chk_EC3.TabIndex = 36
        Me.chk_EC3.Text = "chk_EC3"
        Me.chk_EC3.UseVisualStyleBackColor = True
        '
        'chk_GeneralisedDataBases
        '
        Me.chk_GeneralisedDataBases.AutoSize = True
        Me.chk_GeneralisedDataBases.Location = New System.Drawing.Point(42, 313)
        Me.chk_GeneralisedDataBases.Name = "chk_GeneralisedDataBases"
        Me.chk_GeneralisedDataBases.Size = New System.Drawing.Size(158, 17)
        Me.chk_GeneralisedDataBases.TabIndex = 35
        Me.chk_GeneralisedDataBases.Text = "chk_GeneralisedDataBases"
        Me.chk_GeneralisedDataBases.UseVisualStyleBackColor = True
        '
        'chk_Sauvegarde
        '
        Me.chk_Sauvegarde.AutoSize = True
        Me.chk_Sauvegarde.Location = New System.Drawing.Point(219, 313)
        Me.chk_Sauvegarde.Name = "chk_Sauvegarde"
        Me.chk_Sauvegarde.Size = New System.Drawing.Size(108, 17)
        Me.chk_Sauvegarde.TabIndex = 34
        Me.chk_Sauvegarde.Text = "chk_Sauvegarde"
        Me.chk_Sauvegarde.UseVisualStyleBackColor = True
        '
        'etq_OptionsExpert
        '
        Me.etq_OptionsExpert.AutoSize = True
        Me.etq_OptionsExpert.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.etq_OptionsExpert.ForeColor = System.Drawing.Color.DarkRed
        Me.etq_OptionsExpert.Location = New System.Drawing.Point(14, 297)
        Me.etq_OptionsExpert.Name = "etq_OptionsExpert"
        Me.etq_OptionsExpert.Size = New System.Drawing.Size(94, 13)
        Me.etq_OptionsExpert.TabIndex = 33
        Me.etq_OptionsExpert.Text = "etq_OptionsExpert"
        '
        'etq_UpdatedDataBases
        '
        Me.etq_UpdatedDataBases.AutoSize = True
        Me.etq_UpdatedDataBases.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.etq_UpdatedDataBases.ForeColor = System.Drawing.Color.DarkRed
        Me.etq_UpdatedDataBases.Location = New System.Drawing.Point(14, 246)
        Me.etq_UpdatedDataBases.Name = "etq_UpdatedDataBases"
        Me.etq_UpdatedDataBases.Size = New System.Drawing.Size(121, 13)
        Me.etq_UpdatedDataBases.TabIndex = 32
        Me.etq_UpdatedDataBases.Text = "etq_UpdatedDataBases"
        '
        'btn_EffacerFichiersWeb
        '
        Me.btn_EffacerFichiersWeb.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_EffacerFichiersWeb.Location = New System.Drawing.Point(277, 262)
        Me.btn_EffacerFichiersWeb.Name = "btn_EffacerFichiersWeb"
        Me.btn_EffacerFichiersWeb.Size = New System.Drawing.Size(253, 23)
        Me.btn_EffacerFichiersWeb.TabIndex = 31
        Me.btn_EffacerFichiersWeb.Text = "btn_EffacerFichiersWeb"
        Me.btn_EffacerFichiersWeb.UseVisualStyleBackColor = True
        '
        'txt_NbFichiersWeb
        '
        Me.txt_NbFichiersWeb.Cursor = System.Windows.Forms.Cursors.Default
        Me.txt_NbFichiersWeb.Location = New System.Drawing.Point(219, 264)
        Me.txt_NbFichiersWeb.Name = "txt_NbFichiersWeb"
        Me.txt_NbFichiersWeb.Size = New System.Drawing.Size(52, 20)
        Me.txt_NbFichiersWeb.TabIndex = 30
        '
        'etq_NbFichiersWeb
        '
        Me.etq_NbFichiersWeb.Location = New System.Drawing.Point(21, 264)
        Me.etq_NbFichiersWeb.Name = "etq_NbFichiersWeb"
        Me.etq_NbFichiersWeb.Size = New System.Drawing.Size(192, 19)
        Me.etq_NbFichiersWeb.TabIndex = 29
        Me.etq_NbFichiersWeb.Text = "etq_NbFichiersWeb"
        Me.etq_NbFichiersWeb.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmb_ChoixAcier
        '
        Me.cmb_ChoixAcier.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmb_ChoixAcier.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_ChoixAcier.FormattingEnabled = True
        Me.cmb_ChoixAcier.Location = New System.Drawing.Point(219, 217)
        Me.cmb_ChoixAcier.Name = "cmb_ChoixAcier"
        Me.cmb_ChoixAcier.Size = New System.Drawing.Size(323, 21)
        Me.cmb_ChoixAcier.TabIndex = 28
        '
        'chk_AciersNonCompatibleEpaisseur
        '
        Me.chk_AciersNonCompatibleEpaisseur.AutoSize = True
        Me.chk_AciersNonCompatibleEpaisseur.Location = New System.Drawing.Point(219, 197)
        Me.chk_AciersNonCompatibleEpaisseur.Name = "chk_AciersNonCompatibleEpaisseur"
        Me.chk_AciersNonCompatibleEpaisseur.Size = New System.Drawing.Size(197, 17)
        Me.chk_AciersNonCompatibleEpaisseur.TabIndex = 27
        Me.chk_AciersNonCompatibleEpaisseur.Text = "chk_AciersNonCompatibleEpaisseur"
        Me.chk_AciersNonCompatibleEpaisseur.UseVisualStyleBackColor = True
        '
        'etq_ChoixSteel
        '
        Me.etq_ChoixSteel.Location = New System.Drawing.Point(17, 217)
        Me.etq_ChoixSteel.Name = "etq_ChoixSteel"
        Me.etq_ChoixSteel.Size = New System.Drawing.Size(196, 18)
        Me.etq_ChoixSteel.TabIndex = 26
        Me.etq_ChoixSteel.Text = "etq_ChoixSteel"
        Me.etq_ChoixSteel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk_HideProfileFilter
        '
        Me.chk_HideProfileFilter.AutoSize = True
        Me.chk_HideProfileFilter.Location = New System.Drawing.Point(219, 150)
        Me.chk_HideProfileFilter.Name = "chk_HideProfileFilter"
        Me.chk_HideProfileFilter.Size = New System.Drawing.Size(123, 17)
        Me.chk_HideProfileFilter.TabIndex = 25
        Me.chk_HideProfileFilter.Text = "chk_HideProfileFilter"
        Me.chk_HideProfileFilter.UseVisualStyleBackColor = True
        '
        'txt_FiltreSoft
        '
        Me.txt_FiltreSoft.Location = New System.Drawing.Point(219, 126)
        Me.txt_FiltreSoft.Name = "txt_FiltreSoft"
        Me.txt_FiltreSoft.Size = New System.Drawing.Size(101, 20)
        Me.txt_FiltreSoft.TabIndex = 24
        '
        'etq_FiltreSolft
        '
        Me.etq_FiltreSolft.Location = New System.Drawing.Point(83, 129)
        Me.etq_FiltreSolft.Name = "etq_FiltreSolft"
        Me.etq_FiltreSolft.Size = New System.Drawing.Size(130, 17)
        Me.etq_FiltreSolft.TabIndex = 23
        Me.etq_FiltreSolft.Text = "etq_FiltreSolft"
        Me.etq_FiltreSolft.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_VersionSteel
        '
        Me.etq_VersionSteel.ForeColor = System.Drawing.Color.DarkRed
        Me.etq_VersionSteel.Location = New System.Drawing.Point(389, 174)
        Me.etq_VersionSteel.Name = "etq_VersionSteel"
        Me.etq_VersionSteel.Size = New System.Drawing.Size(97, 17)
        Me.etq_VersionSteel.TabIndex = 22
        Me.etq_VersionSteel.Text = "etq_VersionSteel"
        Me.etq_VersionSteel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'etq_VersionProfiles
        '
        Me.etq_VersionProfiles.ForeColor = System.Drawing.Color.DarkRed
        Me.etq_VersionProfiles.Location = New System.Drawing.Point(389, 104)
        Me.etq_VersionProfiles.Name = "etq_VersionProfiles"
        Me.etq_VersionProfiles.Size = New System.Drawing.Size(97, 17)
        Me.etq_VersionProfiles.TabIndex = 21
        Me.etq_VersionProfiles.Text = "etq_VersionProfiles"
        Me.etq_VersionProfiles.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'etq_ClickToEdit
        '
        Me.etq_ClickToEdit.AutoSize = True
        Me.etq_ClickToEdit.ForeColor = System.Drawing.Color.Blue
        Me.etq_ClickToEdit.Location = New System.Drawing.Point(222, 12)
        Me.etq_ClickToEdit.Name = "etq_ClickToEdit"
        Me.etq_ClickToEdit.Size = New System.Drawing.Size(82, 13)
        Me.etq_ClickToEdit.TabIndex = 20
        Me.etq_ClickToEdit.Text = "etq_ClickToEdit"
        '
        'txt_Acier
        '
        Me.txt_Acier.Cursor = System.Windows.Forms.Cursors.Default
        Me.txt_Acier.Location = New System.Drawing.Point(219, 173)
        Me.txt_Acier.Name = "txt_Acier"
        Me.txt_Acier.Size = New System.Drawing.Size(164, 20)
        Me.txt_Acier.TabIndex = 19
        '
        'etq_Acier
        '
        Me.etq_Acier.Location = New System.Drawing.Point(26, 173)
        Me.etq_Acier.Name = "etq_Acier"
        Me.etq_Acier.Size = New System.Drawing.Size(187, 18)
        Me.etq_Acier.TabIndex = 18
        Me.etq_Acier.Text = "etq_Acier"
        Me.etq_Acier.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Profiles
        '
        Me.txt_Profiles.Cursor = System.Windows.Forms.Cursors.Hand
        Me.txt_Profiles.Location = New System.Drawing.Point(219, 103)
        Me.txt_Profiles.Name = "txt_Profiles"
        Me.txt_Profiles.Size = New System.Drawing.Size(164, 20)
        Me.txt_Profiles.TabIndex = 17
        '
        'etq_Profiles
        '
        Me.etq_Profiles.Location = New System.Drawing.Point(26, 103)
        Me.etq_Profiles.Name = "etq_Profiles"
        Me.etq_Profiles.Size = New System.Drawing.Size(187, 18)
        Me.etq_Profiles.TabIndex = 16
        Me.etq_Profiles.Text = "etq_Profiles"
        Me.etq_Profiles.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Bac
        '
        Me.txt_Bac.Cursor = System.Windows.Forms.Cursors.Hand
        Me.txt_Bac.Location = New System.Drawing.Point(219, 80)
        Me.txt_Bac.Name = "txt_Bac"
        Me.txt_Bac.Size = New System.Drawing.Size(164, 20)
        Me.txt_Bac.TabIndex = 15
        '
        'etq_Bac
        '
        Me.etq_Bac.Location = New System.Drawing.Point(29, 81)
        Me.etq_Bac.Name = "etq_Bac"
        Me.etq_Bac.Size = New System.Drawing.Size(184, 17)
        Me.etq_Bac.TabIndex = 14
        Me.etq_Bac.Text = "etq_Bac"
        Me.etq_Bac.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Hilti
        '
        Me.txt_Hilti.Cursor = System.Windows.Forms.Cursors.Hand
        Me.txt_Hilti.Location = New System.Drawing.Point(219, 57)
        Me.txt_Hilti.Name = "txt_Hilti"
        Me.txt_Hilti.Size = New System.Drawing.Size(164, 20)
        Me.txt_Hilti.TabIndex = 13
        '
        'etq_Hilti
        '
        Me.etq_Hilti.Location = New System.Drawing.Point(29, 58)
        Me.etq_Hilti.Name = "etq_Hilti"
        Me.etq_Hilti.Size = New System.Drawing.Size(184, 17)
        Me.etq_Hilti.TabIndex = 12
        Me.etq_Hilti.Text = "etq_Hilti"
        Me.etq_Hilti.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Studs
        '
        Me.txt_Studs.Cursor = System.Windows.Forms.Cursors.Hand
        Me.txt_Studs.Location = New System.Drawing.Point(219, 34)
        Me.txt_Studs.Name = "txt_Studs"
        Me.txt_Studs.Size = New System.Drawing.Size(164, 20)
        Me.txt_Studs.TabIndex = 11
        '
        'etq_Studs
        '
        Me.etq_Studs.Location = New System.Drawing.Point(29, 35)
        Me.etq_Studs.Name = "etq_Studs"
        Me.etq_Studs.Size = New System.Drawing.Size(184, 17)
        Me.etq_Studs.TabIndex = 10
        Me.etq_Studs.Text = "etq_Studs"
        Me.etq_Studs.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_DataBases
        '
        Me.etq_DataBases.AutoSize = True
        Me.etq_DataBases.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.etq_DataBases.ForeColor = System.Drawing.Color.DarkRed
        Me.etq_DataBases.Location = New System.Drawing.Point(14, 12)
        Me.etq_DataBases.Name = "etq_DataBases"
        Me.etq_DataBases.Size = New System.Drawing.Size(80, 13)
        Me.etq_DataBases.TabIndex = 2
        Me.etq_DataBases.Text = "etq_DataBases"
        '
        'Frm_ConfigNEW_DataBases
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(764, 493)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Frm_ConfigNEW_DataBases"
        Me.Text = "Frm_OptionsNEW_DataBases"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents etq_DataBases As System.Windows.Forms.Label
    Friend WithEvents txt_Acier As System.Windows.Forms.TextBox
    Friend WithEvents etq_Acier As System.Windows.Forms.Label
    Friend WithEvents txt_Profiles As System.Windows.Forms.TextBox
    Friend WithEvents etq_Profiles As System.Windows.Forms.Label
    Friend WithEvents txt_Bac As System.Windows.Forms.TextBox
    Friend WithEvents etq_Bac As System.Windows.Forms.Label
    Friend WithEvents txt_Hilti As System.Windows.Forms.TextBox
    Friend WithEvents etq_Hilti As System.Windows.Forms.Label
    Friend WithEvents txt_Studs As System.Windows.Forms.TextBox
    Friend WithEvents etq_Studs As System.Windows.Forms.Label
    Friend WithEvents etq_ClickToEdit As System.Windows.Forms.Label
    Friend WithEvents etq_VersionSteel As System.Windows.Forms.Label
    Friend WithEvents etq_VersionProfiles As System.Windows.Forms.Label
    Friend WithEvents txt_FiltreSoft As System.Windows.Forms.TextBox
    Friend WithEvents etq_FiltreSolft As System.Windows.Forms.Label
    Friend WithEvents chk_HideProfileFilter As System.Windows.Forms.CheckBox
    Friend WithEvents cmb_ChoixAcier As System.Windows.Forms.ComboBox
    Friend WithEvents chk_AciersNonCompatibleEpaisseur As System.Windows.Forms.CheckBox
    Friend WithEvents etq_ChoixSteel As System.Windows.Forms.Label
    Friend WithEvents etq_UpdatedDataBases As System.Windows.Forms.Label
    Friend WithEvents btn_EffacerFichiersWeb As System.Windows.Forms.Button
    Friend WithEvents txt_NbFichiersWeb As System.Windows.Forms.TextBox
    Friend WithEvents etq_NbFichiersWeb As System.Windows.Forms.Label
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents etq_OptionsExpert As System.Windows.Forms.Label
    Friend WithEvents chk_GeneralisedDataBases As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Sauvegarde As System.Windows.Forms.CheckBox
    Friend WithEvents chk_EC3 As System.Windows.Forms.CheckBox
End Class
