<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Identification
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
        Me.grp_Identification = New System.Windows.Forms.GroupBox
        Me.txt_Commentaire = New System.Windows.Forms.TextBox
        Me.etq_Commentaire = New System.Windows.Forms.Label
        Me.txt_BeamID = New System.Windows.Forms.TextBox
        Me.etq_BeamID = New System.Windows.Forms.Label
        Me.txt_Projet = New System.Windows.Forms.TextBox
        Me.etq_Projet = New System.Windows.Forms.Label
        Me.txt_Societe = New System.Windows.Forms.TextBox
        Me.etq_Societe = New System.Windows.Forms.Label
        Me.txt_User = New System.Windows.Forms.TextBox
        Me.etq_User = New System.Windows.Forms.Label
        Me.cmd_Annuler = New System.Windows.Forms.Button
        Me.cmd_Valider = New System.Windows.Forms.Button
        Me.cmd_Precedent = New System.Windows.Forms.Button
        Me.HelpProvider = New System.Windows.Forms.HelpProvider
        Me.grp_Logo = New System.Windows.Forms.GroupBox
        Me.etq_Warning = New System.Windows.Forms.Label
        Me.Btn_Logo = New System.Windows.Forms.Button
        Me.img_Logo = New System.Windows.Forms.PictureBox
        Me.grp_Identification.SuspendLayout()
        Me.grp_Logo.SuspendLayout()
        CType(Me.img_Logo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grp_Identification
        '
        Me.grp_Identification.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Identification.Controls.Add(Me.txt_Commentaire)
        Me.grp_Identification.Controls.Add(Me.etq_Commentaire)
        Me.grp_Identification.Controls.Add(Me.txt_BeamID)
        Me.grp_Identification.Controls.Add(Me.etq_BeamID)
        Me.grp_Identification.Controls.Add(Me.txt_Projet)
        Me.grp_Identification.Controls.Add(Me.etq_Projet)
        Me.grp_Identification.Controls.Add(Me.txt_Societe)
        Me.grp_Identification.Controls.Add(Me.etq_Societe)
        Me.grp_Identification.Controls.Add(Me.txt_User)
        Me.grp_Identification.Controls.Add(Me.etq_User)
        Me.grp_Identification.Location = New System.Drawing.Point(12, 12)
        Me.grp_Identification.Name = "grp_Identification"
        Me.grp_Identification.Size = New System.Drawing.Size(411, 159)
        Me.grp_Identification.TabIndex = 1
        Me.grp_Identification.TabStop = False
        Me.grp_Identification.Text = "grp_Identification"
        '
        'txt_Commentaire
        '
        Me.txt_Commentaire.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Commentaire.Location = New System.Drawing.Point(123, 123)
        Me.txt_Commentaire.Name = "txt_Commentaire"
        Me.txt_Commentaire.Size = New System.Drawing.Size(274, 20)
        Me.txt_Commentaire.TabIndex = 4
        '
        'etq_Commentaire
        '
        Me.etq_Commentaire.Location = New System.Drawing.Point(6, 126)
        Me.etq_Commentaire.Name = "etq_Commentaire"
        Me.etq_Commentaire.Size = New System.Drawing.Size(111, 17)
        Me.etq_Commentaire.TabIndex = 8
        Me.etq_Commentaire.Text = "etq_Commentaire"
        Me.etq_Commentaire.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_BeamID
        '
        Me.txt_BeamID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_BeamID.Location = New System.Drawing.Point(123, 97)
        Me.txt_BeamID.Name = "txt_BeamID"
        Me.txt_BeamID.Size = New System.Drawing.Size(274, 20)
        Me.txt_BeamID.TabIndex = 3
        '
        'etq_BeamID
        '
        Me.etq_BeamID.Location = New System.Drawing.Point(6, 100)
        Me.etq_BeamID.Name = "etq_BeamID"
        Me.etq_BeamID.Size = New System.Drawing.Size(111, 17)
        Me.etq_BeamID.TabIndex = 6
        Me.etq_BeamID.Text = "etq_BeamID"
        Me.etq_BeamID.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Projet
        '
        Me.txt_Projet.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Projet.Location = New System.Drawing.Point(123, 71)
        Me.txt_Projet.Name = "txt_Projet"
        Me.txt_Projet.Size = New System.Drawing.Size(274, 20)
        Me.txt_Projet.TabIndex = 2
        '
        'etq_Projet
        '
        Me.etq_Projet.Location = New System.Drawing.Point(6, 74)
        Me.etq_Projet.Name = "etq_Projet"
        Me.etq_Projet.Size = New System.Drawing.Size(111, 17)
        Me.etq_Projet.TabIndex = 4
        Me.etq_Projet.Text = "etq_Projet"
        Me.etq_Projet.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Societe
        '
        Me.txt_Societe.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Societe.Location = New System.Drawing.Point(123, 45)
        Me.txt_Societe.Name = "txt_Societe"
        Me.txt_Societe.Size = New System.Drawing.Size(274, 20)
        Me.txt_Societe.TabIndex = 1
        '
        'etq_Societe
        '
        Me.etq_Societe.Location = New System.Drawing.Point(6, 48)
        Me.etq_Societe.Name = "etq_Societe"
        Me.etq_Societe.Size = New System.Drawing.Size(111, 17)
        Me.etq_Societe.TabIndex = 2
        Me.etq_Societe.Text = "etq_Societe"
        Me.etq_Societe.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_User
        '
        Me.txt_User.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_User.Location = New System.Drawing.Point(123, 19)
        Me.txt_User.Name = "txt_User"
        Me.txt_User.Size = New System.Drawing.Size(274, 20)
        Me.txt_User.TabIndex = 0
        '
        'etq_User
        '
        Me.etq_User.Location = New System.Drawing.Point(6, 22)
        Me.etq_User.Name = "etq_User"
        Me.etq_User.Size = New System.Drawing.Size(111, 17)
        Me.etq_User.TabIndex = 0
        Me.etq_User.Text = "etq_User"
        Me.etq_User.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmd_Annuler
        '
        Me.cmd_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Annuler.Location = New System.Drawing.Point(253, 379)
        Me.cmd_Annuler.Name = "cmd_Annuler"
        Me.cmd_Annuler.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Annuler.TabIndex = 0
        Me.cmd_Annuler.Text = "cmd_Annuler"
        Me.cmd_Annuler.UseVisualStyleBackColor = True
        '
        'cmd_Valider
        '
        Me.cmd_Valider.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Valider.Location = New System.Drawing.Point(341, 379)
        Me.cmd_Valider.Name = "cmd_Valider"
        Me.cmd_Valider.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Valider.TabIndex = 2
        Me.cmd_Valider.Text = "cmd_Valider"
        Me.cmd_Valider.UseVisualStyleBackColor = True
        '
        'cmd_Precedent
        '
        Me.cmd_Precedent.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Precedent.Location = New System.Drawing.Point(165, 379)
        Me.cmd_Precedent.Name = "cmd_Precedent"
        Me.cmd_Precedent.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Precedent.TabIndex = 3
        Me.cmd_Precedent.Text = "cmd_Precedent"
        Me.cmd_Precedent.UseVisualStyleBackColor = True
        '
        'grp_Logo
        '
        Me.grp_Logo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Logo.Controls.Add(Me.etq_Warning)
        Me.grp_Logo.Controls.Add(Me.Btn_Logo)
        Me.grp_Logo.Controls.Add(Me.img_Logo)
        Me.grp_Logo.Location = New System.Drawing.Point(12, 177)
        Me.grp_Logo.Name = "grp_Logo"
        Me.grp_Logo.Size = New System.Drawing.Size(411, 196)
        Me.grp_Logo.TabIndex = 5
        Me.grp_Logo.TabStop = False
        Me.grp_Logo.Text = "grp_Logo"
        '
        'etq_Warning
        '
        Me.etq_Warning.ForeColor = System.Drawing.Color.Blue
        Me.etq_Warning.Location = New System.Drawing.Point(58, 59)
        Me.etq_Warning.Name = "etq_Warning"
        Me.etq_Warning.Size = New System.Drawing.Size(161, 57)
        Me.etq_Warning.TabIndex = 10
        Me.etq_Warning.Text = "etq_Warning"
        Me.etq_Warning.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Btn_Logo
        '
        Me.Btn_Logo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Logo.Location = New System.Drawing.Point(9, 161)
        Me.Btn_Logo.Name = "Btn_Logo"
        Me.Btn_Logo.Size = New System.Drawing.Size(388, 24)
        Me.Btn_Logo.TabIndex = 9
        Me.Btn_Logo.Text = "Btn_Logo"
        Me.Btn_Logo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Logo.UseVisualStyleBackColor = True
        '
        'img_Logo
        '
        Me.img_Logo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.img_Logo.Location = New System.Drawing.Point(9, 19)
        Me.img_Logo.Name = "img_Logo"
        Me.img_Logo.Size = New System.Drawing.Size(388, 136)
        Me.img_Logo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.img_Logo.TabIndex = 1
        Me.img_Logo.TabStop = False
        '
        'Frm_Identification
        '
        Me.AcceptButton = Me.cmd_Valider
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Annuler
        Me.ClientSize = New System.Drawing.Size(435, 412)
        Me.Controls.Add(Me.grp_Logo)
        Me.Controls.Add(Me.cmd_Precedent)
        Me.Controls.Add(Me.cmd_Annuler)
        Me.Controls.Add(Me.cmd_Valider)
        Me.Controls.Add(Me.grp_Identification)
        Me.HelpProvider.SetHelpKeyword(Me, "120")
        Me.HelpProvider.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.HelpProvider.SetHelpString(Me, "")
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_Identification"
        Me.HelpProvider.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Frm_Identification"
        Me.grp_Identification.ResumeLayout(False)
        Me.grp_Identification.PerformLayout()
        Me.grp_Logo.ResumeLayout(False)
        CType(Me.img_Logo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grp_Identification As System.Windows.Forms.GroupBox
    Friend WithEvents etq_User As System.Windows.Forms.Label
    Friend WithEvents cmd_Annuler As System.Windows.Forms.Button
    Friend WithEvents cmd_Valider As System.Windows.Forms.Button
    Friend WithEvents txt_Societe As System.Windows.Forms.TextBox
    Friend WithEvents etq_Societe As System.Windows.Forms.Label
    Friend WithEvents txt_User As System.Windows.Forms.TextBox
    Friend WithEvents txt_Commentaire As System.Windows.Forms.TextBox
    Friend WithEvents etq_Commentaire As System.Windows.Forms.Label
    Friend WithEvents txt_BeamID As System.Windows.Forms.TextBox
    Friend WithEvents etq_BeamID As System.Windows.Forms.Label
    Friend WithEvents txt_Projet As System.Windows.Forms.TextBox
    Friend WithEvents etq_Projet As System.Windows.Forms.Label
    Friend WithEvents cmd_Precedent As System.Windows.Forms.Button
    Friend WithEvents HelpProvider As System.Windows.Forms.HelpProvider
    Friend WithEvents grp_Logo As System.Windows.Forms.GroupBox
    Friend WithEvents etq_Warning As System.Windows.Forms.Label
    Friend WithEvents Btn_Logo As System.Windows.Forms.Button
    Friend WithEvents img_Logo As System.Windows.Forms.PictureBox
End Class
