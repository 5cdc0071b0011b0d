<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Reductions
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
        Me.components = New System.ComponentModel.Container
        Me.cmd_Annuler = New System.Windows.Forms.Button
        Me.cmd_Valider = New System.Windows.Forms.Button
        Me.grp_Main = New System.Windows.Forms.GroupBox
        Me.etq_Temperature = New System.Windows.Forms.Label
        Me.etq_UnitTemperature = New System.Windows.Forms.Label
        Me.txt_Temperature = New System.Windows.Forms.TextBox
        Me.chk_FireSituation = New System.Windows.Forms.CheckBox
        Me.ErrTemp = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.etq_ReductionFactors = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.etq_LimiteFy = New System.Windows.Forms.Label
        Me.txt_LimiteFy = New System.Windows.Forms.TextBox
        Me.etq_LimitFyClasse4 = New System.Windows.Forms.Label
        Me.txt_LimiteFyClasse4 = New System.Windows.Forms.TextBox
        Me.etq_YoungModul = New System.Windows.Forms.Label
        Me.txt_YoungModul = New System.Windows.Forms.TextBox
        Me.grp_Main.SuspendLayout()
        CType(Me.ErrTemp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmd_Annuler
        '
        Me.cmd_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Annuler.Location = New System.Drawing.Point(168, 230)
        Me.cmd_Annuler.Name = "cmd_Annuler"
        Me.cmd_Annuler.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Annuler.TabIndex = 14
        Me.cmd_Annuler.Text = "cmd_Annuler"
        Me.cmd_Annuler.UseVisualStyleBackColor = True
        '
        'cmd_Valider
        '
        Me.cmd_Valider.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Valider.Location = New System.Drawing.Point(256, 230)
        Me.cmd_Valider.Name = "cmd_Valider"
        Me.cmd_Valider.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Valider.TabIndex = 13
        Me.cmd_Valider.Text = "cmd_Valider"
        Me.cmd_Valider.UseVisualStyleBackColor = True
        '
        'grp_Main
        '
        Me.grp_Main.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Main.Controls.Add(Me.Panel1)
        Me.grp_Main.Controls.Add(Me.etq_ReductionFactors)
        Me.grp_Main.Controls.Add(Me.etq_Temperature)
        Me.grp_Main.Controls.Add(Me.etq_UnitTemperature)
        Me.grp_Main.Controls.Add(Me.txt_Temperature)
        Me.grp_Main.Controls.Add(Me.chk_FireSituation)
        Me.grp_Main.Location = New System.Drawing.Point(12, 12)
        Me.grp_Main.Name = "grp_Main"
        Me.grp_Main.Size = New System.Drawing.Size(326, 212)
        Me.grp_Main.TabIndex = 15
        Me.grp_Main.TabStop = False
        Me.grp_Main.Text = "GroupBox1"
        '
        'etq_Temperature
        '
        Me.etq_Temperature.Location = New System.Drawing.Point(8, 49)
        Me.etq_Temperature.Name = "etq_Temperature"
        Me.etq_Temperature.Size = New System.Drawing.Size(201, 19)
        Me.etq_Temperature.TabIndex = 66
        Me.etq_Temperature.Text = "etq_Temperature"
        Me.etq_Temperature.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_UnitTemperature
        '
        Me.etq_UnitTemperature.AutoSize = True
        Me.etq_UnitTemperature.Location = New System.Drawing.Point(276, 52)
        Me.etq_UnitTemperature.Name = "etq_UnitTemperature"
        Me.etq_UnitTemperature.Size = New System.Drawing.Size(39, 13)
        Me.etq_UnitTemperature.TabIndex = 65
        Me.etq_UnitTemperature.Text = "Label1"
        Me.etq_UnitTemperature.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_Temperature
        '
        Me.txt_Temperature.Location = New System.Drawing.Point(215, 49)
        Me.txt_Temperature.Name = "txt_Temperature"
        Me.txt_Temperature.Size = New System.Drawing.Size(55, 20)
        Me.txt_Temperature.TabIndex = 64
        '
        'chk_FireSituation
        '
        Me.chk_FireSituation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chk_FireSituation.Location = New System.Drawing.Point(11, 19)
        Me.chk_FireSituation.Name = "chk_FireSituation"
        Me.chk_FireSituation.Size = New System.Drawing.Size(309, 24)
        Me.chk_FireSituation.TabIndex = 0
        Me.chk_FireSituation.Text = "chk_FireSituation"
        Me.chk_FireSituation.UseVisualStyleBackColor = True
        '
        'ErrTemp
        '
        Me.ErrTemp.ContainerControl = Me
        '
        'etq_ReductionFactors
        '
        Me.etq_ReductionFactors.AutoSize = True
        Me.etq_ReductionFactors.Location = New System.Drawing.Point(18, 85)
        Me.etq_ReductionFactors.Name = "etq_ReductionFactors"
        Me.etq_ReductionFactors.Size = New System.Drawing.Size(112, 13)
        Me.etq_ReductionFactors.TabIndex = 67
        Me.etq_ReductionFactors.Text = "etq_ReductionFactors"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.etq_YoungModul)
        Me.Panel1.Controls.Add(Me.txt_YoungModul)
        Me.Panel1.Controls.Add(Me.etq_LimitFyClasse4)
        Me.Panel1.Controls.Add(Me.txt_LimiteFyClasse4)
        Me.Panel1.Controls.Add(Me.etq_LimiteFy)
        Me.Panel1.Controls.Add(Me.txt_LimiteFy)
        Me.Panel1.Location = New System.Drawing.Point(11, 101)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(304, 100)
        Me.Panel1.TabIndex = 68
        '
        'etq_LimiteFy
        '
        Me.etq_LimiteFy.Location = New System.Drawing.Point(10, 12)
        Me.etq_LimiteFy.Name = "etq_LimiteFy"
        Me.etq_LimiteFy.Size = New System.Drawing.Size(188, 19)
        Me.etq_LimiteFy.TabIndex = 68
        Me.etq_LimiteFy.Text = "etq_LimiteFy"
        Me.etq_LimiteFy.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_LimiteFy
        '
        Me.txt_LimiteFy.Location = New System.Drawing.Point(204, 12)
        Me.txt_LimiteFy.Name = "txt_LimiteFy"
        Me.txt_LimiteFy.Size = New System.Drawing.Size(55, 20)
        Me.txt_LimiteFy.TabIndex = 67
        '
        'etq_LimitFyClasse4
        '
        Me.etq_LimitFyClasse4.Location = New System.Drawing.Point(10, 38)
        Me.etq_LimitFyClasse4.Name = "etq_LimitFyClasse4"
        Me.etq_LimitFyClasse4.Size = New System.Drawing.Size(188, 19)
        Me.etq_LimitFyClasse4.TabIndex = 70
        Me.etq_LimitFyClasse4.Text = "etq_LimiteFyClasse4"
        Me.etq_LimitFyClasse4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_LimiteFyClasse4
        '
        Me.txt_LimiteFyClasse4.Location = New System.Drawing.Point(204, 38)
        Me.txt_LimiteFyClasse4.Name = "txt_LimiteFyClasse4"
        Me.txt_LimiteFyClasse4.Size = New System.Drawing.Size(55, 20)
        Me.txt_LimiteFyClasse4.TabIndex = 69
        '
        'etq_YoungModul
        '
        Me.etq_YoungModul.Location = New System.Drawing.Point(10, 64)
        Me.etq_YoungModul.Name = "etq_YoungModul"
        Me.etq_YoungModul.Size = New System.Drawing.Size(188, 19)
        Me.etq_YoungModul.TabIndex = 72
        Me.etq_YoungModul.Text = "etq_YoungModul"
        Me.etq_YoungModul.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_YoungModul
        '
        Me.txt_YoungModul.Location = New System.Drawing.Point(204, 64)
        Me.txt_YoungModul.Name = "txt_YoungModul"
        Me.txt_YoungModul.Size = New System.Drawing.Size(55, 20)
        Me.txt_YoungModul.TabIndex = 71
        '
        'Frm_Reductions
        '
        Me.AcceptButton = Me.cmd_Valider
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(350, 266)
        Me.Controls.Add(Me.grp_Main)
        Me.Controls.Add(Me.cmd_Annuler)
        Me.Controls.Add(Me.cmd_Valider)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_Reductions"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Frm_Reductions"
        Me.grp_Main.ResumeLayout(False)
        Me.grp_Main.PerformLayout()
        CType(Me.ErrTemp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmd_Annuler As System.Windows.Forms.Button
    Friend WithEvents cmd_Valider As System.Windows.Forms.Button
    Friend WithEvents grp_Main As System.Windows.Forms.GroupBox

    Friend WithEvents chk_FireSituation As System.Windows.Forms.CheckBox
    Friend WithEvents etq_Temperature As System.Windows.Forms.Label
    Friend WithEvents etq_UnitTemperature As System.Windows.Forms.Label
    Friend WithEvents txt_Temperature As System.Windows.Forms.TextBox
    Friend WithEvents ErrTemp As System.Windows.Forms.ErrorProvider
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents etq_ReductionFactors As System.Windows.Forms.Label
    Friend WithEvents etq_LimiteFy As System.Windows.Forms.Label
    Friend WithEvents txt_LimiteFy As System.Windows.Forms.TextBox
    Friend WithEvents etq_YoungModul As System.Windows.Forms.Label
    Friend WithEvents txt_YoungModul As System.Windows.Forms.TextBox
    Friend WithEvents etq_LimitFyClasse4 As System.Windows.Forms.Label
    Friend WithEvents txt_LimiteFyClasse4 As System.Windows.Forms.TextBox
End Class
