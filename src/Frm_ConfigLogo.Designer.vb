<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_ConfigLogo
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
        Me.cmd_Annuler = New System.Windows.Forms.Button
        Me.cmd_Valider = New System.Windows.Forms.Button
        Me.grp_Dessin = New System.Windows.Forms.GroupBox
        Me.img_Logo = New System.Windows.Forms.PictureBox
        Me.chk_ShowLogo = New System.Windows.Forms.CheckBox
        Me.Btn_Logo = New System.Windows.Forms.Button
        Me.grp_Dessin.SuspendLayout()
        CType(Me.img_Logo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmd_Annuler
        '
        Me.cmd_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Annuler.Location = New System.Drawing.Point(480, 281)
        Me.cmd_Annuler.Name = "cmd_Annuler"
        Me.cmd_Annuler.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Annuler.TabIndex = 4
        Me.cmd_Annuler.Text = "cmd_Annuler"
        Me.cmd_Annuler.UseVisualStyleBackColor = True
        '
        'cmd_Valider
        '
        Me.cmd_Valider.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Valider.Location = New System.Drawing.Point(392, 281)
        Me.cmd_Valider.Name = "cmd_Valider"
        Me.cmd_Valider.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Valider.TabIndex = 3
        Me.cmd_Valider.Text = "cmd_Valider"
        Me.cmd_Valider.UseVisualStyleBackColor = True
        '
        'grp_Dessin
        '
        Me.grp_Dessin.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Dessin.Controls.Add(Me.Btn_Logo)
        Me.grp_Dessin.Controls.Add(Me.chk_ShowLogo)
        Me.grp_Dessin.Controls.Add(Me.img_Logo)
        Me.grp_Dessin.Location = New System.Drawing.Point(12, 12)
        Me.grp_Dessin.Name = "grp_Dessin"
        Me.grp_Dessin.Size = New System.Drawing.Size(550, 263)
        Me.grp_Dessin.TabIndex = 5
        Me.grp_Dessin.TabStop = False
        Me.grp_Dessin.Text = "grp_Dessin"
        '
        'img_Logo
        '
        Me.img_Logo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.img_Logo.Location = New System.Drawing.Point(6, 80)
        Me.img_Logo.Name = "img_Logo"
        Me.img_Logo.Size = New System.Drawing.Size(538, 177)
        Me.img_Logo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.img_Logo.TabIndex = 0
        Me.img_Logo.TabStop = False
        '
        'chk_ShowLogo
        '
        Me.chk_ShowLogo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chk_ShowLogo.Location = New System.Drawing.Point(6, 50)
        Me.chk_ShowLogo.Name = "chk_ShowLogo"
        Me.chk_ShowLogo.Size = New System.Drawing.Size(538, 24)
        Me.chk_ShowLogo.TabIndex = 1
        Me.chk_ShowLogo.Text = "CheckBox1"
        Me.chk_ShowLogo.UseVisualStyleBackColor = True
        '
        'Btn_Logo
        '
        Me.Btn_Logo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Logo.Location = New System.Drawing.Point(6, 20)
        Me.Btn_Logo.Name = "Btn_Logo"
        Me.Btn_Logo.Size = New System.Drawing.Size(538, 24)
        Me.Btn_Logo.TabIndex = 8
        Me.Btn_Logo.Text = "Btn_Logo"
        Me.Btn_Logo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Logo.UseVisualStyleBackColor = True
        '
        'Frm_ConfigLogo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(574, 317)
        Me.Controls.Add(Me.grp_Dessin)
        Me.Controls.Add(Me.cmd_Annuler)
        Me.Controls.Add(Me.cmd_Valider)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_ConfigLogo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Frm_ConfigLogo"
        Me.grp_Dessin.ResumeLayout(False)
        CType(Me.img_Logo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmd_Annuler As System.Windows.Forms.Button
    Friend WithEvents cmd_Valider As System.Windows.Forms.Button
    Friend WithEvents grp_Dessin As System.Windows.Forms.GroupBox
    Friend WithEvents chk_ShowLogo As System.Windows.Forms.CheckBox
    Friend WithEvents img_Logo As System.Windows.Forms.PictureBox
    Friend WithEvents Btn_Logo As System.Windows.Forms.Button
End Class
