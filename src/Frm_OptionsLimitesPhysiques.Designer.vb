<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_OptionsLimitesPhysiques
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_OptionsLimitesPhysiques))
        Me.cmd_Annuler = New System.Windows.Forms.Button
        Me.cmd_Valider = New System.Windows.Forms.Button
        Me.img_Expert = New System.Windows.Forms.PictureBox
        Me.grp_LimitesPhysiques = New System.Windows.Forms.GroupBox
        Me.etq_PorteeMinConsole = New System.Windows.Forms.Label
        Me.etq_UnitPorteeMinConsole = New System.Windows.Forms.Label
        Me.txt_PorteeMinConsole = New System.Windows.Forms.TextBox
        Me.etq_PorteeMin = New System.Windows.Forms.Label
        Me.etq_UnitPorteeMin = New System.Windows.Forms.Label
        Me.txt_PorteeMin = New System.Windows.Forms.TextBox
        Me.etq_PorteeMax = New System.Windows.Forms.Label
        Me.etq_NbMaintiens = New System.Windows.Forms.Label
        Me.txt_NbMaintiens = New System.Windows.Forms.TextBox
        Me.etq_UnitPortee = New System.Windows.Forms.Label
        Me.txt_Portee = New System.Windows.Forms.TextBox
        Me.Err_NbMaintiens = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_Portee = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_PorteeMin = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.grp_Parameters = New System.Windows.Forms.GroupBox
        Me.chk_TranchantDalleEN = New System.Windows.Forms.CheckBox
        Me.grp_FlechesCombiELS = New System.Windows.Forms.GroupBox
        Me.chk_Retrait = New System.Windows.Forms.CheckBox
        Me.Err_PorteeMinConsole = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.chk_CompositeMinimalDegree = New System.Windows.Forms.CheckBox
        CType(Me.img_Expert, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_LimitesPhysiques.SuspendLayout()
        CType(Me.Err_NbMaintiens, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_Portee, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_PorteeMin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Parameters.SuspendLayout()
        Me.grp_FlechesCombiELS.SuspendLayout()
        CType(Me.Err_PorteeMinConsole, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmd_Annuler
        '
        Me.cmd_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Annuler.Location = New System.Drawing.Point(217, 312)
        Me.cmd_Annuler.Name = "cmd_Annuler"
        Me.cmd_Annuler.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Annuler.TabIndex = 7
        Me.cmd_Annuler.Text = "cmd_Annuler"
        Me.cmd_Annuler.UseVisualStyleBackColor = True
        '
        'cmd_Valider
        '
        Me.cmd_Valider.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Valider.Location = New System.Drawing.Point(305, 312)
        Me.cmd_Valider.Name = "cmd_Valider"
        Me.cmd_Valider.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Valider.TabIndex = 8
        Me.cmd_Valider.Text = "cmd_Valider"
        Me.cmd_Valider.UseVisualStyleBackColor = True
        '
        'img_Expert
        '
        Me.img_Expert.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.img_Expert.Image = CType(resources.GetObject("img_Expert.Image"), System.Drawing.Image)
        Me.img_Expert.Location = New System.Drawing.Point(12, 312)
        Me.img_Expert.Name = "img_Expert"
        Me.img_Expert.Size = New System.Drawing.Size(25, 26)
        Me.img_Expert.TabIndex = 14
        Me.img_Expert.TabStop = False
        '
        'grp_LimitesPhysiques
        '
        Me.grp_LimitesPhysiques.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_LimitesPhysiques.Controls.Add(Me.etq_PorteeMinConsole)
        Me.grp_LimitesPhysiques.Controls.Add(Me.etq_UnitPorteeMinConsole)
        Me.grp_LimitesPhysiques.Controls.Add(Me.txt_PorteeMinConsole)
        Me.grp_LimitesPhysiques.Controls.Add(Me.etq_PorteeMin)
        Me.grp_LimitesPhysiques.Controls.Add(Me.etq_UnitPorteeMin)
        Me.grp_LimitesPhysiques.Controls.Add(Me.txt_PorteeMin)
        Me.grp_LimitesPhysiques.Controls.Add(Me.etq_PorteeMax)
        Me.grp_LimitesPhysiques.Controls.Add(Me.etq_NbMaintiens)
        Me.grp_LimitesPhysiques.Controls.Add(Me.txt_NbMaintiens)
        Me.grp_LimitesPhysiques.Controls.Add(Me.etq_UnitPortee)
        Me.grp_LimitesPhysiques.Controls.Add(Me.txt_Portee)
        Me.grp_LimitesPhysiques.Location = New System.Drawing.Point(12, 12)
        Me.grp_LimitesPhysiques.Name = "grp_LimitesPhysiques"
        Me.grp_LimitesPhysiques.Size = New System.Drawing.Size(375, 132)
        Me.grp_LimitesPhysiques.TabIndex = 15
        Me.grp_LimitesPhysiques.TabStop = False
        Me.grp_LimitesPhysiques.Text = "grp_LimitesPhysiques"
        '
        'etq_PorteeMinConsole
        '
        Me.etq_PorteeMinConsole.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_PorteeMinConsole.Location = New System.Drawing.Point(17, 45)
        Me.etq_PorteeMinConsole.Name = "etq_PorteeMinConsole"
        Me.etq_PorteeMinConsole.Size = New System.Drawing.Size(236, 19)
        Me.etq_PorteeMinConsole.TabIndex = 66
        Me.etq_PorteeMinConsole.Text = "etq_PorteeMinConsole"
        Me.etq_PorteeMinConsole.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_UnitPorteeMinConsole
        '
        Me.etq_UnitPorteeMinConsole.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_UnitPorteeMinConsole.AutoSize = True
        Me.etq_UnitPorteeMinConsole.Location = New System.Drawing.Point(320, 48)
        Me.etq_UnitPorteeMinConsole.Name = "etq_UnitPorteeMinConsole"
        Me.etq_UnitPorteeMinConsole.Size = New System.Drawing.Size(39, 13)
        Me.etq_UnitPorteeMinConsole.TabIndex = 65
        Me.etq_UnitPorteeMinConsole.Text = "Label1"
        Me.etq_UnitPorteeMinConsole.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_PorteeMinConsole
        '
        Me.txt_PorteeMinConsole.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_PorteeMinConsole.Location = New System.Drawing.Point(259, 45)
        Me.txt_PorteeMinConsole.Name = "txt_PorteeMinConsole"
        Me.txt_PorteeMinConsole.Size = New System.Drawing.Size(55, 20)
        Me.txt_PorteeMinConsole.TabIndex = 2
        '
        'etq_PorteeMin
        '
        Me.etq_PorteeMin.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_PorteeMin.Location = New System.Drawing.Point(17, 19)
        Me.etq_PorteeMin.Name = "etq_PorteeMin"
        Me.etq_PorteeMin.Size = New System.Drawing.Size(236, 19)
        Me.etq_PorteeMin.TabIndex = 63
        Me.etq_PorteeMin.Text = "etq_PorteeMin"
        Me.etq_PorteeMin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_UnitPorteeMin
        '
        Me.etq_UnitPorteeMin.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_UnitPorteeMin.AutoSize = True
        Me.etq_UnitPorteeMin.Location = New System.Drawing.Point(320, 22)
        Me.etq_UnitPorteeMin.Name = "etq_UnitPorteeMin"
        Me.etq_UnitPorteeMin.Size = New System.Drawing.Size(39, 13)
        Me.etq_UnitPorteeMin.TabIndex = 62
        Me.etq_UnitPorteeMin.Text = "Label1"
        Me.etq_UnitPorteeMin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_PorteeMin
        '
        Me.txt_PorteeMin.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_PorteeMin.Location = New System.Drawing.Point(259, 19)
        Me.txt_PorteeMin.Name = "txt_PorteeMin"
        Me.txt_PorteeMin.Size = New System.Drawing.Size(55, 20)
        Me.txt_PorteeMin.TabIndex = 1
        '
        'etq_PorteeMax
        '
        Me.etq_PorteeMax.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_PorteeMax.Location = New System.Drawing.Point(17, 71)
        Me.etq_PorteeMax.Name = "etq_PorteeMax"
        Me.etq_PorteeMax.Size = New System.Drawing.Size(236, 19)
        Me.etq_PorteeMax.TabIndex = 60
        Me.etq_PorteeMax.Text = "etq_PorteeMax"
        Me.etq_PorteeMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_NbMaintiens
        '
        Me.etq_NbMaintiens.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_NbMaintiens.Location = New System.Drawing.Point(17, 97)
        Me.etq_NbMaintiens.Name = "etq_NbMaintiens"
        Me.etq_NbMaintiens.Size = New System.Drawing.Size(236, 19)
        Me.etq_NbMaintiens.TabIndex = 59
        Me.etq_NbMaintiens.Text = "etq_NbMaintiens"
        Me.etq_NbMaintiens.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_NbMaintiens
        '
        Me.txt_NbMaintiens.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_NbMaintiens.Location = New System.Drawing.Point(259, 97)
        Me.txt_NbMaintiens.Name = "txt_NbMaintiens"
        Me.txt_NbMaintiens.Size = New System.Drawing.Size(55, 20)
        Me.txt_NbMaintiens.TabIndex = 4
        '
        'etq_UnitPortee
        '
        Me.etq_UnitPortee.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_UnitPortee.AutoSize = True
        Me.etq_UnitPortee.Location = New System.Drawing.Point(320, 74)
        Me.etq_UnitPortee.Name = "etq_UnitPortee"
        Me.etq_UnitPortee.Size = New System.Drawing.Size(39, 13)
        Me.etq_UnitPortee.TabIndex = 57
        Me.etq_UnitPortee.Text = "Label1"
        Me.etq_UnitPortee.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_Portee
        '
        Me.txt_Portee.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Portee.Location = New System.Drawing.Point(259, 71)
        Me.txt_Portee.Name = "txt_Portee"
        Me.txt_Portee.Size = New System.Drawing.Size(55, 20)
        Me.txt_Portee.TabIndex = 3
        '
        'Err_NbMaintiens
        '
        Me.Err_NbMaintiens.ContainerControl = Me
        '
        'Err_Portee
        '
        Me.Err_Portee.ContainerControl = Me
        '
        'Err_PorteeMin
        '
        Me.Err_PorteeMin.ContainerControl = Me
        '
        'grp_Parameters
        '
        Me.grp_Parameters.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Parameters.Controls.Add(Me.chk_CompositeMinimalDegree)
        Me.grp_Parameters.Controls.Add(Me.chk_TranchantDalleEN)
        Me.grp_Parameters.Location = New System.Drawing.Point(12, 150)
        Me.grp_Parameters.Name = "grp_Parameters"
        Me.grp_Parameters.Size = New System.Drawing.Size(375, 89)
        Me.grp_Parameters.TabIndex = 16
        Me.grp_Parameters.TabStop = False
        Me.grp_Parameters.Text = "grp_Parameters"
        '
        'chk_TranchantDalleEN
        '
        Me.chk_TranchantDalleEN.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chk_TranchantDalleEN.AutoSize = True
        Me.chk_TranchantDalleEN.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_TranchantDalleEN.Location = New System.Drawing.Point(221, 24)
        Me.chk_TranchantDalleEN.Name = "chk_TranchantDalleEN"
        Me.chk_TranchantDalleEN.Size = New System.Drawing.Size(138, 17)
        Me.chk_TranchantDalleEN.TabIndex = 5
        Me.chk_TranchantDalleEN.Text = "chk_TranchantDalleEN"
        Me.chk_TranchantDalleEN.UseVisualStyleBackColor = True
        '
        'grp_FlechesCombiELS
        '
        Me.grp_FlechesCombiELS.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_FlechesCombiELS.Controls.Add(Me.chk_Retrait)
        Me.grp_FlechesCombiELS.Location = New System.Drawing.Point(12, 245)
        Me.grp_FlechesCombiELS.Name = "grp_FlechesCombiELS"
        Me.grp_FlechesCombiELS.Size = New System.Drawing.Size(375, 57)
        Me.grp_FlechesCombiELS.TabIndex = 17
        Me.grp_FlechesCombiELS.TabStop = False
        Me.grp_FlechesCombiELS.Text = "grp_FlechesCombiELS"
        '
        'chk_Retrait
        '
        Me.chk_Retrait.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chk_Retrait.AutoSize = True
        Me.chk_Retrait.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_Retrait.Location = New System.Drawing.Point(278, 24)
        Me.chk_Retrait.Name = "chk_Retrait"
        Me.chk_Retrait.Size = New System.Drawing.Size(81, 17)
        Me.chk_Retrait.TabIndex = 6
        Me.chk_Retrait.Text = "chk_Retrait"
        Me.chk_Retrait.UseVisualStyleBackColor = True
        '
        'Err_PorteeMinConsole
        '
        Me.Err_PorteeMinConsole.ContainerControl = Me
        '
        'chk_CompositeMinimalDegree
        '
        Me.chk_CompositeMinimalDegree.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chk_CompositeMinimalDegree.AutoSize = True
        Me.chk_CompositeMinimalDegree.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_CompositeMinimalDegree.Location = New System.Drawing.Point(190, 56)
        Me.chk_CompositeMinimalDegree.Name = "chk_CompositeMinimalDegree"
        Me.chk_CompositeMinimalDegree.Size = New System.Drawing.Size(169, 17)
        Me.chk_CompositeMinimalDegree.TabIndex = 6
        Me.chk_CompositeMinimalDegree.Text = "chk_CompositeMinimalDegree"
        Me.chk_CompositeMinimalDegree.UseVisualStyleBackColor = True
        '
        'Frm_OptionsLimitesPhysiques
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Annuler
        Me.ClientSize = New System.Drawing.Size(399, 348)
        Me.Controls.Add(Me.grp_FlechesCombiELS)
        Me.Controls.Add(Me.grp_Parameters)
        Me.Controls.Add(Me.grp_LimitesPhysiques)
        Me.Controls.Add(Me.img_Expert)
        Me.Controls.Add(Me.cmd_Annuler)
        Me.Controls.Add(Me.cmd_Valider)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_OptionsLimitesPhysiques"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Frm_OptionsLimitesPhysiques"
        CType(Me.img_Expert, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_LimitesPhysiques.ResumeLayout(False)
        Me.grp_LimitesPhysiques.PerformLayout()
        CType(Me.Err_NbMaintiens, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_Portee, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_PorteeMin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Parameters.ResumeLayout(False)
        Me.grp_Parameters.PerformLayout()
        Me.grp_FlechesCombiELS.ResumeLayout(False)
        Me.grp_FlechesCombiELS.PerformLayout()
        CType(Me.Err_PorteeMinConsole, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmd_Annuler As System.Windows.Forms.Button
    Friend WithEvents cmd_Valider As System.Windows.Forms.Button
    Friend WithEvents img_Expert As System.Windows.Forms.PictureBox
    Friend WithEvents grp_LimitesPhysiques As System.Windows.Forms.GroupBox
    Friend WithEvents etq_UnitPortee As System.Windows.Forms.Label
    Friend WithEvents txt_Portee As System.Windows.Forms.TextBox
    Friend WithEvents txt_NbMaintiens As System.Windows.Forms.TextBox
    Friend WithEvents Err_NbMaintiens As System.Windows.Forms.ErrorProvider
    Friend WithEvents etq_NbMaintiens As System.Windows.Forms.Label
    Friend WithEvents etq_PorteeMax As System.Windows.Forms.Label
    Friend WithEvents Err_Portee As System.Windows.Forms.ErrorProvider
    Friend WithEvents etq_PorteeMin As System.Windows.Forms.Label
    Friend WithEvents etq_UnitPorteeMin As System.Windows.Forms.Label
    Friend WithEvents txt_PorteeMin As System.Windows.Forms.TextBox
    Friend WithEvents Err_PorteeMin As System.Windows.Forms.ErrorProvider
    Friend WithEvents grp_Parameters As System.Windows.Forms.GroupBox
    Friend WithEvents chk_TranchantDalleEN As System.Windows.Forms.CheckBox
    Friend WithEvents grp_FlechesCombiELS As System.Windows.Forms.GroupBox
    Friend WithEvents chk_Retrait As System.Windows.Forms.CheckBox
    Friend WithEvents etq_PorteeMinConsole As System.Windows.Forms.Label
    Friend WithEvents etq_UnitPorteeMinConsole As System.Windows.Forms.Label
    Friend WithEvents txt_PorteeMinConsole As System.Windows.Forms.TextBox
    Friend WithEvents Err_PorteeMinConsole As System.Windows.Forms.ErrorProvider
    Friend WithEvents chk_CompositeMinimalDegree As System.Windows.Forms.CheckBox
End Class
