<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_EtatCellules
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
        Me.components = New System.ComponentModel.Container()
        Me.cmd_Precedent = New System.Windows.Forms.Button()
        Me.cmd_Annuler = New System.Windows.Forms.Button()
        Me.cmd_Valider = New System.Windows.Forms.Button()
        Me.grp_Main = New System.Windows.Forms.GroupBox()
        Me.etq_Annonce = New System.Windows.Forms.Label()
        Me.grp_Raidisseur = New System.Windows.Forms.GroupBox()
        Me.etq_Nuance = New System.Windows.Forms.Label()
        Me.cmb_Nuance = New System.Windows.Forms.ComboBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.etq_UnitEpaisseur = New System.Windows.Forms.Label()
        Me.etq_UnitLargeur = New System.Windows.Forms.Label()
        Me.txt_Epaisseur = New System.Windows.Forms.TextBox()
        Me.etq_Epaisseur = New System.Windows.Forms.Label()
        Me.txt_Largeur = New System.Windows.Forms.TextBox()
        Me.etq_Largeur = New System.Windows.Forms.Label()
        Me.grp_Definition = New System.Windows.Forms.GroupBox()
        Me.opt_CellRaidie = New System.Windows.Forms.RadioButton()
        Me.opt_CellRebouchee = New System.Windows.Forms.RadioButton()
        Me.opt_CellNormale = New System.Windows.Forms.RadioButton()
        Me.img_Main = New System.Windows.Forms.PictureBox()
        Me.HelpProvider = New System.Windows.Forms.HelpProvider()
        Me.Err_Largeur = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_Epaisseur = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.grp_Main.SuspendLayout()
        Me.grp_Raidisseur.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Definition.SuspendLayout()
        CType(Me.img_Main, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_Largeur, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_Epaisseur, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmd_Precedent
        '
        Me.cmd_Precedent.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Precedent.Location = New System.Drawing.Point(683, 455)
        Me.cmd_Precedent.Name = "cmd_Precedent"
        Me.cmd_Precedent.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Precedent.TabIndex = 0
        Me.cmd_Precedent.Text = "cmd_Precedent"
        Me.cmd_Precedent.UseVisualStyleBackColor = True
        '
        'cmd_Annuler
        '
        Me.cmd_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Annuler.Location = New System.Drawing.Point(771, 455)
        Me.cmd_Annuler.Name = "cmd_Annuler"
        Me.cmd_Annuler.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Annuler.TabIndex = 1
        Me.cmd_Annuler.Text = "cmd_Annuler"
        Me.cmd_Annuler.UseVisualStyleBackColor = True
        '
        'cmd_Valider
        '
        Me.cmd_Valider.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Valider.Location = New System.Drawing.Point(859, 455)
        Me.cmd_Valider.Name = "cmd_Valider"
        Me.cmd_Valider.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Valider.TabIndex = 2
        Me.cmd_Valider.Text = "cmd_Valider"
        Me.cmd_Valider.UseVisualStyleBackColor = True
        '
        'grp_Main
        '
        Me.grp_Main.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Main.Controls.Add(Me.etq_Annonce)
        Me.grp_Main.Controls.Add(Me.grp_Raidisseur)
        Me.grp_Main.Controls.Add(Me.grp_Definition)
        Me.grp_Main.Controls.Add(Me.img_Main)
        Me.grp_Main.Location = New System.Drawing.Point(12, 12)
        Me.grp_Main.Name = "grp_Main"
        Me.grp_Main.Size = New System.Drawing.Size(929, 437)
        Me.grp_Main.TabIndex = 3
        Me.grp_Main.TabStop = False
        Me.grp_Main.Text = "grp_Main"
        '
        'etq_Annonce
        '
        Me.etq_Annonce.ForeColor = System.Drawing.Color.Blue
        Me.etq_Annonce.Location = New System.Drawing.Point(6, 16)
        Me.etq_Annonce.Name = "etq_Annonce"
        Me.etq_Annonce.Size = New System.Drawing.Size(912, 20)
        Me.etq_Annonce.TabIndex = 3
        Me.etq_Annonce.Text = "etq_Annonce"
        Me.etq_Annonce.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grp_Raidisseur
        '
        Me.grp_Raidisseur.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grp_Raidisseur.Controls.Add(Me.etq_Nuance)
        Me.grp_Raidisseur.Controls.Add(Me.cmb_Nuance)
        Me.grp_Raidisseur.Controls.Add(Me.PictureBox1)
        Me.grp_Raidisseur.Controls.Add(Me.etq_UnitEpaisseur)
        Me.grp_Raidisseur.Controls.Add(Me.etq_UnitLargeur)
        Me.grp_Raidisseur.Controls.Add(Me.txt_Epaisseur)
        Me.grp_Raidisseur.Controls.Add(Me.etq_Epaisseur)
        Me.grp_Raidisseur.Controls.Add(Me.txt_Largeur)
        Me.grp_Raidisseur.Controls.Add(Me.etq_Largeur)
        Me.grp_Raidisseur.Location = New System.Drawing.Point(523, 285)
        Me.grp_Raidisseur.Name = "grp_Raidisseur"
        Me.grp_Raidisseur.Size = New System.Drawing.Size(329, 138)
        Me.grp_Raidisseur.TabIndex = 1
        Me.grp_Raidisseur.TabStop = False
        Me.grp_Raidisseur.Text = "grp_Raidisseur"
        '
        'etq_Nuance
        '
        Me.etq_Nuance.Location = New System.Drawing.Point(21, 100)
        Me.etq_Nuance.Name = "etq_Nuance"
        Me.etq_Nuance.Size = New System.Drawing.Size(80, 18)
        Me.etq_Nuance.TabIndex = 4
        Me.etq_Nuance.Text = "etq_Nuance"
        Me.etq_Nuance.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.etq_Nuance.Visible = False
        '
        'cmb_Nuance
        '
        Me.cmb_Nuance.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Nuance.FormattingEnabled = True
        Me.cmb_Nuance.Location = New System.Drawing.Point(107, 100)
        Me.cmb_Nuance.Name = "cmb_Nuance"
        Me.cmb_Nuance.Size = New System.Drawing.Size(83, 21)
        Me.cmb_Nuance.TabIndex = 2
        Me.cmb_Nuance.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Image = My.Resources.Resources.RingStiffener
        Me.PictureBox1.Location = New System.Drawing.Point(209, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(109, 120)
        Me.PictureBox1.TabIndex = 7
        Me.PictureBox1.TabStop = False
        '
        'etq_UnitEpaisseur
        '
        Me.etq_UnitEpaisseur.Location = New System.Drawing.Point(166, 62)
        Me.etq_UnitEpaisseur.Name = "etq_UnitEpaisseur"
        Me.etq_UnitEpaisseur.Size = New System.Drawing.Size(29, 18)
        Me.etq_UnitEpaisseur.TabIndex = 6
        Me.etq_UnitEpaisseur.Text = "mm"
        Me.etq_UnitEpaisseur.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'etq_UnitLargeur
        '
        Me.etq_UnitLargeur.Location = New System.Drawing.Point(166, 34)
        Me.etq_UnitLargeur.Name = "etq_UnitLargeur"
        Me.etq_UnitLargeur.Size = New System.Drawing.Size(29, 18)
        Me.etq_UnitLargeur.TabIndex = 5
        Me.etq_UnitLargeur.Text = "mm"
        Me.etq_UnitLargeur.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_Epaisseur
        '
        Me.txt_Epaisseur.AcceptsTab = True
        Me.txt_Epaisseur.Location = New System.Drawing.Point(107, 62)
        Me.txt_Epaisseur.MaxLength = 12
        Me.txt_Epaisseur.Name = "txt_Epaisseur"
        Me.txt_Epaisseur.Size = New System.Drawing.Size(53, 20)
        Me.txt_Epaisseur.TabIndex = 1
        '
        'etq_Epaisseur
        '
        Me.etq_Epaisseur.Location = New System.Drawing.Point(21, 62)
        Me.etq_Epaisseur.Name = "etq_Epaisseur"
        Me.etq_Epaisseur.Size = New System.Drawing.Size(80, 18)
        Me.etq_Epaisseur.TabIndex = 3
        Me.etq_Epaisseur.Text = "etq_Epaisseur"
        Me.etq_Epaisseur.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Largeur
        '
        Me.txt_Largeur.AcceptsTab = True
        Me.txt_Largeur.Location = New System.Drawing.Point(107, 34)
        Me.txt_Largeur.MaxLength = 12
        Me.txt_Largeur.Name = "txt_Largeur"
        Me.txt_Largeur.Size = New System.Drawing.Size(53, 20)
        Me.txt_Largeur.TabIndex = 0
        '
        'etq_Largeur
        '
        Me.etq_Largeur.Location = New System.Drawing.Point(21, 34)
        Me.etq_Largeur.Name = "etq_Largeur"
        Me.etq_Largeur.Size = New System.Drawing.Size(80, 18)
        Me.etq_Largeur.TabIndex = 0
        Me.etq_Largeur.Text = "etq_Largeur"
        Me.etq_Largeur.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grp_Definition
        '
        Me.grp_Definition.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grp_Definition.Controls.Add(Me.opt_CellRaidie)
        Me.grp_Definition.Controls.Add(Me.opt_CellRebouchee)
        Me.grp_Definition.Controls.Add(Me.opt_CellNormale)
        Me.grp_Definition.Location = New System.Drawing.Point(281, 285)
        Me.grp_Definition.Name = "grp_Definition"
        Me.grp_Definition.Size = New System.Drawing.Size(219, 138)
        Me.grp_Definition.TabIndex = 0
        Me.grp_Definition.TabStop = False
        Me.grp_Definition.Text = "grp_Definition"
        '
        'opt_CellRaidie
        '
        Me.opt_CellRaidie.AutoSize = True
        Me.opt_CellRaidie.Location = New System.Drawing.Point(29, 90)
        Me.opt_CellRaidie.Name = "opt_CellRaidie"
        Me.opt_CellRaidie.Size = New System.Drawing.Size(93, 17)
        Me.opt_CellRaidie.TabIndex = 2
        Me.opt_CellRaidie.TabStop = True
        Me.opt_CellRaidie.Text = "opt_CellRaidie"
        Me.opt_CellRaidie.UseVisualStyleBackColor = True
        '
        'opt_CellRebouchee
        '
        Me.opt_CellRebouchee.AutoSize = True
        Me.opt_CellRebouchee.Location = New System.Drawing.Point(29, 62)
        Me.opt_CellRebouchee.Name = "opt_CellRebouchee"
        Me.opt_CellRebouchee.Size = New System.Drawing.Size(119, 17)
        Me.opt_CellRebouchee.TabIndex = 1
        Me.opt_CellRebouchee.TabStop = True
        Me.opt_CellRebouchee.Text = "opt_CellRebouchee"
        Me.opt_CellRebouchee.UseVisualStyleBackColor = True
        '
        'opt_CellNormale
        '
        Me.opt_CellNormale.AutoSize = True
        Me.opt_CellNormale.Location = New System.Drawing.Point(29, 34)
        Me.opt_CellNormale.Name = "opt_CellNormale"
        Me.opt_CellNormale.Size = New System.Drawing.Size(102, 17)
        Me.opt_CellNormale.TabIndex = 0
        Me.opt_CellNormale.TabStop = True
        Me.opt_CellNormale.Text = "opt_CellNormale"
        Me.opt_CellNormale.UseVisualStyleBackColor = True
        '
        'img_Main
        '
        Me.img_Main.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.img_Main.Location = New System.Drawing.Point(6, 39)
        Me.img_Main.Name = "img_Main"
        Me.img_Main.Size = New System.Drawing.Size(917, 392)
        Me.img_Main.TabIndex = 0
        Me.img_Main.TabStop = False
        '
        'Err_Largeur
        '
        Me.Err_Largeur.ContainerControl = Me
        '
        'Err_Epaisseur
        '
        Me.Err_Epaisseur.ContainerControl = Me
        '
        'Frm_EtatCellules
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(953, 491)
        Me.Controls.Add(Me.grp_Main)
        Me.Controls.Add(Me.cmd_Precedent)
        Me.Controls.Add(Me.cmd_Annuler)
        Me.Controls.Add(Me.cmd_Valider)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpProvider.SetHelpKeyword(Me, "140")
        Me.HelpProvider.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_CellulesNew"
        Me.HelpProvider.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Frm_CellulesNew"
        Me.grp_Main.ResumeLayout(False)
        Me.grp_Raidisseur.ResumeLayout(False)
        Me.grp_Raidisseur.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Definition.ResumeLayout(False)
        Me.grp_Definition.PerformLayout()
        CType(Me.img_Main, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_Largeur, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_Epaisseur, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmd_Precedent As System.Windows.Forms.Button
    Friend WithEvents cmd_Annuler As System.Windows.Forms.Button
    Friend WithEvents cmd_Valider As System.Windows.Forms.Button
    Friend WithEvents grp_Main As System.Windows.Forms.GroupBox
    Friend WithEvents img_Main As System.Windows.Forms.PictureBox
    Friend WithEvents grp_Definition As System.Windows.Forms.GroupBox
    Friend WithEvents opt_CellRaidie As System.Windows.Forms.RadioButton
    Friend WithEvents opt_CellRebouchee As System.Windows.Forms.RadioButton
    Friend WithEvents opt_CellNormale As System.Windows.Forms.RadioButton
    Friend WithEvents grp_Raidisseur As System.Windows.Forms.GroupBox
    Friend WithEvents etq_Largeur As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents etq_UnitEpaisseur As System.Windows.Forms.Label
    Friend WithEvents etq_UnitLargeur As System.Windows.Forms.Label
    Friend WithEvents txt_Epaisseur As System.Windows.Forms.TextBox
    Friend WithEvents etq_Epaisseur As System.Windows.Forms.Label
    Friend WithEvents txt_Largeur As System.Windows.Forms.TextBox
    Friend WithEvents etq_Nuance As System.Windows.Forms.Label
    Friend WithEvents cmb_Nuance As System.Windows.Forms.ComboBox
    Friend WithEvents HelpProvider As System.Windows.Forms.HelpProvider
    Friend WithEvents Err_Largeur As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_Epaisseur As System.Windows.Forms.ErrorProvider
    Friend WithEvents etq_Annonce As System.Windows.Forms.Label
End Class
