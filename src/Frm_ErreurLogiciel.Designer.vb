<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_ErreurLogiciel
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_ErreurLogiciel))
    Me.img_Warning = New System.Windows.Forms.PictureBox
    Me.etq_Warning = New System.Windows.Forms.Label
    Me.grp_Description = New System.Windows.Forms.GroupBox
    Me.txt_Description = New System.Windows.Forms.TextBox
    Me.etq_Description = New System.Windows.Forms.Label
    Me.etq_OrigineRoutine = New System.Windows.Forms.Label
    Me.etq_Routine = New System.Windows.Forms.Label
    Me.etq_OrigineModule = New System.Windows.Forms.Label
    Me.etq_Module = New System.Windows.Forms.Label
    Me.etq_Consulter = New System.Windows.Forms.Label
    Me.lnk_Mail = New System.Windows.Forms.LinkLabel
    Me.cmd_Valider = New System.Windows.Forms.Button
    CType(Me.img_Warning, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.grp_Description.SuspendLayout()
    Me.SuspendLayout()
    '
    'img_Warning
    '
    Me.img_Warning.Image = CType(resources.GetObject("img_Warning.Image"), System.Drawing.Image)
    Me.img_Warning.Location = New System.Drawing.Point(12, 12)
    Me.img_Warning.Name = "img_Warning"
    Me.img_Warning.Size = New System.Drawing.Size(24, 24)
    Me.img_Warning.TabIndex = 0
    Me.img_Warning.TabStop = False
    '
    'etq_Warning
    '
    Me.etq_Warning.AutoSize = True
    Me.etq_Warning.Location = New System.Drawing.Point(42, 18)
    Me.etq_Warning.Name = "etq_Warning"
    Me.etq_Warning.Size = New System.Drawing.Size(68, 13)
    Me.etq_Warning.TabIndex = 1
    Me.etq_Warning.Text = "etq_Warning"
    '
    'grp_Description
    '
    Me.grp_Description.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.grp_Description.Controls.Add(Me.txt_Description)
    Me.grp_Description.Controls.Add(Me.etq_Description)
    Me.grp_Description.Controls.Add(Me.etq_OrigineRoutine)
    Me.grp_Description.Controls.Add(Me.etq_Routine)
    Me.grp_Description.Controls.Add(Me.etq_OrigineModule)
    Me.grp_Description.Controls.Add(Me.etq_Module)
    Me.grp_Description.Location = New System.Drawing.Point(12, 42)
    Me.grp_Description.Name = "grp_Description"
    Me.grp_Description.Size = New System.Drawing.Size(405, 152)
    Me.grp_Description.TabIndex = 2
    Me.grp_Description.TabStop = False
    Me.grp_Description.Text = "grp_Description"
    '
    'txt_Description
    '
    Me.txt_Description.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
    Me.txt_Description.Location = New System.Drawing.Point(100, 65)
    Me.txt_Description.Multiline = True
    Me.txt_Description.Name = "txt_Description"
    Me.txt_Description.Size = New System.Drawing.Size(299, 81)
    Me.txt_Description.TabIndex = 6
    '
    'etq_Description
    '
    Me.etq_Description.Location = New System.Drawing.Point(6, 62)
    Me.etq_Description.Name = "etq_Description"
    Me.etq_Description.Size = New System.Drawing.Size(88, 20)
    Me.etq_Description.TabIndex = 4
    Me.etq_Description.Text = "etq_Description"
    Me.etq_Description.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'etq_OrigineRoutine
    '
    Me.etq_OrigineRoutine.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.etq_OrigineRoutine.Location = New System.Drawing.Point(100, 42)
    Me.etq_OrigineRoutine.Name = "etq_OrigineRoutine"
    Me.etq_OrigineRoutine.Size = New System.Drawing.Size(299, 20)
    Me.etq_OrigineRoutine.TabIndex = 3
    Me.etq_OrigineRoutine.Text = "etq_OrigineRoutine"
    Me.etq_OrigineRoutine.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'etq_Routine
    '
    Me.etq_Routine.Location = New System.Drawing.Point(6, 42)
    Me.etq_Routine.Name = "etq_Routine"
    Me.etq_Routine.Size = New System.Drawing.Size(88, 20)
    Me.etq_Routine.TabIndex = 2
    Me.etq_Routine.Text = "etq_Routine"
    Me.etq_Routine.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'etq_OrigineModule
    '
    Me.etq_OrigineModule.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.etq_OrigineModule.Location = New System.Drawing.Point(100, 22)
    Me.etq_OrigineModule.Name = "etq_OrigineModule"
    Me.etq_OrigineModule.Size = New System.Drawing.Size(299, 20)
    Me.etq_OrigineModule.TabIndex = 1
    Me.etq_OrigineModule.Text = "etq_OrigineModule"
    Me.etq_OrigineModule.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'etq_Module
    '
    Me.etq_Module.Location = New System.Drawing.Point(6, 22)
    Me.etq_Module.Name = "etq_Module"
    Me.etq_Module.Size = New System.Drawing.Size(88, 20)
    Me.etq_Module.TabIndex = 0
    Me.etq_Module.Text = "etq_Module"
    Me.etq_Module.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'etq_Consulter
    '
    Me.etq_Consulter.AutoSize = True
    Me.etq_Consulter.Location = New System.Drawing.Point(42, 209)
    Me.etq_Consulter.Name = "etq_Consulter"
    Me.etq_Consulter.Size = New System.Drawing.Size(72, 13)
    Me.etq_Consulter.TabIndex = 3
    Me.etq_Consulter.Text = "etq_Consulter"
    '
    'lnk_Mail
    '
    Me.lnk_Mail.AutoSize = True
    Me.lnk_Mail.Location = New System.Drawing.Point(120, 209)
    Me.lnk_Mail.Name = "lnk_Mail"
    Me.lnk_Mail.Size = New System.Drawing.Size(46, 13)
    Me.lnk_Mail.TabIndex = 4
    Me.lnk_Mail.TabStop = True
    Me.lnk_Mail.Text = "lnk_Mail"
    '
    'cmd_Valider
    '
    Me.cmd_Valider.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.cmd_Valider.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.cmd_Valider.Location = New System.Drawing.Point(335, 230)
    Me.cmd_Valider.Name = "cmd_Valider"
    Me.cmd_Valider.Size = New System.Drawing.Size(82, 24)
    Me.cmd_Valider.TabIndex = 9
    Me.cmd_Valider.Text = "cmd_Valider"
    Me.cmd_Valider.UseVisualStyleBackColor = True
    '
    'Frm_ErreurLogiciel
    '
    Me.AcceptButton = Me.cmd_Valider
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.CancelButton = Me.cmd_Valider
    Me.ClientSize = New System.Drawing.Size(429, 266)
    Me.Controls.Add(Me.cmd_Valider)
    Me.Controls.Add(Me.lnk_Mail)
    Me.Controls.Add(Me.etq_Consulter)
    Me.Controls.Add(Me.grp_Description)
    Me.Controls.Add(Me.etq_Warning)
    Me.Controls.Add(Me.img_Warning)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "Frm_ErreurLogiciel"
    Me.ShowInTaskbar = False
    Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Frm_ErreurLogiciel"
    CType(Me.img_Warning, System.ComponentModel.ISupportInitialize).EndInit()
    Me.grp_Description.ResumeLayout(False)
    Me.grp_Description.PerformLayout()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents img_Warning As System.Windows.Forms.PictureBox
  Friend WithEvents etq_Warning As System.Windows.Forms.Label
  Friend WithEvents grp_Description As System.Windows.Forms.GroupBox
  Friend WithEvents etq_Module As System.Windows.Forms.Label
  Friend WithEvents etq_OrigineModule As System.Windows.Forms.Label
  Friend WithEvents txt_Description As System.Windows.Forms.TextBox
  Friend WithEvents etq_Description As System.Windows.Forms.Label
  Friend WithEvents etq_OrigineRoutine As System.Windows.Forms.Label
  Friend WithEvents etq_Routine As System.Windows.Forms.Label
  Friend WithEvents etq_Consulter As System.Windows.Forms.Label
  Friend WithEvents lnk_Mail As System.Windows.Forms.LinkLabel
  Friend WithEvents cmd_Valider As System.Windows.Forms.Button
End Class
