<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_ConfigNEW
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_ConfigNEW))
        Me.cmd_Annuler = New System.Windows.Forms.Button()
        Me.cmd_Valider = New System.Windows.Forms.Button()
        Me.Panel_Gauche = New System.Windows.Forms.Panel()
        Me.etq_Debug = New System.Windows.Forms.Label()
        Me.etq_Expert = New System.Windows.Forms.Label()
        Me.img_Expert = New System.Windows.Forms.PictureBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.PomBtnCalculationSheet = New LorlaZo.POMButton()
        Me.PomBtnDataBases = New LorlaZo.POMButton()
        Me.PomBtnExpert = New LorlaZo.POMButton()
        Me.PomBtnUnites = New LorlaZo.POMButton()
        Me.PomBtnRepertoire = New LorlaZo.POMButton()
        Me.PomBtnGeneral = New LorlaZo.POMButton()
        Me.PomBtnEditor = New LorlaZo.POMButton()
        Me.Panel_Gauche.SuspendLayout()
        CType(Me.img_Expert, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmd_Annuler
        '
        Me.cmd_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Annuler.Location = New System.Drawing.Point(113, 340)
        Me.cmd_Annuler.Name = "cmd_Annuler"
        Me.cmd_Annuler.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Annuler.TabIndex = 7
        Me.cmd_Annuler.Text = "cmd_Annuler"
        Me.cmd_Annuler.UseVisualStyleBackColor = True
        '
        'cmd_Valider
        '
        Me.cmd_Valider.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Valider.Location = New System.Drawing.Point(25, 340)
        Me.cmd_Valider.Name = "cmd_Valider"
        Me.cmd_Valider.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Valider.TabIndex = 6
        Me.cmd_Valider.Text = "cmd_Valider"
        Me.cmd_Valider.UseVisualStyleBackColor = True
        '
        'Panel_Gauche
        '
        Me.Panel_Gauche.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel_Gauche.BackColor = System.Drawing.SystemColors.Window
        Me.Panel_Gauche.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Gauche.Controls.Add(Me.PomBtnEditor)
        Me.Panel_Gauche.Controls.Add(Me.etq_Debug)
        Me.Panel_Gauche.Controls.Add(Me.etq_Expert)
        Me.Panel_Gauche.Controls.Add(Me.img_Expert)
        Me.Panel_Gauche.Controls.Add(Me.PomBtnCalculationSheet)
        Me.Panel_Gauche.Controls.Add(Me.PomBtnDataBases)
        Me.Panel_Gauche.Controls.Add(Me.PomBtnExpert)
        Me.Panel_Gauche.Controls.Add(Me.PomBtnUnites)
        Me.Panel_Gauche.Controls.Add(Me.PomBtnRepertoire)
        Me.Panel_Gauche.Controls.Add(Me.PomBtnGeneral)
        Me.Panel_Gauche.Controls.Add(Me.cmd_Annuler)
        Me.Panel_Gauche.Controls.Add(Me.cmd_Valider)
        Me.Panel_Gauche.Location = New System.Drawing.Point(12, 12)
        Me.Panel_Gauche.Name = "Panel_Gauche"
        Me.Panel_Gauche.Size = New System.Drawing.Size(227, 378)
        Me.Panel_Gauche.TabIndex = 10
        '
        'etq_Debug
        '
        Me.etq_Debug.AutoSize = True
        Me.etq_Debug.Location = New System.Drawing.Point(4, 266)
        Me.etq_Debug.Name = "etq_Debug"
        Me.etq_Debug.Size = New System.Drawing.Size(60, 13)
        Me.etq_Debug.TabIndex = 35
        Me.etq_Debug.Text = "etq_Debug"
        '
        'etq_Expert
        '
        Me.etq_Expert.AutoSize = True
        Me.etq_Expert.Location = New System.Drawing.Point(38, 313)
        Me.etq_Expert.Name = "etq_Expert"
        Me.etq_Expert.Size = New System.Drawing.Size(58, 13)
        Me.etq_Expert.TabIndex = 34
        Me.etq_Expert.Text = "etq_Expert"
        '
        'img_Expert
        '
        Me.img_Expert.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.img_Expert.Image = CType(resources.GetObject("img_Expert.Image"), System.Drawing.Image)
        Me.img_Expert.Location = New System.Drawing.Point(7, 307)
        Me.img_Expert.Name = "img_Expert"
        Me.img_Expert.Size = New System.Drawing.Size(25, 26)
        Me.img_Expert.TabIndex = 33
        Me.img_Expert.TabStop = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(379, 25)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(100, 20)
        Me.TextBox1.TabIndex = 39
        '
        'PomBtnCalculationSheet
        '
        Me.PomBtnCalculationSheet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PomBtnCalculationSheet.Caption = "PomBtnCalculationSheet"
        Me.PomBtnCalculationSheet.CaptionAlignement = System.Windows.Forms.HorizontalAlignment.Center
        Me.PomBtnCalculationSheet.Checked = False
        Me.PomBtnCalculationSheet.CouleurChecked = System.Drawing.Color.Orange
        Me.PomBtnCalculationSheet.CouleurContour = System.Drawing.Color.Black
        Me.PomBtnCalculationSheet.CouleurContourChecked = System.Drawing.Color.Black
        Me.PomBtnCalculationSheet.CouleurContourMouseOn = System.Drawing.Color.Black
        Me.PomBtnCalculationSheet.CouleurFond = System.Drawing.SystemColors.Window
        Me.PomBtnCalculationSheet.CouleurForGradient = System.Drawing.Color.WhiteSmoke
        Me.PomBtnCalculationSheet.CouleurMouseOnBtn = System.Drawing.Color.Yellow
        Me.PomBtnCalculationSheet.Enable = True
        Me.PomBtnCalculationSheet.lContourFond = True
        Me.PomBtnCalculationSheet.Location = New System.Drawing.Point(3, 131)
        Me.PomBtnCalculationSheet.Name = "PomBtnCalculationSheet"
        Me.PomBtnCalculationSheet.RatioArrondi = 0.0!
        Me.PomBtnCalculationSheet.Size = New System.Drawing.Size(219, 29)
        Me.PomBtnCalculationSheet.TabIndex = 17
        '
        'PomBtnDataBases
        '
        Me.PomBtnDataBases.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PomBtnDataBases.Caption = "PomBtnDataBases"
        Me.PomBtnDataBases.CaptionAlignement = System.Windows.Forms.HorizontalAlignment.Center
        Me.PomBtnDataBases.Checked = False
        Me.PomBtnDataBases.CouleurChecked = System.Drawing.Color.Orange
        Me.PomBtnDataBases.CouleurContour = System.Drawing.Color.Black
        Me.PomBtnDataBases.CouleurContourChecked = System.Drawing.Color.Black
        Me.PomBtnDataBases.CouleurContourMouseOn = System.Drawing.Color.Black
        Me.PomBtnDataBases.CouleurFond = System.Drawing.SystemColors.Window
        Me.PomBtnDataBases.CouleurForGradient = System.Drawing.Color.WhiteSmoke
        Me.PomBtnDataBases.CouleurMouseOnBtn = System.Drawing.Color.Yellow
        Me.PomBtnDataBases.Enable = True
        Me.PomBtnDataBases.lContourFond = True
        Me.PomBtnDataBases.Location = New System.Drawing.Point(3, 99)
        Me.PomBtnDataBases.Name = "PomBtnDataBases"
        Me.PomBtnDataBases.RatioArrondi = 0.0!
        Me.PomBtnDataBases.Size = New System.Drawing.Size(219, 29)
        Me.PomBtnDataBases.TabIndex = 16
        '
        'PomBtnExpert
        '
        Me.PomBtnExpert.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PomBtnExpert.Caption = "PomBtnExpert"
        Me.PomBtnExpert.CaptionAlignement = System.Windows.Forms.HorizontalAlignment.Center
        Me.PomBtnExpert.Checked = False
        Me.PomBtnExpert.CouleurChecked = System.Drawing.Color.Orange
        Me.PomBtnExpert.CouleurContour = System.Drawing.Color.Black
        Me.PomBtnExpert.CouleurContourChecked = System.Drawing.Color.Black
        Me.PomBtnExpert.CouleurContourMouseOn = System.Drawing.Color.Black
        Me.PomBtnExpert.CouleurFond = System.Drawing.SystemColors.Window
        Me.PomBtnExpert.CouleurForGradient = System.Drawing.Color.WhiteSmoke
        Me.PomBtnExpert.CouleurMouseOnBtn = System.Drawing.Color.Yellow
        Me.PomBtnExpert.Enable = True
        Me.PomBtnExpert.lContourFond = True
        Me.PomBtnExpert.Location = New System.Drawing.Point(3, 195)
        Me.PomBtnExpert.Name = "PomBtnExpert"
        Me.PomBtnExpert.RatioArrondi = 0.0!
        Me.PomBtnExpert.Size = New System.Drawing.Size(219, 29)
        Me.PomBtnExpert.TabIndex = 15
        '
        'PomBtnUnites
        '
        Me.PomBtnUnites.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PomBtnUnites.Caption = "PomBtnUnites"
        Me.PomBtnUnites.CaptionAlignement = System.Windows.Forms.HorizontalAlignment.Center
        Me.PomBtnUnites.Checked = False
        Me.PomBtnUnites.CouleurChecked = System.Drawing.Color.Orange
        Me.PomBtnUnites.CouleurContour = System.Drawing.Color.Black
        Me.PomBtnUnites.CouleurContourChecked = System.Drawing.Color.Black
        Me.PomBtnUnites.CouleurContourMouseOn = System.Drawing.Color.Black
        Me.PomBtnUnites.CouleurFond = System.Drawing.SystemColors.Window
        Me.PomBtnUnites.CouleurForGradient = System.Drawing.Color.WhiteSmoke
        Me.PomBtnUnites.CouleurMouseOnBtn = System.Drawing.Color.Yellow
        Me.PomBtnUnites.Enable = True
        Me.PomBtnUnites.lContourFond = True
        Me.PomBtnUnites.Location = New System.Drawing.Point(3, 67)
        Me.PomBtnUnites.Name = "PomBtnUnites"
        Me.PomBtnUnites.RatioArrondi = 0.0!
        Me.PomBtnUnites.Size = New System.Drawing.Size(219, 29)
        Me.PomBtnUnites.TabIndex = 14
        '
        'PomBtnRepertoire
        '
        Me.PomBtnRepertoire.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PomBtnRepertoire.Caption = "PomBtnRepertoire"
        Me.PomBtnRepertoire.CaptionAlignement = System.Windows.Forms.HorizontalAlignment.Center
        Me.PomBtnRepertoire.Checked = False
        Me.PomBtnRepertoire.CouleurChecked = System.Drawing.Color.Orange
        Me.PomBtnRepertoire.CouleurContour = System.Drawing.Color.Black
        Me.PomBtnRepertoire.CouleurContourChecked = System.Drawing.Color.Black
        Me.PomBtnRepertoire.CouleurContourMouseOn = System.Drawing.Color.Black
        Me.PomBtnRepertoire.CouleurFond = System.Drawing.SystemColors.Window
        Me.PomBtnRepertoire.CouleurForGradient = System.Drawing.Color.WhiteSmoke
        Me.PomBtnRepertoire.CouleurMouseOnBtn = System.Drawing.Color.Yellow
        Me.PomBtnRepertoire.Enable = True
        Me.PomBtnRepertoire.lContourFond = True
        Me.PomBtnRepertoire.Location = New System.Drawing.Point(3, 35)
        Me.PomBtnRepertoire.Name = "PomBtnRepertoire"
        Me.PomBtnRepertoire.RatioArrondi = 0.0!
        Me.PomBtnRepertoire.Size = New System.Drawing.Size(219, 29)
        Me.PomBtnRepertoire.TabIndex = 13
        '
        'PomBtnGeneral
        '
        Me.PomBtnGeneral.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PomBtnGeneral.Caption = "PomBtnGeneral"
        Me.PomBtnGeneral.CaptionAlignement = System.Windows.Forms.HorizontalAlignment.Center
        Me.PomBtnGeneral.Checked = False
        Me.PomBtnGeneral.CouleurChecked = System.Drawing.Color.Orange
        Me.PomBtnGeneral.CouleurContour = System.Drawing.Color.Black
        Me.PomBtnGeneral.CouleurContourChecked = System.Drawing.Color.Black
        Me.PomBtnGeneral.CouleurContourMouseOn = System.Drawing.Color.Black
        Me.PomBtnGeneral.CouleurFond = System.Drawing.SystemColors.Window
        Me.PomBtnGeneral.CouleurForGradient = System.Drawing.Color.WhiteSmoke
        Me.PomBtnGeneral.CouleurMouseOnBtn = System.Drawing.Color.Yellow
        Me.PomBtnGeneral.Enable = True
        Me.PomBtnGeneral.lContourFond = True
        Me.PomBtnGeneral.Location = New System.Drawing.Point(3, 3)
        Me.PomBtnGeneral.Name = "PomBtnGeneral"
        Me.PomBtnGeneral.RatioArrondi = 0.0!
        Me.PomBtnGeneral.Size = New System.Drawing.Size(219, 29)
        Me.PomBtnGeneral.TabIndex = 12
        '
        'PomBtnEditor
        '
        Me.PomBtnEditor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PomBtnEditor.Caption = "PomBtnEditor"
        Me.PomBtnEditor.CaptionAlignement = System.Windows.Forms.HorizontalAlignment.Center
        Me.PomBtnEditor.Checked = False
        Me.PomBtnEditor.CouleurChecked = System.Drawing.Color.Orange
        Me.PomBtnEditor.CouleurContour = System.Drawing.Color.Black
        Me.PomBtnEditor.CouleurContourChecked = System.Drawing.Color.Black
        Me.PomBtnEditor.CouleurContourMouseOn = System.Drawing.Color.Black
        Me.PomBtnEditor.CouleurFond = System.Drawing.SystemColors.Window
        Me.PomBtnEditor.CouleurForGradient = System.Drawing.Color.WhiteSmoke
        Me.PomBtnEditor.CouleurMouseOnBtn = System.Drawing.Color.Yellow
        Me.PomBtnEditor.Enable = True
        Me.PomBtnEditor.lContourFond = True
        Me.PomBtnEditor.Location = New System.Drawing.Point(3, 163)
        Me.PomBtnEditor.Name = "PomBtnEditor"
        Me.PomBtnEditor.RatioArrondi = 0.0!
        Me.PomBtnEditor.Size = New System.Drawing.Size(219, 29)
        Me.PomBtnEditor.TabIndex = 36
        '
        'Frm_ConfigNEW
        '
        Me.AcceptButton = Me.cmd_Valider
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Annuler
        Me.ClientSize = New System.Drawing.Size(798, 402)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Panel_Gauche)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_ConfigNEW"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Frm_Options"
        Me.Panel_Gauche.ResumeLayout(False)
        Me.Panel_Gauche.PerformLayout()
        CType(Me.img_Expert, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmd_Annuler As System.Windows.Forms.Button
    Friend WithEvents cmd_Valider As System.Windows.Forms.Button
    Friend WithEvents Panel_Gauche As System.Windows.Forms.Panel
    Friend WithEvents PomBtnGeneral As POMButton
    Friend WithEvents PomBtnRepertoire As POMButton
    Friend WithEvents PomBtnExpert As POMButton
    Friend WithEvents PomBtnUnites As POMButton
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents PomBtnDataBases As POMButton
    Friend WithEvents PomBtnCalculationSheet As POMButton
    Friend WithEvents etq_Expert As System.Windows.Forms.Label
    Friend WithEvents img_Expert As System.Windows.Forms.PictureBox
    Friend WithEvents etq_Debug As System.Windows.Forms.Label
    Friend WithEvents PomBtnEditor As LorlaZo.POMButton
End Class
