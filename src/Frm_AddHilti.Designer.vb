<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_AddHilti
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
        Me.cmd_Annuler = New System.Windows.Forms.Button
        Me.cmd_Valider = New System.Windows.Forms.Button
        Me.grp_Main = New System.Windows.Forms.GroupBox
        Me.img_PRd2 = New System.Windows.Forms.PictureBox
        Me.img_PRd1 = New System.Windows.Forms.PictureBox
        Me.img_PRd4 = New System.Windows.Forms.PictureBox
        Me.img_PRd3 = New System.Windows.Forms.PictureBox
        Me.etq_PRd4 = New System.Windows.Forms.Label
        Me.txt_PRd4 = New System.Windows.Forms.TextBox
        Me.etq_UnitPRd4 = New System.Windows.Forms.Label
        Me.etq_PRd3 = New System.Windows.Forms.Label
        Me.txt_PRd3 = New System.Windows.Forms.TextBox
        Me.etq_UnitPRd3 = New System.Windows.Forms.Label
        Me.etq_BetonLeger = New System.Windows.Forms.Label
        Me.etq_BetonNormal = New System.Windows.Forms.Label
        Me.etq_PRd2 = New System.Windows.Forms.Label
        Me.txt_PRd2 = New System.Windows.Forms.TextBox
        Me.etq_UnitPRd2 = New System.Windows.Forms.Label
        Me.etq_PRd1 = New System.Windows.Forms.Label
        Me.txt_PRd1 = New System.Windows.Forms.TextBox
        Me.etq_UnitPRd1 = New System.Windows.Forms.Label
        Me.txt_Label = New System.Windows.Forms.TextBox
        Me.etq_Label = New System.Windows.Forms.Label
        Me.etq_Hauteur = New System.Windows.Forms.Label
        Me.txt_Hauteur = New System.Windows.Forms.TextBox
        Me.etq_UnitHauteur = New System.Windows.Forms.Label
        Me.HelpProvider = New System.Windows.Forms.HelpProvider
        Me.grp_Main.SuspendLayout()
        CType(Me.img_PRd2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_PRd1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_PRd4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_PRd3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmd_Annuler
        '
        Me.cmd_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Annuler.Location = New System.Drawing.Point(218, 274)
        Me.cmd_Annuler.Name = "cmd_Annuler"
        Me.cmd_Annuler.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Annuler.TabIndex = 1
        Me.cmd_Annuler.Text = "cmd_Annuler"
        Me.cmd_Annuler.UseVisualStyleBackColor = True
        '
        'cmd_Valider
        '
        Me.cmd_Valider.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Valider.Location = New System.Drawing.Point(130, 274)
        Me.cmd_Valider.Name = "cmd_Valider"
        Me.cmd_Valider.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Valider.TabIndex = 0
        Me.cmd_Valider.Text = "cmd_Valider"
        Me.cmd_Valider.UseVisualStyleBackColor = True
        '
        'grp_Main
        '
        Me.grp_Main.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grp_Main.Controls.Add(Me.img_PRd2)
        Me.grp_Main.Controls.Add(Me.img_PRd1)
        Me.grp_Main.Controls.Add(Me.img_PRd4)
        Me.grp_Main.Controls.Add(Me.img_PRd3)
        Me.grp_Main.Controls.Add(Me.etq_PRd4)
        Me.grp_Main.Controls.Add(Me.txt_PRd4)
        Me.grp_Main.Controls.Add(Me.etq_UnitPRd4)
        Me.grp_Main.Controls.Add(Me.etq_PRd3)
        Me.grp_Main.Controls.Add(Me.txt_PRd3)
        Me.grp_Main.Controls.Add(Me.etq_UnitPRd3)
        Me.grp_Main.Controls.Add(Me.etq_BetonLeger)
        Me.grp_Main.Controls.Add(Me.etq_BetonNormal)
        Me.grp_Main.Controls.Add(Me.etq_PRd2)
        Me.grp_Main.Controls.Add(Me.txt_PRd2)
        Me.grp_Main.Controls.Add(Me.etq_UnitPRd2)
        Me.grp_Main.Controls.Add(Me.etq_PRd1)
        Me.grp_Main.Controls.Add(Me.txt_PRd1)
        Me.grp_Main.Controls.Add(Me.etq_UnitPRd1)
        Me.grp_Main.Controls.Add(Me.txt_Label)
        Me.grp_Main.Controls.Add(Me.etq_Label)
        Me.grp_Main.Controls.Add(Me.etq_Hauteur)
        Me.grp_Main.Controls.Add(Me.txt_Hauteur)
        Me.grp_Main.Controls.Add(Me.etq_UnitHauteur)
        Me.grp_Main.Location = New System.Drawing.Point(12, 12)
        Me.grp_Main.Name = "grp_Main"
        Me.grp_Main.Size = New System.Drawing.Size(288, 256)
        Me.grp_Main.TabIndex = 15
        Me.grp_Main.TabStop = False
        '
        'img_PRd2
        '
        Me.img_PRd2.Location = New System.Drawing.Point(165, 131)
        Me.img_PRd2.Name = "img_PRd2"
        Me.img_PRd2.Size = New System.Drawing.Size(35, 20)
        Me.img_PRd2.TabIndex = 40
        Me.img_PRd2.TabStop = False
        '
        'img_PRd1
        '
        Me.img_PRd1.Location = New System.Drawing.Point(165, 105)
        Me.img_PRd1.Name = "img_PRd1"
        Me.img_PRd1.Size = New System.Drawing.Size(35, 20)
        Me.img_PRd1.TabIndex = 39
        Me.img_PRd1.TabStop = False
        '
        'img_PRd4
        '
        Me.img_PRd4.Location = New System.Drawing.Point(165, 223)
        Me.img_PRd4.Name = "img_PRd4"
        Me.img_PRd4.Size = New System.Drawing.Size(35, 20)
        Me.img_PRd4.TabIndex = 38
        Me.img_PRd4.TabStop = False
        '
        'img_PRd3
        '
        Me.img_PRd3.Location = New System.Drawing.Point(165, 197)
        Me.img_PRd3.Name = "img_PRd3"
        Me.img_PRd3.Size = New System.Drawing.Size(35, 20)
        Me.img_PRd3.TabIndex = 37
        Me.img_PRd3.TabStop = False
        '
        'etq_PRd4
        '
        Me.etq_PRd4.Location = New System.Drawing.Point(9, 223)
        Me.etq_PRd4.Name = "etq_PRd4"
        Me.etq_PRd4.Size = New System.Drawing.Size(150, 18)
        Me.etq_PRd4.TabIndex = 34
        Me.etq_PRd4.Text = "etq_PRd4"
        Me.etq_PRd4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_PRd4
        '
        Me.txt_PRd4.Location = New System.Drawing.Point(200, 223)
        Me.txt_PRd4.MaxLength = 12
        Me.txt_PRd4.Name = "txt_PRd4"
        Me.txt_PRd4.Size = New System.Drawing.Size(53, 20)
        Me.txt_PRd4.TabIndex = 5
        '
        'etq_UnitPRd4
        '
        Me.etq_UnitPRd4.AutoSize = True
        Me.etq_UnitPRd4.Location = New System.Drawing.Point(259, 226)
        Me.etq_UnitPRd4.Name = "etq_UnitPRd4"
        Me.etq_UnitPRd4.Size = New System.Drawing.Size(23, 13)
        Me.etq_UnitPRd4.TabIndex = 36
        Me.etq_UnitPRd4.Text = "mm"
        Me.etq_UnitPRd4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'etq_PRd3
        '
        Me.etq_PRd3.Location = New System.Drawing.Point(9, 197)
        Me.etq_PRd3.Name = "etq_PRd3"
        Me.etq_PRd3.Size = New System.Drawing.Size(150, 18)
        Me.etq_PRd3.TabIndex = 31
        Me.etq_PRd3.Text = "etq_PRd3"
        Me.etq_PRd3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_PRd3
        '
        Me.txt_PRd3.Location = New System.Drawing.Point(200, 197)
        Me.txt_PRd3.MaxLength = 12
        Me.txt_PRd3.Name = "txt_PRd3"
        Me.txt_PRd3.Size = New System.Drawing.Size(53, 20)
        Me.txt_PRd3.TabIndex = 4
        '
        'etq_UnitPRd3
        '
        Me.etq_UnitPRd3.AutoSize = True
        Me.etq_UnitPRd3.Location = New System.Drawing.Point(259, 200)
        Me.etq_UnitPRd3.Name = "etq_UnitPRd3"
        Me.etq_UnitPRd3.Size = New System.Drawing.Size(23, 13)
        Me.etq_UnitPRd3.TabIndex = 33
        Me.etq_UnitPRd3.Text = "mm"
        Me.etq_UnitPRd3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'etq_BetonLeger
        '
        Me.etq_BetonLeger.BackColor = System.Drawing.Color.MistyRose
        Me.etq_BetonLeger.Location = New System.Drawing.Point(6, 160)
        Me.etq_BetonLeger.Name = "etq_BetonLeger"
        Me.etq_BetonLeger.Size = New System.Drawing.Size(276, 31)
        Me.etq_BetonLeger.TabIndex = 30
        Me.etq_BetonLeger.Text = "etq_BetonLeger"
        Me.etq_BetonLeger.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'etq_BetonNormal
        '
        Me.etq_BetonNormal.BackColor = System.Drawing.Color.MistyRose
        Me.etq_BetonNormal.Location = New System.Drawing.Point(6, 68)
        Me.etq_BetonNormal.Name = "etq_BetonNormal"
        Me.etq_BetonNormal.Size = New System.Drawing.Size(276, 31)
        Me.etq_BetonNormal.TabIndex = 29
        Me.etq_BetonNormal.Text = "etq_BetonNormal"
        Me.etq_BetonNormal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'etq_PRd2
        '
        Me.etq_PRd2.Location = New System.Drawing.Point(9, 131)
        Me.etq_PRd2.Name = "etq_PRd2"
        Me.etq_PRd2.Size = New System.Drawing.Size(150, 18)
        Me.etq_PRd2.TabIndex = 26
        Me.etq_PRd2.Text = "etq_PRd2"
        Me.etq_PRd2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_PRd2
        '
        Me.txt_PRd2.Location = New System.Drawing.Point(200, 131)
        Me.txt_PRd2.MaxLength = 12
        Me.txt_PRd2.Name = "txt_PRd2"
        Me.txt_PRd2.Size = New System.Drawing.Size(53, 20)
        Me.txt_PRd2.TabIndex = 3
        '
        'etq_UnitPRd2
        '
        Me.etq_UnitPRd2.AutoSize = True
        Me.etq_UnitPRd2.Location = New System.Drawing.Point(259, 134)
        Me.etq_UnitPRd2.Name = "etq_UnitPRd2"
        Me.etq_UnitPRd2.Size = New System.Drawing.Size(23, 13)
        Me.etq_UnitPRd2.TabIndex = 28
        Me.etq_UnitPRd2.Text = "mm"
        Me.etq_UnitPRd2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'etq_PRd1
        '
        Me.etq_PRd1.Location = New System.Drawing.Point(9, 105)
        Me.etq_PRd1.Name = "etq_PRd1"
        Me.etq_PRd1.Size = New System.Drawing.Size(150, 18)
        Me.etq_PRd1.TabIndex = 23
        Me.etq_PRd1.Text = "etq_PRd1"
        Me.etq_PRd1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_PRd1
        '
        Me.txt_PRd1.Location = New System.Drawing.Point(200, 105)
        Me.txt_PRd1.MaxLength = 12
        Me.txt_PRd1.Name = "txt_PRd1"
        Me.txt_PRd1.Size = New System.Drawing.Size(53, 20)
        Me.txt_PRd1.TabIndex = 2
        '
        'etq_UnitPRd1
        '
        Me.etq_UnitPRd1.AutoSize = True
        Me.etq_UnitPRd1.Location = New System.Drawing.Point(259, 108)
        Me.etq_UnitPRd1.Name = "etq_UnitPRd1"
        Me.etq_UnitPRd1.Size = New System.Drawing.Size(23, 13)
        Me.etq_UnitPRd1.TabIndex = 25
        Me.etq_UnitPRd1.Text = "mm"
        Me.etq_UnitPRd1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_Label
        '
        Me.txt_Label.Location = New System.Drawing.Point(127, 18)
        Me.txt_Label.MaxLength = 20
        Me.txt_Label.Name = "txt_Label"
        Me.txt_Label.Size = New System.Drawing.Size(126, 20)
        Me.txt_Label.TabIndex = 0
        '
        'etq_Label
        '
        Me.etq_Label.Location = New System.Drawing.Point(37, 18)
        Me.etq_Label.Name = "etq_Label"
        Me.etq_Label.Size = New System.Drawing.Size(84, 18)
        Me.etq_Label.TabIndex = 18
        Me.etq_Label.Text = "etq_Label"
        Me.etq_Label.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_Hauteur
        '
        Me.etq_Hauteur.Location = New System.Drawing.Point(37, 44)
        Me.etq_Hauteur.Name = "etq_Hauteur"
        Me.etq_Hauteur.Size = New System.Drawing.Size(157, 18)
        Me.etq_Hauteur.TabIndex = 20
        Me.etq_Hauteur.Text = "etq_Hauteur"
        Me.etq_Hauteur.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Hauteur
        '
        Me.txt_Hauteur.AcceptsTab = True
        Me.txt_Hauteur.Location = New System.Drawing.Point(200, 44)
        Me.txt_Hauteur.MaxLength = 12
        Me.txt_Hauteur.Name = "txt_Hauteur"
        Me.txt_Hauteur.Size = New System.Drawing.Size(53, 20)
        Me.txt_Hauteur.TabIndex = 1
        '
        'etq_UnitHauteur
        '
        Me.etq_UnitHauteur.AutoSize = True
        Me.etq_UnitHauteur.Location = New System.Drawing.Point(259, 47)
        Me.etq_UnitHauteur.Name = "etq_UnitHauteur"
        Me.etq_UnitHauteur.Size = New System.Drawing.Size(23, 13)
        Me.etq_UnitHauteur.TabIndex = 22
        Me.etq_UnitHauteur.Text = "mm"
        Me.etq_UnitHauteur.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Frm_AddHilti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Annuler
        Me.ClientSize = New System.Drawing.Size(312, 310)
        Me.Controls.Add(Me.grp_Main)
        Me.Controls.Add(Me.cmd_Annuler)
        Me.Controls.Add(Me.cmd_Valider)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpProvider.SetHelpKeyword(Me, "231")
        Me.HelpProvider.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_AddHilti"
        Me.HelpProvider.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Frm_AddHilti"
        Me.grp_Main.ResumeLayout(False)
        Me.grp_Main.PerformLayout()
        CType(Me.img_PRd2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_PRd1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_PRd4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_PRd3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmd_Annuler As System.Windows.Forms.Button
    Friend WithEvents cmd_Valider As System.Windows.Forms.Button
    Friend WithEvents grp_Main As System.Windows.Forms.GroupBox
    Friend WithEvents HelpProvider As System.Windows.Forms.HelpProvider
    Friend WithEvents txt_Label As System.Windows.Forms.TextBox
    Friend WithEvents etq_Label As System.Windows.Forms.Label
    Friend WithEvents etq_Hauteur As System.Windows.Forms.Label
    Friend WithEvents txt_Hauteur As System.Windows.Forms.TextBox
    Friend WithEvents etq_UnitHauteur As System.Windows.Forms.Label
    Friend WithEvents etq_PRd2 As System.Windows.Forms.Label
    Friend WithEvents txt_PRd2 As System.Windows.Forms.TextBox
    Friend WithEvents etq_UnitPRd2 As System.Windows.Forms.Label
    Friend WithEvents etq_PRd1 As System.Windows.Forms.Label
    Friend WithEvents txt_PRd1 As System.Windows.Forms.TextBox
    Friend WithEvents etq_UnitPRd1 As System.Windows.Forms.Label
    Friend WithEvents etq_BetonNormal As System.Windows.Forms.Label
    Friend WithEvents etq_PRd4 As System.Windows.Forms.Label
    Friend WithEvents txt_PRd4 As System.Windows.Forms.TextBox
    Friend WithEvents etq_UnitPRd4 As System.Windows.Forms.Label
    Friend WithEvents etq_PRd3 As System.Windows.Forms.Label
    Friend WithEvents txt_PRd3 As System.Windows.Forms.TextBox
    Friend WithEvents etq_UnitPRd3 As System.Windows.Forms.Label
    Friend WithEvents etq_BetonLeger As System.Windows.Forms.Label
    Friend WithEvents img_PRd3 As System.Windows.Forms.PictureBox
    Friend WithEvents img_PRd2 As System.Windows.Forms.PictureBox
    Friend WithEvents img_PRd1 As System.Windows.Forms.PictureBox
    Friend WithEvents img_PRd4 As System.Windows.Forms.PictureBox
End Class
