<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_MaintienLateral
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_MaintienLateral))
        Me.cmd_Precedent = New System.Windows.Forms.Button
        Me.cmd_Annuler = New System.Windows.Forms.Button
        Me.cmd_Valider = New System.Windows.Forms.Button
        Me.grp_Main = New System.Windows.Forms.GroupBox
        Me.txt_Cotation = New System.Windows.Forms.TextBox
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.btn_PoutrePleine = New System.Windows.Forms.ToolStripButton
        Me.Btn_PoutreTrace = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.Btn_Attraction = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.Btn_ReferenceG = New System.Windows.Forms.ToolStripButton
        Me.btn_ReferenceD = New System.Windows.Forms.ToolStripButton
        Me.chk_PtsSinguliers = New System.Windows.Forms.CheckBox
        Me.chk_Regle = New System.Windows.Forms.CheckBox
        Me.cmd_Supprimer = New System.Windows.Forms.Button
        Me.cmd_Ajouter = New System.Windows.Forms.Button
        Me.opt_Maintiens = New System.Windows.Forms.RadioButton
        Me.opt_MaintienContinu = New System.Windows.Forms.RadioButton
        Me.img_Main = New System.Windows.Forms.PictureBox
        Me.err_Cotation = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.HelpProvider = New System.Windows.Forms.HelpProvider
        Me.etq_Test = New System.Windows.Forms.Label
        Me.etq_Warning = New System.Windows.Forms.Label
        Me.grp_Main.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.img_Main, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.err_Cotation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmd_Precedent
        '
        Me.cmd_Precedent.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Precedent.Location = New System.Drawing.Point(732, 494)
        Me.cmd_Precedent.Name = "cmd_Precedent"
        Me.cmd_Precedent.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Precedent.TabIndex = 13
        Me.cmd_Precedent.Text = "cmd_Precedent"
        Me.cmd_Precedent.UseVisualStyleBackColor = True
        '
        'cmd_Annuler
        '
        Me.cmd_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Annuler.Location = New System.Drawing.Point(820, 494)
        Me.cmd_Annuler.Name = "cmd_Annuler"
        Me.cmd_Annuler.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Annuler.TabIndex = 12
        Me.cmd_Annuler.Text = "cmd_Annuler"
        Me.cmd_Annuler.UseVisualStyleBackColor = True
        '
        'cmd_Valider
        '
        Me.cmd_Valider.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Valider.Location = New System.Drawing.Point(908, 494)
        Me.cmd_Valider.Name = "cmd_Valider"
        Me.cmd_Valider.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Valider.TabIndex = 11
        Me.cmd_Valider.Text = "cmd_Valider"
        Me.cmd_Valider.UseVisualStyleBackColor = True
        '
        'grp_Main
        '
        Me.grp_Main.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grp_Main.Controls.Add(Me.etq_Warning)
        Me.grp_Main.Controls.Add(Me.txt_Cotation)
        Me.grp_Main.Controls.Add(Me.ToolStrip1)
        Me.grp_Main.Controls.Add(Me.chk_PtsSinguliers)
        Me.grp_Main.Controls.Add(Me.chk_Regle)
        Me.grp_Main.Controls.Add(Me.cmd_Supprimer)
        Me.grp_Main.Controls.Add(Me.cmd_Ajouter)
        Me.grp_Main.Controls.Add(Me.opt_Maintiens)
        Me.grp_Main.Controls.Add(Me.opt_MaintienContinu)
        Me.grp_Main.Controls.Add(Me.img_Main)
        Me.grp_Main.Location = New System.Drawing.Point(12, 12)
        Me.grp_Main.Name = "grp_Main"
        Me.grp_Main.Size = New System.Drawing.Size(978, 476)
        Me.grp_Main.TabIndex = 14
        Me.grp_Main.TabStop = False
        Me.grp_Main.Text = "grp_Main"
        '
        'txt_Cotation
        '
        Me.txt_Cotation.Location = New System.Drawing.Point(185, 278)
        Me.txt_Cotation.Name = "txt_Cotation"
        Me.txt_Cotation.Size = New System.Drawing.Size(54, 20)
        Me.txt_Cotation.TabIndex = 12
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.btn_PoutrePleine, Me.Btn_PoutreTrace, Me.ToolStripSeparator1, Me.Btn_Attraction, Me.ToolStripSeparator2, Me.Btn_ReferenceG, Me.btn_ReferenceD})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(3, 69)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(39, 349)
        Me.ToolStrip1.TabIndex = 11
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(37, 13)
        Me.ToolStripLabel1.Text = " "
        '
        'btn_PoutrePleine
        '
        Me.btn_PoutrePleine.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_PoutrePleine.Image = CType(resources.GetObject("btn_PoutrePleine.Image"), System.Drawing.Image)
        Me.btn_PoutrePleine.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_PoutrePleine.Name = "btn_PoutrePleine"
        Me.btn_PoutrePleine.Size = New System.Drawing.Size(37, 28)
        Me.btn_PoutrePleine.Text = "ToolStripButton1"
        Me.btn_PoutrePleine.Visible = False
        '
        'Btn_PoutreTrace
        '
        Me.Btn_PoutreTrace.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Btn_PoutreTrace.Image = CType(resources.GetObject("Btn_PoutreTrace.Image"), System.Drawing.Image)
        Me.Btn_PoutreTrace.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Btn_PoutreTrace.Name = "Btn_PoutreTrace"
        Me.Btn_PoutreTrace.Size = New System.Drawing.Size(37, 28)
        Me.Btn_PoutreTrace.Text = "ToolStripButton2"
        Me.Btn_PoutreTrace.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(37, 6)
        Me.ToolStripSeparator1.Visible = False
        '
        'Btn_Attraction
        '
        Me.Btn_Attraction.AutoSize = False
        Me.Btn_Attraction.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Btn_Attraction.Image = CType(resources.GetObject("Btn_Attraction.Image"), System.Drawing.Image)
        Me.Btn_Attraction.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Btn_Attraction.Name = "Btn_Attraction"
        Me.Btn_Attraction.Size = New System.Drawing.Size(30, 28)
        Me.Btn_Attraction.Text = "ToolStripButton1"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(37, 6)
        '
        'Btn_ReferenceG
        '
        Me.Btn_ReferenceG.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Btn_ReferenceG.Image = CType(resources.GetObject("Btn_ReferenceG.Image"), System.Drawing.Image)
        Me.Btn_ReferenceG.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Btn_ReferenceG.Name = "Btn_ReferenceG"
        Me.Btn_ReferenceG.Size = New System.Drawing.Size(37, 28)
        Me.Btn_ReferenceG.Text = "ToolStripButton1"
        '
        'btn_ReferenceD
        '
        Me.btn_ReferenceD.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ReferenceD.Image = CType(resources.GetObject("btn_ReferenceD.Image"), System.Drawing.Image)
        Me.btn_ReferenceD.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ReferenceD.Name = "btn_ReferenceD"
        Me.btn_ReferenceD.Size = New System.Drawing.Size(37, 28)
        Me.btn_ReferenceD.Text = "ToolStripButton2"
        '
        'chk_PtsSinguliers
        '
        Me.chk_PtsSinguliers.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_PtsSinguliers.Location = New System.Drawing.Point(667, 44)
        Me.chk_PtsSinguliers.Name = "chk_PtsSinguliers"
        Me.chk_PtsSinguliers.Size = New System.Drawing.Size(305, 19)
        Me.chk_PtsSinguliers.TabIndex = 10
        Me.chk_PtsSinguliers.Text = "chk_PtsSinguliers"
        Me.chk_PtsSinguliers.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_PtsSinguliers.UseVisualStyleBackColor = True
        Me.chk_PtsSinguliers.Visible = False
        '
        'chk_Regle
        '
        Me.chk_Regle.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_Regle.Location = New System.Drawing.Point(667, 19)
        Me.chk_Regle.Name = "chk_Regle"
        Me.chk_Regle.Size = New System.Drawing.Size(305, 19)
        Me.chk_Regle.TabIndex = 9
        Me.chk_Regle.Text = "chk_Regle"
        Me.chk_Regle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_Regle.UseVisualStyleBackColor = True
        Me.chk_Regle.Visible = False
        '
        'cmd_Supprimer
        '
        Me.cmd_Supprimer.Location = New System.Drawing.Point(688, 433)
        Me.cmd_Supprimer.Name = "cmd_Supprimer"
        Me.cmd_Supprimer.Size = New System.Drawing.Size(265, 24)
        Me.cmd_Supprimer.TabIndex = 4
        Me.cmd_Supprimer.Text = "cmd_Supprimer"
        Me.cmd_Supprimer.UseVisualStyleBackColor = True
        '
        'cmd_Ajouter
        '
        Me.cmd_Ajouter.Location = New System.Drawing.Point(68, 433)
        Me.cmd_Ajouter.Name = "cmd_Ajouter"
        Me.cmd_Ajouter.Size = New System.Drawing.Size(265, 24)
        Me.cmd_Ajouter.TabIndex = 3
        Me.cmd_Ajouter.Text = "cmd_Ajouter"
        Me.cmd_Ajouter.UseVisualStyleBackColor = True
        '
        'opt_Maintiens
        '
        Me.opt_Maintiens.AutoSize = True
        Me.opt_Maintiens.Location = New System.Drawing.Point(16, 46)
        Me.opt_Maintiens.Name = "opt_Maintiens"
        Me.opt_Maintiens.Size = New System.Drawing.Size(91, 17)
        Me.opt_Maintiens.TabIndex = 2
        Me.opt_Maintiens.TabStop = True
        Me.opt_Maintiens.Text = "opt_Maintiens"
        Me.opt_Maintiens.UseVisualStyleBackColor = True
        '
        'opt_MaintienContinu
        '
        Me.opt_MaintienContinu.AutoSize = True
        Me.opt_MaintienContinu.Location = New System.Drawing.Point(16, 23)
        Me.opt_MaintienContinu.Name = "opt_MaintienContinu"
        Me.opt_MaintienContinu.Size = New System.Drawing.Size(122, 17)
        Me.opt_MaintienContinu.TabIndex = 1
        Me.opt_MaintienContinu.TabStop = True
        Me.opt_MaintienContinu.Text = "opt_MaintienContinu"
        Me.opt_MaintienContinu.UseVisualStyleBackColor = True
        '
        'img_Main
        '
        Me.img_Main.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.img_Main.Location = New System.Drawing.Point(45, 69)
        Me.img_Main.Name = "img_Main"
        Me.img_Main.Size = New System.Drawing.Size(927, 349)
        Me.img_Main.TabIndex = 0
        Me.img_Main.TabStop = False
        '
        'err_Cotation
        '
        Me.err_Cotation.ContainerControl = Me
        '
        'etq_Test
        '
        Me.etq_Test.AutoSize = True
        Me.etq_Test.Location = New System.Drawing.Point(15, 500)
        Me.etq_Test.Name = "etq_Test"
        Me.etq_Test.Size = New System.Drawing.Size(39, 13)
        Me.etq_Test.TabIndex = 15
        Me.etq_Test.Text = "Label1"
        Me.etq_Test.Visible = False
        '
        'etq_Warning
        '
        Me.etq_Warning.Location = New System.Drawing.Point(57, 81)
        Me.etq_Warning.Name = "etq_Warning"
        Me.etq_Warning.Size = New System.Drawing.Size(896, 19)
        Me.etq_Warning.TabIndex = 13
        Me.etq_Warning.Text = "etq_Warning"
        Me.etq_Warning.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Frm_MaintienLateral
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1002, 530)
        Me.Controls.Add(Me.etq_Test)
        Me.Controls.Add(Me.grp_Main)
        Me.Controls.Add(Me.cmd_Precedent)
        Me.Controls.Add(Me.cmd_Annuler)
        Me.Controls.Add(Me.cmd_Valider)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpProvider.SetHelpKeyword(Me, "145")
        Me.HelpProvider.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_MaintienLateral"
        Me.HelpProvider.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Frm_MaintienLateral"
        Me.grp_Main.ResumeLayout(False)
        Me.grp_Main.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.img_Main, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.err_Cotation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmd_Precedent As System.Windows.Forms.Button
    Friend WithEvents cmd_Annuler As System.Windows.Forms.Button
    Friend WithEvents cmd_Valider As System.Windows.Forms.Button
    Friend WithEvents grp_Main As System.Windows.Forms.GroupBox
    Friend WithEvents opt_Maintiens As System.Windows.Forms.RadioButton
    Friend WithEvents opt_MaintienContinu As System.Windows.Forms.RadioButton
    Friend WithEvents img_Main As System.Windows.Forms.PictureBox
    Friend WithEvents cmd_Supprimer As System.Windows.Forms.Button
    Friend WithEvents cmd_Ajouter As System.Windows.Forms.Button
    Friend WithEvents chk_PtsSinguliers As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Regle As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents Btn_Attraction As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents btn_PoutrePleine As System.Windows.Forms.ToolStripButton
    Friend WithEvents Btn_PoutreTrace As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents txt_Cotation As System.Windows.Forms.TextBox
    Friend WithEvents err_Cotation As System.Windows.Forms.ErrorProvider
    Friend WithEvents Btn_ReferenceG As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ReferenceD As System.Windows.Forms.ToolStripButton
    Friend WithEvents HelpProvider As System.Windows.Forms.HelpProvider
    Friend WithEvents etq_Test As System.Windows.Forms.Label
    Friend WithEvents etq_Warning As System.Windows.Forms.Label
End Class
