<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_OptionsCAL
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
        Me.Panel_Gauche = New System.Windows.Forms.Panel
        Me.etq_Debug = New System.Windows.Forms.Label
        Me.cmd_Annuler = New System.Windows.Forms.Button
        Me.cmd_Valider = New System.Windows.Forms.Button
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.PomBtnCalcul = New LorlaZo.POMButton
        Me.PomBtnLWOScope2 = New LorlaZo.POMButton
        Me.PomBtnLWOScope1 = New LorlaZo.POMButton
        Me.PomBtnPhysical = New LorlaZo.POMButton
        Me.PomBtnCalculScope2 = New LorlaZo.POMButton
        Me.PomBtnGammaFactors = New LorlaZo.POMButton
        Me.PomBtnConstants = New LorlaZo.POMButton
        Me.PomBtnCalculScope = New LorlaZo.POMButton
        Me.PomBtnCuttingParam = New LorlaZo.POMButton
        Me.Panel_Gauche.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel_Gauche
        '
        Me.Panel_Gauche.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel_Gauche.BackColor = System.Drawing.SystemColors.Window
        Me.Panel_Gauche.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Gauche.Controls.Add(Me.PomBtnCalcul)
        Me.Panel_Gauche.Controls.Add(Me.PomBtnLWOScope2)
        Me.Panel_Gauche.Controls.Add(Me.PomBtnLWOScope1)
        Me.Panel_Gauche.Controls.Add(Me.etq_Debug)
        Me.Panel_Gauche.Controls.Add(Me.PomBtnPhysical)
        Me.Panel_Gauche.Controls.Add(Me.PomBtnCalculScope2)
        Me.Panel_Gauche.Controls.Add(Me.PomBtnGammaFactors)
        Me.Panel_Gauche.Controls.Add(Me.PomBtnConstants)
        Me.Panel_Gauche.Controls.Add(Me.PomBtnCalculScope)
        Me.Panel_Gauche.Controls.Add(Me.PomBtnCuttingParam)
        Me.Panel_Gauche.Controls.Add(Me.cmd_Annuler)
        Me.Panel_Gauche.Controls.Add(Me.cmd_Valider)
        Me.Panel_Gauche.Location = New System.Drawing.Point(12, 12)
        Me.Panel_Gauche.Name = "Panel_Gauche"
        Me.Panel_Gauche.Size = New System.Drawing.Size(227, 454)
        Me.Panel_Gauche.TabIndex = 11
        '
        'etq_Debug
        '
        Me.etq_Debug.AutoSize = True
        Me.etq_Debug.Location = New System.Drawing.Point(22, 331)
        Me.etq_Debug.Name = "etq_Debug"
        Me.etq_Debug.Size = New System.Drawing.Size(60, 13)
        Me.etq_Debug.TabIndex = 18
        Me.etq_Debug.Text = "etq_Debug"
        '
        'cmd_Annuler
        '
        Me.cmd_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Annuler.Location = New System.Drawing.Point(113, 416)
        Me.cmd_Annuler.Name = "cmd_Annuler"
        Me.cmd_Annuler.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Annuler.TabIndex = 7
        Me.cmd_Annuler.Text = "cmd_Annuler"
        Me.cmd_Annuler.UseVisualStyleBackColor = True
        '
        'cmd_Valider
        '
        Me.cmd_Valider.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Valider.Location = New System.Drawing.Point(25, 416)
        Me.cmd_Valider.Name = "cmd_Valider"
        Me.cmd_Valider.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Valider.TabIndex = 6
        Me.cmd_Valider.Text = "cmd_Valider"
        Me.cmd_Valider.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(342, 229)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(100, 20)
        Me.TextBox1.TabIndex = 40
        '
        'PomBtnCalcul
        '
        Me.PomBtnCalcul.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PomBtnCalcul.Caption = "PomBtnCalcul"
        Me.PomBtnCalcul.CaptionAlignement = System.Windows.Forms.HorizontalAlignment.Center
        Me.PomBtnCalcul.Checked = False
        Me.PomBtnCalcul.CouleurChecked = System.Drawing.Color.Orange
        Me.PomBtnCalcul.CouleurContour = System.Drawing.Color.Black
        Me.PomBtnCalcul.CouleurContourChecked = System.Drawing.Color.Black
        Me.PomBtnCalcul.CouleurContourMouseOn = System.Drawing.Color.Black
        Me.PomBtnCalcul.CouleurFond = System.Drawing.SystemColors.Window
        Me.PomBtnCalcul.CouleurForGradient = System.Drawing.Color.WhiteSmoke
        Me.PomBtnCalcul.CouleurMouseOnBtn = System.Drawing.Color.Yellow
        Me.PomBtnCalcul.Enable = True
        Me.PomBtnCalcul.lContourFond = True
        Me.PomBtnCalcul.Location = New System.Drawing.Point(3, 259)
        Me.PomBtnCalcul.Name = "PomBtnCalcul"
        Me.PomBtnCalcul.RatioArrondi = 0.0!
        Me.PomBtnCalcul.Size = New System.Drawing.Size(219, 29)
        Me.PomBtnCalcul.TabIndex = 21
        '
        'PomBtnLWOScope2
        '
        Me.PomBtnLWOScope2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PomBtnLWOScope2.Caption = "PomBtnLWOScope2"
        Me.PomBtnLWOScope2.CaptionAlignement = System.Windows.Forms.HorizontalAlignment.Center
        Me.PomBtnLWOScope2.Checked = False
        Me.PomBtnLWOScope2.CouleurChecked = System.Drawing.Color.Orange
        Me.PomBtnLWOScope2.CouleurContour = System.Drawing.Color.Black
        Me.PomBtnLWOScope2.CouleurContourChecked = System.Drawing.Color.Black
        Me.PomBtnLWOScope2.CouleurContourMouseOn = System.Drawing.Color.Black
        Me.PomBtnLWOScope2.CouleurFond = System.Drawing.SystemColors.Window
        Me.PomBtnLWOScope2.CouleurForGradient = System.Drawing.Color.WhiteSmoke
        Me.PomBtnLWOScope2.CouleurMouseOnBtn = System.Drawing.Color.Yellow
        Me.PomBtnLWOScope2.Enable = True
        Me.PomBtnLWOScope2.lContourFond = True
        Me.PomBtnLWOScope2.Location = New System.Drawing.Point(3, 131)
        Me.PomBtnLWOScope2.Name = "PomBtnLWOScope2"
        Me.PomBtnLWOScope2.RatioArrondi = 0.0!
        Me.PomBtnLWOScope2.Size = New System.Drawing.Size(219, 29)
        Me.PomBtnLWOScope2.TabIndex = 20
        '
        'PomBtnLWOScope1
        '
        Me.PomBtnLWOScope1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PomBtnLWOScope1.Caption = "PomBtnLWOScope1"
        Me.PomBtnLWOScope1.CaptionAlignement = System.Windows.Forms.HorizontalAlignment.Center
        Me.PomBtnLWOScope1.Checked = False
        Me.PomBtnLWOScope1.CouleurChecked = System.Drawing.Color.Orange
        Me.PomBtnLWOScope1.CouleurContour = System.Drawing.Color.Black
        Me.PomBtnLWOScope1.CouleurContourChecked = System.Drawing.Color.Black
        Me.PomBtnLWOScope1.CouleurContourMouseOn = System.Drawing.Color.Black
        Me.PomBtnLWOScope1.CouleurFond = System.Drawing.SystemColors.Window
        Me.PomBtnLWOScope1.CouleurForGradient = System.Drawing.Color.WhiteSmoke
        Me.PomBtnLWOScope1.CouleurMouseOnBtn = System.Drawing.Color.Yellow
        Me.PomBtnLWOScope1.Enable = True
        Me.PomBtnLWOScope1.lContourFond = True
        Me.PomBtnLWOScope1.Location = New System.Drawing.Point(3, 99)
        Me.PomBtnLWOScope1.Name = "PomBtnLWOScope1"
        Me.PomBtnLWOScope1.RatioArrondi = 0.0!
        Me.PomBtnLWOScope1.Size = New System.Drawing.Size(219, 29)
        Me.PomBtnLWOScope1.TabIndex = 19
        '
        'PomBtnPhysical
        '
        Me.PomBtnPhysical.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PomBtnPhysical.Caption = "PomBtnPhysical"
        Me.PomBtnPhysical.CaptionAlignement = System.Windows.Forms.HorizontalAlignment.Center
        Me.PomBtnPhysical.Checked = False
        Me.PomBtnPhysical.CouleurChecked = System.Drawing.Color.Orange
        Me.PomBtnPhysical.CouleurContour = System.Drawing.Color.Black
        Me.PomBtnPhysical.CouleurContourChecked = System.Drawing.Color.Black
        Me.PomBtnPhysical.CouleurContourMouseOn = System.Drawing.Color.Black
        Me.PomBtnPhysical.CouleurFond = System.Drawing.SystemColors.Window
        Me.PomBtnPhysical.CouleurForGradient = System.Drawing.Color.WhiteSmoke
        Me.PomBtnPhysical.CouleurMouseOnBtn = System.Drawing.Color.Yellow
        Me.PomBtnPhysical.Enable = True
        Me.PomBtnPhysical.lContourFond = True
        Me.PomBtnPhysical.Location = New System.Drawing.Point(3, 227)
        Me.PomBtnPhysical.Name = "PomBtnPhysical"
        Me.PomBtnPhysical.RatioArrondi = 0.0!
        Me.PomBtnPhysical.Size = New System.Drawing.Size(219, 29)
        Me.PomBtnPhysical.TabIndex = 17
        '
        'PomBtnCalculScope2
        '
        Me.PomBtnCalculScope2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PomBtnCalculScope2.Caption = "PomBtnCalculScope2"
        Me.PomBtnCalculScope2.CaptionAlignement = System.Windows.Forms.HorizontalAlignment.Center
        Me.PomBtnCalculScope2.Checked = False
        Me.PomBtnCalculScope2.CouleurChecked = System.Drawing.Color.Orange
        Me.PomBtnCalculScope2.CouleurContour = System.Drawing.Color.Black
        Me.PomBtnCalculScope2.CouleurContourChecked = System.Drawing.Color.Black
        Me.PomBtnCalculScope2.CouleurContourMouseOn = System.Drawing.Color.Black
        Me.PomBtnCalculScope2.CouleurFond = System.Drawing.SystemColors.Window
        Me.PomBtnCalculScope2.CouleurForGradient = System.Drawing.Color.WhiteSmoke
        Me.PomBtnCalculScope2.CouleurMouseOnBtn = System.Drawing.Color.Yellow
        Me.PomBtnCalculScope2.Enable = True
        Me.PomBtnCalculScope2.lContourFond = True
        Me.PomBtnCalculScope2.Location = New System.Drawing.Point(3, 67)
        Me.PomBtnCalculScope2.Name = "PomBtnCalculScope2"
        Me.PomBtnCalculScope2.RatioArrondi = 0.0!
        Me.PomBtnCalculScope2.Size = New System.Drawing.Size(219, 29)
        Me.PomBtnCalculScope2.TabIndex = 16
        '
        'PomBtnGammaFactors
        '
        Me.PomBtnGammaFactors.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PomBtnGammaFactors.Caption = "PomBtnGammaFactors"
        Me.PomBtnGammaFactors.CaptionAlignement = System.Windows.Forms.HorizontalAlignment.Center
        Me.PomBtnGammaFactors.Checked = False
        Me.PomBtnGammaFactors.CouleurChecked = System.Drawing.Color.Orange
        Me.PomBtnGammaFactors.CouleurContour = System.Drawing.Color.Black
        Me.PomBtnGammaFactors.CouleurContourChecked = System.Drawing.Color.Black
        Me.PomBtnGammaFactors.CouleurContourMouseOn = System.Drawing.Color.Black
        Me.PomBtnGammaFactors.CouleurFond = System.Drawing.SystemColors.Window
        Me.PomBtnGammaFactors.CouleurForGradient = System.Drawing.Color.WhiteSmoke
        Me.PomBtnGammaFactors.CouleurMouseOnBtn = System.Drawing.Color.Yellow
        Me.PomBtnGammaFactors.Enable = True
        Me.PomBtnGammaFactors.lContourFond = True
        Me.PomBtnGammaFactors.Location = New System.Drawing.Point(3, 195)
        Me.PomBtnGammaFactors.Name = "PomBtnGammaFactors"
        Me.PomBtnGammaFactors.RatioArrondi = 0.0!
        Me.PomBtnGammaFactors.Size = New System.Drawing.Size(219, 29)
        Me.PomBtnGammaFactors.TabIndex = 15
        '
        'PomBtnConstants
        '
        Me.PomBtnConstants.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PomBtnConstants.Caption = "PomBtnConstants"
        Me.PomBtnConstants.CaptionAlignement = System.Windows.Forms.HorizontalAlignment.Center
        Me.PomBtnConstants.Checked = False
        Me.PomBtnConstants.CouleurChecked = System.Drawing.Color.Orange
        Me.PomBtnConstants.CouleurContour = System.Drawing.Color.Black
        Me.PomBtnConstants.CouleurContourChecked = System.Drawing.Color.Black
        Me.PomBtnConstants.CouleurContourMouseOn = System.Drawing.Color.Black
        Me.PomBtnConstants.CouleurFond = System.Drawing.SystemColors.Window
        Me.PomBtnConstants.CouleurForGradient = System.Drawing.Color.WhiteSmoke
        Me.PomBtnConstants.CouleurMouseOnBtn = System.Drawing.Color.Yellow
        Me.PomBtnConstants.Enable = True
        Me.PomBtnConstants.lContourFond = True
        Me.PomBtnConstants.Location = New System.Drawing.Point(3, 163)
        Me.PomBtnConstants.Name = "PomBtnConstants"
        Me.PomBtnConstants.RatioArrondi = 0.0!
        Me.PomBtnConstants.Size = New System.Drawing.Size(219, 29)
        Me.PomBtnConstants.TabIndex = 14
        '
        'PomBtnCalculScope
        '
        Me.PomBtnCalculScope.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PomBtnCalculScope.Caption = "PomBtnCalculScope"
        Me.PomBtnCalculScope.CaptionAlignement = System.Windows.Forms.HorizontalAlignment.Center
        Me.PomBtnCalculScope.Checked = False
        Me.PomBtnCalculScope.CouleurChecked = System.Drawing.Color.Orange
        Me.PomBtnCalculScope.CouleurContour = System.Drawing.Color.Black
        Me.PomBtnCalculScope.CouleurContourChecked = System.Drawing.Color.Black
        Me.PomBtnCalculScope.CouleurContourMouseOn = System.Drawing.Color.Black
        Me.PomBtnCalculScope.CouleurFond = System.Drawing.SystemColors.Window
        Me.PomBtnCalculScope.CouleurForGradient = System.Drawing.Color.WhiteSmoke
        Me.PomBtnCalculScope.CouleurMouseOnBtn = System.Drawing.Color.Yellow
        Me.PomBtnCalculScope.Enable = True
        Me.PomBtnCalculScope.lContourFond = True
        Me.PomBtnCalculScope.Location = New System.Drawing.Point(3, 35)
        Me.PomBtnCalculScope.Name = "PomBtnCalculScope"
        Me.PomBtnCalculScope.RatioArrondi = 0.0!
        Me.PomBtnCalculScope.Size = New System.Drawing.Size(219, 29)
        Me.PomBtnCalculScope.TabIndex = 13
        '
        'PomBtnCuttingParam
        '
        Me.PomBtnCuttingParam.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PomBtnCuttingParam.Caption = "PomBtnCuttingParam"
        Me.PomBtnCuttingParam.CaptionAlignement = System.Windows.Forms.HorizontalAlignment.Center
        Me.PomBtnCuttingParam.Checked = False
        Me.PomBtnCuttingParam.CouleurChecked = System.Drawing.Color.Orange
        Me.PomBtnCuttingParam.CouleurContour = System.Drawing.Color.Black
        Me.PomBtnCuttingParam.CouleurContourChecked = System.Drawing.Color.Black
        Me.PomBtnCuttingParam.CouleurContourMouseOn = System.Drawing.Color.Black
        Me.PomBtnCuttingParam.CouleurFond = System.Drawing.SystemColors.Window
        Me.PomBtnCuttingParam.CouleurForGradient = System.Drawing.Color.WhiteSmoke
        Me.PomBtnCuttingParam.CouleurMouseOnBtn = System.Drawing.Color.Yellow
        Me.PomBtnCuttingParam.Enable = True
        Me.PomBtnCuttingParam.lContourFond = True
        Me.PomBtnCuttingParam.Location = New System.Drawing.Point(3, 3)
        Me.PomBtnCuttingParam.Name = "PomBtnCuttingParam"
        Me.PomBtnCuttingParam.RatioArrondi = 0.0!
        Me.PomBtnCuttingParam.Size = New System.Drawing.Size(219, 29)
        Me.PomBtnCuttingParam.TabIndex = 12
        '
        'Frm_OptionsCAL
        '
        Me.AcceptButton = Me.cmd_Valider
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Annuler
        Me.ClientSize = New System.Drawing.Size(798, 478)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Panel_Gauche)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_OptionsCAL"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Frm_OptionsCAL"
        Me.Panel_Gauche.ResumeLayout(False)
        Me.Panel_Gauche.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel_Gauche As System.Windows.Forms.Panel
    Friend WithEvents PomBtnPhysical As LorlaZo.POMButton
    Friend WithEvents PomBtnCalculScope2 As LorlaZo.POMButton
    Friend WithEvents PomBtnGammaFactors As LorlaZo.POMButton
    Friend WithEvents PomBtnConstants As LorlaZo.POMButton
    Friend WithEvents PomBtnCalculScope As LorlaZo.POMButton
    Friend WithEvents PomBtnCuttingParam As LorlaZo.POMButton
    Friend WithEvents cmd_Annuler As System.Windows.Forms.Button
    Friend WithEvents cmd_Valider As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents etq_Debug As System.Windows.Forms.Label
    Friend WithEvents PomBtnLWOScope1 As LorlaZo.POMButton
    Friend WithEvents PomBtnLWOScope2 As LorlaZo.POMButton
    Friend WithEvents PomBtnCalcul As LorlaZo.POMButton
End Class
