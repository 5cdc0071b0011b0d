<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_AddBac
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.cmd_Annuler = New System.Windows.Forms.Button
        Me.cmd_Valider = New System.Windows.Forms.Button
        Me.grp_Bac = New System.Windows.Forms.GroupBox
        Me.etq_Unit_Hpg = New System.Windows.Forms.Label
        Me.txt_Hpg = New System.Windows.Forms.TextBox
        Me.etq_Hpg = New System.Windows.Forms.Label
        Me.etq_UnitM = New System.Windows.Forms.Label
        Me.txt_M = New System.Windows.Forms.TextBox
        Me.etq_M = New System.Windows.Forms.Label
        Me.etq_Dimensions = New System.Windows.Forms.Label
        Me.etq_Unit_T = New System.Windows.Forms.Label
        Me.txt_T = New System.Windows.Forms.TextBox
        Me.etq_T = New System.Windows.Forms.Label
        Me.etq_UnitFY = New System.Windows.Forms.Label
        Me.txt_FY = New System.Windows.Forms.TextBox
        Me.etq_FY = New System.Windows.Forms.Label
        Me.etq_Unit_E = New System.Windows.Forms.Label
        Me.txt_E = New System.Windows.Forms.TextBox
        Me.etq_E = New System.Windows.Forms.Label
        Me.etq_Unit_H = New System.Windows.Forms.Label
        Me.txt_H = New System.Windows.Forms.TextBox
        Me.etq_H = New System.Windows.Forms.Label
        Me.etq_Unit_b2 = New System.Windows.Forms.Label
        Me.txt_b2 = New System.Windows.Forms.TextBox
        Me.etq_b2 = New System.Windows.Forms.Label
        Me.etq_Unit_b1 = New System.Windows.Forms.Label
        Me.txt_b1 = New System.Windows.Forms.TextBox
        Me.etq_b1 = New System.Windows.Forms.Label
        Me.txt_Label = New System.Windows.Forms.TextBox
        Me.etq_Label = New System.Windows.Forms.Label
        Me.grp_Dessin = New System.Windows.Forms.GroupBox
        Me.etq_Etiquette = New System.Windows.Forms.Label
        Me.img_Bac = New System.Windows.Forms.PictureBox
        Me.Err_Label = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_b1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_b2 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_H = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_E = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_Fy = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_T = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_M = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.Err_Hpg = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.grp_Bac.SuspendLayout()
        Me.grp_Dessin.SuspendLayout()
        CType(Me.img_Bac, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_Label, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_b1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_b2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_H, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_E, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_Fy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_T, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_M, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_Hpg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmd_Annuler
        '
        Me.cmd_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Annuler.Location = New System.Drawing.Point(499, 274)
        Me.cmd_Annuler.Name = "cmd_Annuler"
        Me.cmd_Annuler.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Annuler.TabIndex = 1
        Me.cmd_Annuler.Text = "cmd_Annuler"
        Me.cmd_Annuler.UseVisualStyleBackColor = True
        '
        'cmd_Valider
        '
        Me.cmd_Valider.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Valider.Location = New System.Drawing.Point(411, 274)
        Me.cmd_Valider.Name = "cmd_Valider"
        Me.cmd_Valider.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Valider.TabIndex = 0
        Me.cmd_Valider.Text = "cmd_Valider"
        Me.cmd_Valider.UseVisualStyleBackColor = True
        '
        'grp_Bac
        '
        Me.grp_Bac.Controls.Add(Me.etq_Unit_Hpg)
        Me.grp_Bac.Controls.Add(Me.txt_Hpg)
        Me.grp_Bac.Controls.Add(Me.etq_Hpg)
        Me.grp_Bac.Controls.Add(Me.etq_UnitM)
        Me.grp_Bac.Controls.Add(Me.txt_M)
        Me.grp_Bac.Controls.Add(Me.etq_M)
        Me.grp_Bac.Controls.Add(Me.etq_Dimensions)
        Me.grp_Bac.Controls.Add(Me.etq_Unit_T)
        Me.grp_Bac.Controls.Add(Me.txt_T)
        Me.grp_Bac.Controls.Add(Me.etq_T)
        Me.grp_Bac.Controls.Add(Me.etq_UnitFY)
        Me.grp_Bac.Controls.Add(Me.txt_FY)
        Me.grp_Bac.Controls.Add(Me.etq_FY)
        Me.grp_Bac.Controls.Add(Me.etq_Unit_E)
        Me.grp_Bac.Controls.Add(Me.txt_E)
        Me.grp_Bac.Controls.Add(Me.etq_E)
        Me.grp_Bac.Controls.Add(Me.etq_Unit_H)
        Me.grp_Bac.Controls.Add(Me.txt_H)
        Me.grp_Bac.Controls.Add(Me.etq_H)
        Me.grp_Bac.Controls.Add(Me.etq_Unit_b2)
        Me.grp_Bac.Controls.Add(Me.txt_b2)
        Me.grp_Bac.Controls.Add(Me.etq_b2)
        Me.grp_Bac.Controls.Add(Me.etq_Unit_b1)
        Me.grp_Bac.Controls.Add(Me.txt_b1)
        Me.grp_Bac.Controls.Add(Me.etq_b1)
        Me.grp_Bac.Controls.Add(Me.txt_Label)
        Me.grp_Bac.Controls.Add(Me.etq_Label)
        Me.grp_Bac.Location = New System.Drawing.Point(12, 12)
        Me.grp_Bac.Name = "grp_Bac"
        Me.grp_Bac.Size = New System.Drawing.Size(263, 256)
        Me.grp_Bac.TabIndex = 2
        Me.grp_Bac.TabStop = False
        Me.grp_Bac.Text = "grp_Bac"
        '
        'etq_Unit_Hpg
        '
        Me.etq_Unit_Hpg.AutoSize = True
        Me.etq_Unit_Hpg.Location = New System.Drawing.Point(209, 122)
        Me.etq_Unit_Hpg.Name = "etq_Unit_Hpg"
        Me.etq_Unit_Hpg.Size = New System.Drawing.Size(39, 13)
        Me.etq_Unit_Hpg.TabIndex = 26
        Me.etq_Unit_Hpg.Text = "Label1"
        Me.etq_Unit_Hpg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_Hpg
        '
        Me.txt_Hpg.Location = New System.Drawing.Point(142, 119)
        Me.txt_Hpg.MaxLength = 12
        Me.txt_Hpg.Name = "txt_Hpg"
        Me.txt_Hpg.Size = New System.Drawing.Size(61, 20)
        Me.txt_Hpg.TabIndex = 24
        '
        'etq_Hpg
        '
        Me.etq_Hpg.Location = New System.Drawing.Point(83, 119)
        Me.etq_Hpg.Name = "etq_Hpg"
        Me.etq_Hpg.Size = New System.Drawing.Size(53, 18)
        Me.etq_Hpg.TabIndex = 25
        Me.etq_Hpg.Text = "etq_Hpg"
        Me.etq_Hpg.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_UnitM
        '
        Me.etq_UnitM.AutoSize = True
        Me.etq_UnitM.Location = New System.Drawing.Point(209, 225)
        Me.etq_UnitM.Name = "etq_UnitM"
        Me.etq_UnitM.Size = New System.Drawing.Size(39, 13)
        Me.etq_UnitM.TabIndex = 17
        Me.etq_UnitM.Text = "Label1"
        Me.etq_UnitM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_M
        '
        Me.txt_M.Location = New System.Drawing.Point(142, 222)
        Me.txt_M.MaxLength = 12
        Me.txt_M.Name = "txt_M"
        Me.txt_M.Size = New System.Drawing.Size(61, 20)
        Me.txt_M.TabIndex = 7
        '
        'etq_M
        '
        Me.etq_M.Location = New System.Drawing.Point(14, 222)
        Me.etq_M.Name = "etq_M"
        Me.etq_M.Size = New System.Drawing.Size(123, 18)
        Me.etq_M.TabIndex = 16
        Me.etq_M.Text = "etq_M"
        Me.etq_M.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_Dimensions
        '
        Me.etq_Dimensions.Location = New System.Drawing.Point(11, 98)
        Me.etq_Dimensions.Name = "etq_Dimensions"
        Me.etq_Dimensions.Size = New System.Drawing.Size(83, 18)
        Me.etq_Dimensions.TabIndex = 13
        Me.etq_Dimensions.Text = "etq_Dimensions"
        Me.etq_Dimensions.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_Unit_T
        '
        Me.etq_Unit_T.AutoSize = True
        Me.etq_Unit_T.Location = New System.Drawing.Point(209, 172)
        Me.etq_Unit_T.Name = "etq_Unit_T"
        Me.etq_Unit_T.Size = New System.Drawing.Size(39, 13)
        Me.etq_Unit_T.TabIndex = 19
        Me.etq_Unit_T.Text = "Label1"
        Me.etq_Unit_T.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_T
        '
        Me.txt_T.Location = New System.Drawing.Point(142, 169)
        Me.txt_T.MaxLength = 12
        Me.txt_T.Name = "txt_T"
        Me.txt_T.Size = New System.Drawing.Size(61, 20)
        Me.txt_T.TabIndex = 5
        '
        'etq_T
        '
        Me.etq_T.Location = New System.Drawing.Point(24, 169)
        Me.etq_T.Name = "etq_T"
        Me.etq_T.Size = New System.Drawing.Size(113, 18)
        Me.etq_T.TabIndex = 14
        Me.etq_T.Text = "etq_T"
        Me.etq_T.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_UnitFY
        '
        Me.etq_UnitFY.AutoSize = True
        Me.etq_UnitFY.Location = New System.Drawing.Point(209, 200)
        Me.etq_UnitFY.Name = "etq_UnitFY"
        Me.etq_UnitFY.Size = New System.Drawing.Size(39, 13)
        Me.etq_UnitFY.TabIndex = 18
        Me.etq_UnitFY.Text = "Label1"
        Me.etq_UnitFY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_FY
        '
        Me.txt_FY.Location = New System.Drawing.Point(142, 197)
        Me.txt_FY.MaxLength = 12
        Me.txt_FY.Name = "txt_FY"
        Me.txt_FY.Size = New System.Drawing.Size(61, 20)
        Me.txt_FY.TabIndex = 6
        '
        'etq_FY
        '
        Me.etq_FY.Location = New System.Drawing.Point(24, 197)
        Me.etq_FY.Name = "etq_FY"
        Me.etq_FY.Size = New System.Drawing.Size(113, 18)
        Me.etq_FY.TabIndex = 15
        Me.etq_FY.Text = "etq_FY"
        Me.etq_FY.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_Unit_E
        '
        Me.etq_Unit_E.AutoSize = True
        Me.etq_Unit_E.Location = New System.Drawing.Point(209, 147)
        Me.etq_Unit_E.Name = "etq_Unit_E"
        Me.etq_Unit_E.Size = New System.Drawing.Size(39, 13)
        Me.etq_Unit_E.TabIndex = 20
        Me.etq_Unit_E.Text = "Label1"
        Me.etq_Unit_E.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_E
        '
        Me.txt_E.Location = New System.Drawing.Point(142, 144)
        Me.txt_E.MaxLength = 12
        Me.txt_E.Name = "txt_E"
        Me.txt_E.Size = New System.Drawing.Size(61, 20)
        Me.txt_E.TabIndex = 4
        '
        'etq_E
        '
        Me.etq_E.Location = New System.Drawing.Point(83, 144)
        Me.etq_E.Name = "etq_E"
        Me.etq_E.Size = New System.Drawing.Size(53, 18)
        Me.etq_E.TabIndex = 12
        Me.etq_E.Text = "etq_E"
        Me.etq_E.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_Unit_H
        '
        Me.etq_Unit_H.AutoSize = True
        Me.etq_Unit_H.Location = New System.Drawing.Point(209, 97)
        Me.etq_Unit_H.Name = "etq_Unit_H"
        Me.etq_Unit_H.Size = New System.Drawing.Size(39, 13)
        Me.etq_Unit_H.TabIndex = 21
        Me.etq_Unit_H.Text = "Label1"
        Me.etq_Unit_H.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_H
        '
        Me.txt_H.Location = New System.Drawing.Point(142, 94)
        Me.txt_H.MaxLength = 12
        Me.txt_H.Name = "txt_H"
        Me.txt_H.Size = New System.Drawing.Size(61, 20)
        Me.txt_H.TabIndex = 3
        '
        'etq_H
        '
        Me.etq_H.Location = New System.Drawing.Point(83, 94)
        Me.etq_H.Name = "etq_H"
        Me.etq_H.Size = New System.Drawing.Size(53, 18)
        Me.etq_H.TabIndex = 11
        Me.etq_H.Text = "etq_H"
        Me.etq_H.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_Unit_b2
        '
        Me.etq_Unit_b2.AutoSize = True
        Me.etq_Unit_b2.Location = New System.Drawing.Point(209, 72)
        Me.etq_Unit_b2.Name = "etq_Unit_b2"
        Me.etq_Unit_b2.Size = New System.Drawing.Size(39, 13)
        Me.etq_Unit_b2.TabIndex = 22
        Me.etq_Unit_b2.Text = "Label1"
        Me.etq_Unit_b2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_b2
        '
        Me.txt_b2.Location = New System.Drawing.Point(142, 69)
        Me.txt_b2.MaxLength = 12
        Me.txt_b2.Name = "txt_b2"
        Me.txt_b2.Size = New System.Drawing.Size(61, 20)
        Me.txt_b2.TabIndex = 2
        '
        'etq_b2
        '
        Me.etq_b2.Location = New System.Drawing.Point(83, 69)
        Me.etq_b2.Name = "etq_b2"
        Me.etq_b2.Size = New System.Drawing.Size(53, 18)
        Me.etq_b2.TabIndex = 10
        Me.etq_b2.Text = "etq_b2"
        Me.etq_b2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_Unit_b1
        '
        Me.etq_Unit_b1.AutoSize = True
        Me.etq_Unit_b1.Location = New System.Drawing.Point(209, 47)
        Me.etq_Unit_b1.Name = "etq_Unit_b1"
        Me.etq_Unit_b1.Size = New System.Drawing.Size(39, 13)
        Me.etq_Unit_b1.TabIndex = 23
        Me.etq_Unit_b1.Text = "Label1"
        Me.etq_Unit_b1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_b1
        '
        Me.txt_b1.Location = New System.Drawing.Point(142, 44)
        Me.txt_b1.MaxLength = 12
        Me.txt_b1.Name = "txt_b1"
        Me.txt_b1.Size = New System.Drawing.Size(61, 20)
        Me.txt_b1.TabIndex = 1
        '
        'etq_b1
        '
        Me.etq_b1.Location = New System.Drawing.Point(83, 44)
        Me.etq_b1.Name = "etq_b1"
        Me.etq_b1.Size = New System.Drawing.Size(53, 18)
        Me.etq_b1.TabIndex = 9
        Me.etq_b1.Text = "etq_b1"
        Me.etq_b1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Label
        '
        Me.txt_Label.Location = New System.Drawing.Point(100, 19)
        Me.txt_Label.MaxLength = 20
        Me.txt_Label.Name = "txt_Label"
        Me.txt_Label.Size = New System.Drawing.Size(148, 20)
        Me.txt_Label.TabIndex = 0
        '
        'etq_Label
        '
        Me.etq_Label.Location = New System.Drawing.Point(11, 19)
        Me.etq_Label.Name = "etq_Label"
        Me.etq_Label.Size = New System.Drawing.Size(83, 18)
        Me.etq_Label.TabIndex = 8
        Me.etq_Label.Text = "etq_Label"
        Me.etq_Label.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grp_Dessin
        '
        Me.grp_Dessin.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grp_Dessin.Controls.Add(Me.etq_Etiquette)
        Me.grp_Dessin.Controls.Add(Me.img_Bac)
        Me.grp_Dessin.Location = New System.Drawing.Point(281, 12)
        Me.grp_Dessin.Name = "grp_Dessin"
        Me.grp_Dessin.Size = New System.Drawing.Size(300, 256)
        Me.grp_Dessin.TabIndex = 3
        Me.grp_Dessin.TabStop = False
        Me.grp_Dessin.Text = "grp_Dessin"
        '
        'etq_Etiquette
        '
        Me.etq_Etiquette.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_Etiquette.ForeColor = System.Drawing.Color.Blue
        Me.etq_Etiquette.Location = New System.Drawing.Point(6, 16)
        Me.etq_Etiquette.Name = "etq_Etiquette"
        Me.etq_Etiquette.Size = New System.Drawing.Size(288, 17)
        Me.etq_Etiquette.TabIndex = 1
        Me.etq_Etiquette.Text = "etq_Etiquette"
        Me.etq_Etiquette.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'img_Bac
        '
        Me.img_Bac.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.img_Bac.Location = New System.Drawing.Point(6, 36)
        Me.img_Bac.Name = "img_Bac"
        Me.img_Bac.Size = New System.Drawing.Size(288, 214)
        Me.img_Bac.TabIndex = 0
        Me.img_Bac.TabStop = False
        '
        'Err_Label
        '
        Me.Err_Label.ContainerControl = Me
        '
        'Err_b1
        '
        Me.Err_b1.ContainerControl = Me
        '
        'Err_b2
        '
        Me.Err_b2.ContainerControl = Me
        '
        'Err_H
        '
        Me.Err_H.ContainerControl = Me
        '
        'Err_E
        '
        Me.Err_E.ContainerControl = Me
        '
        'Err_Fy
        '
        Me.Err_Fy.ContainerControl = Me
        '
        'Err_T
        '
        Me.Err_T.ContainerControl = Me
        '
        'Err_M
        '
        Me.Err_M.ContainerControl = Me
        '
        'Err_Hpg
        '
        Me.Err_Hpg.ContainerControl = Me
        '
        'Frm_AddBac
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Annuler
        Me.ClientSize = New System.Drawing.Size(593, 310)
        Me.Controls.Add(Me.grp_Dessin)
        Me.Controls.Add(Me.grp_Bac)
        Me.Controls.Add(Me.cmd_Annuler)
        Me.Controls.Add(Me.cmd_Valider)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpProvider1.SetHelpKeyword(Me, "221")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_AddBac"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Frm_AddBac"
        Me.grp_Bac.ResumeLayout(False)
        Me.grp_Bac.PerformLayout()
        Me.grp_Dessin.ResumeLayout(False)
        CType(Me.img_Bac, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_Label, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_b1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_b2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_H, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_E, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_Fy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_T, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_M, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_Hpg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmd_Annuler As System.Windows.Forms.Button
    Friend WithEvents cmd_Valider As System.Windows.Forms.Button
    Friend WithEvents grp_Bac As System.Windows.Forms.GroupBox
    Friend WithEvents etq_UnitFY As System.Windows.Forms.Label
    Friend WithEvents txt_FY As System.Windows.Forms.TextBox
    Friend WithEvents etq_FY As System.Windows.Forms.Label
    Friend WithEvents etq_Unit_E As System.Windows.Forms.Label
    Friend WithEvents txt_E As System.Windows.Forms.TextBox
    Friend WithEvents etq_E As System.Windows.Forms.Label
    Friend WithEvents etq_Unit_H As System.Windows.Forms.Label
    Friend WithEvents txt_H As System.Windows.Forms.TextBox
    Friend WithEvents etq_H As System.Windows.Forms.Label
    Friend WithEvents etq_Unit_b2 As System.Windows.Forms.Label
    Friend WithEvents txt_b2 As System.Windows.Forms.TextBox
    Friend WithEvents etq_b2 As System.Windows.Forms.Label
    Friend WithEvents etq_Unit_b1 As System.Windows.Forms.Label
    Friend WithEvents txt_b1 As System.Windows.Forms.TextBox
    Friend WithEvents etq_b1 As System.Windows.Forms.Label
    Friend WithEvents txt_Label As System.Windows.Forms.TextBox
    Friend WithEvents etq_Label As System.Windows.Forms.Label
    Friend WithEvents grp_Dessin As System.Windows.Forms.GroupBox
    Friend WithEvents img_Bac As System.Windows.Forms.PictureBox
    Friend WithEvents Err_Label As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_b1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_b2 As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_H As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_E As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_Fy As System.Windows.Forms.ErrorProvider
    Friend WithEvents etq_Etiquette As System.Windows.Forms.Label
    Friend WithEvents etq_Dimensions As System.Windows.Forms.Label
    Friend WithEvents etq_Unit_T As System.Windows.Forms.Label
    Friend WithEvents txt_T As System.Windows.Forms.TextBox
    Friend WithEvents etq_T As System.Windows.Forms.Label
    Friend WithEvents Err_T As System.Windows.Forms.ErrorProvider
    Friend WithEvents etq_UnitM As System.Windows.Forms.Label
    Friend WithEvents txt_M As System.Windows.Forms.TextBox
    Friend WithEvents etq_M As System.Windows.Forms.Label
    Friend WithEvents Err_M As System.Windows.Forms.ErrorProvider
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents etq_Unit_Hpg As System.Windows.Forms.Label
    Friend WithEvents txt_Hpg As System.Windows.Forms.TextBox
    Friend WithEvents etq_Hpg As System.Windows.Forms.Label
    Friend WithEvents Err_Hpg As System.Windows.Forms.ErrorProvider
End Class
