<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_ExportBIM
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_ExportBIM))
        Me.cmd_Annuler = New System.Windows.Forms.Button()
        Me.cmd_Valider = New System.Windows.Forms.Button()
        Me.grp_Donnees = New System.Windows.Forms.GroupBox()
        Me.txt_ContreF = New System.Windows.Forms.TextBox()
        Me.etq_UnitContreF = New System.Windows.Forms.Label()
        Me.etq_Contrefleche = New System.Windows.Forms.Label()
        Me.cmb_Format = New System.Windows.Forms.ComboBox()
        Me.etq_Format = New System.Windows.Forms.Label()
        Me.grp_ConnexionAbsente = New System.Windows.Forms.GroupBox()
        Me.img_Wait = New System.Windows.Forms.PictureBox()
        Me.etq_WarningConnexion2 = New System.Windows.Forms.Label()
        Me.img_WarningForces = New System.Windows.Forms.PictureBox()
        Me.etq_WarningConnexion = New System.Windows.Forms.Label()
        Me.grp_Export = New System.Windows.Forms.GroupBox()
        Me.etq_Etape = New System.Windows.Forms.Label()
        Me.etq_EnCours = New System.Windows.Forms.Label()
        Me.cmd_OpenDir = New System.Windows.Forms.Button()
        Me.Err_ContreF = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.BtnCopyJson = New System.Windows.Forms.Button()
        Me.HelpButton = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.grp_Donnees.SuspendLayout()
        Me.grp_ConnexionAbsente.SuspendLayout()
        CType(Me.img_Wait, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_WarningForces, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Export.SuspendLayout()
        CType(Me.Err_ContreF, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmd_Annuler
        '
        Me.cmd_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Annuler.Location = New System.Drawing.Point(281, 227)
        Me.cmd_Annuler.Name = "cmd_Annuler"
        Me.cmd_Annuler.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Annuler.TabIndex = 20
        Me.cmd_Annuler.Text = "cmd_Annuler"
        Me.cmd_Annuler.UseVisualStyleBackColor = True
        '
        'cmd_Valider
        '
        Me.cmd_Valider.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Valider.Location = New System.Drawing.Point(193, 227)
        Me.cmd_Valider.Name = "cmd_Valider"
        Me.cmd_Valider.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Valider.TabIndex = 19
        Me.cmd_Valider.Text = "cmd_Valider"
        Me.cmd_Valider.UseVisualStyleBackColor = True
        '
        'grp_Donnees
        '
        Me.grp_Donnees.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Donnees.Controls.Add(Me.txt_ContreF)
        Me.grp_Donnees.Controls.Add(Me.etq_UnitContreF)
        Me.grp_Donnees.Controls.Add(Me.etq_Contrefleche)
        Me.grp_Donnees.Controls.Add(Me.cmb_Format)
        Me.grp_Donnees.Controls.Add(Me.etq_Format)
        Me.grp_Donnees.Location = New System.Drawing.Point(12, 12)
        Me.grp_Donnees.Name = "grp_Donnees"
        Me.grp_Donnees.Size = New System.Drawing.Size(351, 100)
        Me.grp_Donnees.TabIndex = 21
        Me.grp_Donnees.TabStop = False
        Me.grp_Donnees.Text = "grp_Donnees"
        '
        'txt_ContreF
        '
        Me.txt_ContreF.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_ContreF.Location = New System.Drawing.Point(186, 58)
        Me.txt_ContreF.MaxLength = 12
        Me.txt_ContreF.Name = "txt_ContreF"
        Me.txt_ContreF.Size = New System.Drawing.Size(62, 20)
        Me.txt_ContreF.TabIndex = 49
        '
        'etq_UnitContreF
        '
        Me.etq_UnitContreF.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_UnitContreF.AutoSize = True
        Me.etq_UnitContreF.Location = New System.Drawing.Point(254, 61)
        Me.etq_UnitContreF.Name = "etq_UnitContreF"
        Me.etq_UnitContreF.Size = New System.Drawing.Size(23, 13)
        Me.etq_UnitContreF.TabIndex = 50
        Me.etq_UnitContreF.Text = "mm"
        Me.etq_UnitContreF.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'etq_Contrefleche
        '
        Me.etq_Contrefleche.AutoSize = True
        Me.etq_Contrefleche.Location = New System.Drawing.Point(20, 65)
        Me.etq_Contrefleche.Name = "etq_Contrefleche"
        Me.etq_Contrefleche.Size = New System.Drawing.Size(88, 13)
        Me.etq_Contrefleche.TabIndex = 32
        Me.etq_Contrefleche.Text = "etq_Contrefleche"
        '
        'cmb_Format
        '
        Me.cmb_Format.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Format.FormattingEnabled = True
        Me.cmb_Format.Location = New System.Drawing.Point(186, 29)
        Me.cmb_Format.Name = "cmb_Format"
        Me.cmb_Format.Size = New System.Drawing.Size(150, 21)
        Me.cmb_Format.TabIndex = 31
        '
        'etq_Format
        '
        Me.etq_Format.AutoSize = True
        Me.etq_Format.Location = New System.Drawing.Point(20, 32)
        Me.etq_Format.Name = "etq_Format"
        Me.etq_Format.Size = New System.Drawing.Size(60, 13)
        Me.etq_Format.TabIndex = 0
        Me.etq_Format.Text = "etq_Format"
        '
        'grp_ConnexionAbsente
        '
        Me.grp_ConnexionAbsente.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_ConnexionAbsente.Controls.Add(Me.img_Wait)
        Me.grp_ConnexionAbsente.Controls.Add(Me.etq_WarningConnexion2)
        Me.grp_ConnexionAbsente.Controls.Add(Me.img_WarningForces)
        Me.grp_ConnexionAbsente.Controls.Add(Me.etq_WarningConnexion)
        Me.grp_ConnexionAbsente.Location = New System.Drawing.Point(12, 342)
        Me.grp_ConnexionAbsente.Name = "grp_ConnexionAbsente"
        Me.grp_ConnexionAbsente.Size = New System.Drawing.Size(351, 104)
        Me.grp_ConnexionAbsente.TabIndex = 22
        Me.grp_ConnexionAbsente.TabStop = False
        Me.grp_ConnexionAbsente.Text = "grp_ConnexionAbsente"
        '
        'img_Wait
        '
        Me.img_Wait.Location = New System.Drawing.Point(221, -15)
        Me.img_Wait.Name = "img_Wait"
        Me.img_Wait.Size = New System.Drawing.Size(60, 60)
        Me.img_Wait.TabIndex = 3
        Me.img_Wait.TabStop = False
        '
        'etq_WarningConnexion2
        '
        Me.etq_WarningConnexion2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_WarningConnexion2.Location = New System.Drawing.Point(37, 44)
        Me.etq_WarningConnexion2.Name = "etq_WarningConnexion2"
        Me.etq_WarningConnexion2.Size = New System.Drawing.Size(299, 16)
        Me.etq_WarningConnexion2.TabIndex = 33
        Me.etq_WarningConnexion2.Text = "etq_WarningConnexion2"
        '
        'img_WarningForces
        '
        Me.img_WarningForces.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.img_WarningForces.Image = CType(resources.GetObject("img_WarningForces.Image"), System.Drawing.Image)
        Me.img_WarningForces.Location = New System.Drawing.Point(6, 19)
        Me.img_WarningForces.Name = "img_WarningForces"
        Me.img_WarningForces.Size = New System.Drawing.Size(25, 26)
        Me.img_WarningForces.TabIndex = 32
        Me.img_WarningForces.TabStop = False
        '
        'etq_WarningConnexion
        '
        Me.etq_WarningConnexion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_WarningConnexion.Location = New System.Drawing.Point(37, 19)
        Me.etq_WarningConnexion.Name = "etq_WarningConnexion"
        Me.etq_WarningConnexion.Size = New System.Drawing.Size(299, 16)
        Me.etq_WarningConnexion.TabIndex = 1
        Me.etq_WarningConnexion.Text = "etq_WarningConnexion"
        '
        'grp_Export
        '
        Me.grp_Export.Controls.Add(Me.etq_Etape)
        Me.grp_Export.Controls.Add(Me.etq_EnCours)
        Me.grp_Export.Location = New System.Drawing.Point(12, 118)
        Me.grp_Export.Name = "grp_Export"
        Me.grp_Export.Size = New System.Drawing.Size(351, 100)
        Me.grp_Export.TabIndex = 23
        Me.grp_Export.TabStop = False
        Me.grp_Export.Text = "grp_Export"
        '
        'etq_Etape
        '
        Me.etq_Etape.Location = New System.Drawing.Point(6, 41)
        Me.etq_Etape.Name = "etq_Etape"
        Me.etq_Etape.Size = New System.Drawing.Size(339, 56)
        Me.etq_Etape.TabIndex = 2
        Me.etq_Etape.Text = "etq_Etape"
        '
        'etq_EnCours
        '
        Me.etq_EnCours.AutoSize = True
        Me.etq_EnCours.Location = New System.Drawing.Point(6, 22)
        Me.etq_EnCours.Name = "etq_EnCours"
        Me.etq_EnCours.Size = New System.Drawing.Size(68, 13)
        Me.etq_EnCours.TabIndex = 1
        Me.etq_EnCours.Text = "etq_EnCours"
        '
        'cmd_OpenDir
        '
        Me.cmd_OpenDir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_OpenDir.Location = New System.Drawing.Point(12, 227)
        Me.cmd_OpenDir.Name = "cmd_OpenDir"
        Me.cmd_OpenDir.Size = New System.Drawing.Size(145, 24)
        Me.cmd_OpenDir.TabIndex = 24
        Me.cmd_OpenDir.Text = "cmd_OpenDir"
        Me.cmd_OpenDir.UseVisualStyleBackColor = True
        '
        'Err_ContreF
        '
        Me.Err_ContreF.ContainerControl = Me
        '
        'BtnCopyJson
        '
        Me.BtnCopyJson.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCopyJson.Location = New System.Drawing.Point(12, 259)
        Me.BtnCopyJson.Name = "BtnCopyJson"
        Me.BtnCopyJson.Size = New System.Drawing.Size(351, 24)
        Me.BtnCopyJson.TabIndex = 25
        Me.BtnCopyJson.Text = "CopyJSON"
        Me.BtnCopyJson.UseVisualStyleBackColor = True
        '
        'HelpButton
        '
        Me.HelpButton.Image = CType(resources.GetObject("HelpButton.Image"), System.Drawing.Image)
        Me.HelpButton.Location = New System.Drawing.Point(163, 227)
        Me.HelpButton.Name = "HelpButton"
        Me.HelpButton.Size = New System.Drawing.Size(24, 24)
        Me.HelpButton.TabIndex = 29
        Me.HelpButton.UseVisualStyleBackColor = True
        '
        'Frm_ExportBIM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(375, 292)
        Me.Controls.Add(Me.HelpButton)
        Me.Controls.Add(Me.BtnCopyJson)
        Me.Controls.Add(Me.cmd_OpenDir)
        Me.Controls.Add(Me.grp_Export)
        Me.Controls.Add(Me.grp_ConnexionAbsente)
        Me.Controls.Add(Me.grp_Donnees)
        Me.Controls.Add(Me.cmd_Annuler)
        Me.Controls.Add(Me.cmd_Valider)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_ExportBIM"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Frm_ExportBIM"
        Me.grp_Donnees.ResumeLayout(False)
        Me.grp_Donnees.PerformLayout()
        Me.grp_ConnexionAbsente.ResumeLayout(False)
        CType(Me.img_Wait, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_WarningForces, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Export.ResumeLayout(False)
        Me.grp_Export.PerformLayout()
        CType(Me.Err_ContreF, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmd_Annuler As System.Windows.Forms.Button
    Friend WithEvents cmd_Valider As System.Windows.Forms.Button
    Friend WithEvents grp_Donnees As System.Windows.Forms.GroupBox
    Friend WithEvents etq_Format As System.Windows.Forms.Label
    Friend WithEvents cmb_Format As System.Windows.Forms.ComboBox
    Friend WithEvents grp_ConnexionAbsente As System.Windows.Forms.GroupBox
    Friend WithEvents etq_WarningConnexion As System.Windows.Forms.Label
    Friend WithEvents img_WarningForces As System.Windows.Forms.PictureBox
    Friend WithEvents etq_WarningConnexion2 As System.Windows.Forms.Label
    Friend WithEvents grp_Export As System.Windows.Forms.GroupBox
    Friend WithEvents etq_Etape As System.Windows.Forms.Label
    Friend WithEvents etq_EnCours As System.Windows.Forms.Label
    Friend WithEvents img_Wait As System.Windows.Forms.PictureBox
    Friend WithEvents cmd_OpenDir As System.Windows.Forms.Button
    Friend WithEvents etq_Contrefleche As Label
    Friend WithEvents txt_ContreF As TextBox
    Friend WithEvents etq_UnitContreF As Label
    Friend WithEvents Err_ContreF As ErrorProvider
    Friend WithEvents BtnCopyJson As Button
    Friend WithEvents HelpButton As Button
    Friend WithEvents ToolTip1 As ToolTip
End Class
