<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_ParametresHiVoss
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
        Me.cmd_Precedent = New System.Windows.Forms.Button()
        Me.cmd_Annuler = New System.Windows.Forms.Button()
        Me.cmd_Valider = New System.Windows.Forms.Button()
        Me.grp_Main = New System.Windows.Forms.GroupBox()
        Me.chk_FreqDalle = New System.Windows.Forms.CheckBox()
        Me.cmb_Usage = New System.Windows.Forms.ComboBox()
        Me.etq_Usage = New System.Windows.Forms.Label()
        Me.cmb_Q = New System.Windows.Forms.ComboBox()
        Me.etq_With = New System.Windows.Forms.Label()
        Me.etq_Combi = New System.Windows.Forms.Label()
        Me.cmb_Combi = New System.Windows.Forms.ComboBox()
        Me.chk_ApplyHivossMethod = New System.Windows.Forms.CheckBox()
        Me.grp_Amortissement = New System.Windows.Forms.GroupBox()
        Me.Etq_DVal = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.etq_Total = New System.Windows.Forms.Label()
        Me.cmb_CustomD2 = New System.Windows.Forms.ComboBox()
        Me.etq_D2Val = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.etq_D3Val = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.etq_D1Val = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chk_Chappe = New System.Windows.Forms.CheckBox()
        Me.cmb_Furniture = New System.Windows.Forms.ComboBox()
        Me.etq_Finishing = New System.Windows.Forms.Label()
        Me.etq_Furniture = New System.Windows.Forms.Label()
        Me.etq_TypeOfBeam = New System.Windows.Forms.Label()
        Me.etq_Structural = New System.Windows.Forms.Label()
        Me.chk_Ceiling = New System.Windows.Forms.CheckBox()
        Me.grp_Main.SuspendLayout()
        Me.grp_Amortissement.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmd_Precedent
        '
        Me.cmd_Precedent.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Precedent.Location = New System.Drawing.Point(144, 412)
        Me.cmd_Precedent.Name = "cmd_Precedent"
        Me.cmd_Precedent.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Precedent.TabIndex = 9
        Me.cmd_Precedent.Text = "cmd_Precedent"
        Me.cmd_Precedent.UseVisualStyleBackColor = True
        '
        'cmd_Annuler
        '
        Me.cmd_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Annuler.Location = New System.Drawing.Point(232, 412)
        Me.cmd_Annuler.Name = "cmd_Annuler"
        Me.cmd_Annuler.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Annuler.TabIndex = 8
        Me.cmd_Annuler.Text = "cmd_Annuler"
        Me.cmd_Annuler.UseVisualStyleBackColor = True
        '
        'cmd_Valider
        '
        Me.cmd_Valider.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Valider.Location = New System.Drawing.Point(320, 412)
        Me.cmd_Valider.Name = "cmd_Valider"
        Me.cmd_Valider.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Valider.TabIndex = 7
        Me.cmd_Valider.Text = "cmd_Valider"
        Me.cmd_Valider.UseVisualStyleBackColor = True
        '
        'grp_Main
        '
        Me.grp_Main.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Main.Controls.Add(Me.chk_FreqDalle)
        Me.grp_Main.Controls.Add(Me.cmb_Usage)
        Me.grp_Main.Controls.Add(Me.etq_Usage)
        Me.grp_Main.Controls.Add(Me.cmb_Q)
        Me.grp_Main.Controls.Add(Me.etq_With)
        Me.grp_Main.Controls.Add(Me.etq_Combi)
        Me.grp_Main.Controls.Add(Me.cmb_Combi)
        Me.grp_Main.Controls.Add(Me.chk_ApplyHivossMethod)
        Me.grp_Main.Location = New System.Drawing.Point(12, 12)
        Me.grp_Main.Name = "grp_Main"
        Me.grp_Main.Size = New System.Drawing.Size(390, 173)
        Me.grp_Main.TabIndex = 10
        Me.grp_Main.TabStop = False
        Me.grp_Main.Text = "grp_Main"
        '
        'chk_FreqDalle
        '
        Me.chk_FreqDalle.AutoSize = True
        Me.chk_FreqDalle.Location = New System.Drawing.Point(9, 143)
        Me.chk_FreqDalle.Name = "chk_FreqDalle"
        Me.chk_FreqDalle.Size = New System.Drawing.Size(95, 17)
        Me.chk_FreqDalle.TabIndex = 36
        Me.chk_FreqDalle.Text = "chk_FreqDalle"
        Me.chk_FreqDalle.UseVisualStyleBackColor = True
        '
        'cmb_Usage
        '
        Me.cmb_Usage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Usage.FormattingEnabled = True
        Me.cmb_Usage.Location = New System.Drawing.Point(31, 116)
        Me.cmb_Usage.Name = "cmb_Usage"
        Me.cmb_Usage.Size = New System.Drawing.Size(256, 21)
        Me.cmb_Usage.TabIndex = 35
        '
        'etq_Usage
        '
        Me.etq_Usage.AutoSize = True
        Me.etq_Usage.Location = New System.Drawing.Point(6, 94)
        Me.etq_Usage.Name = "etq_Usage"
        Me.etq_Usage.Size = New System.Drawing.Size(59, 13)
        Me.etq_Usage.TabIndex = 34
        Me.etq_Usage.Text = "etq_Usage"
        '
        'cmb_Q
        '
        Me.cmb_Q.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Q.FormattingEnabled = True
        Me.cmb_Q.Location = New System.Drawing.Point(220, 67)
        Me.cmb_Q.Name = "cmb_Q"
        Me.cmb_Q.Size = New System.Drawing.Size(67, 21)
        Me.cmb_Q.TabIndex = 33
        '
        'etq_With
        '
        Me.etq_With.AutoSize = True
        Me.etq_With.Location = New System.Drawing.Point(164, 70)
        Me.etq_With.Name = "etq_With"
        Me.etq_With.Size = New System.Drawing.Size(50, 13)
        Me.etq_With.TabIndex = 32
        Me.etq_With.Text = "etq_With"
        '
        'etq_Combi
        '
        Me.etq_Combi.AutoSize = True
        Me.etq_Combi.Location = New System.Drawing.Point(6, 50)
        Me.etq_Combi.Name = "etq_Combi"
        Me.etq_Combi.Size = New System.Drawing.Size(57, 13)
        Me.etq_Combi.TabIndex = 31
        Me.etq_Combi.Text = "etq_Combi"
        '
        'cmb_Combi
        '
        Me.cmb_Combi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Combi.FormattingEnabled = True
        Me.cmb_Combi.Location = New System.Drawing.Point(31, 67)
        Me.cmb_Combi.Name = "cmb_Combi"
        Me.cmb_Combi.Size = New System.Drawing.Size(102, 21)
        Me.cmb_Combi.TabIndex = 30
        '
        'chk_ApplyHivossMethod
        '
        Me.chk_ApplyHivossMethod.AutoSize = True
        Me.chk_ApplyHivossMethod.Location = New System.Drawing.Point(7, 26)
        Me.chk_ApplyHivossMethod.Name = "chk_ApplyHivossMethod"
        Me.chk_ApplyHivossMethod.Size = New System.Drawing.Size(144, 17)
        Me.chk_ApplyHivossMethod.TabIndex = 0
        Me.chk_ApplyHivossMethod.Text = "chk_ApplyHivossMethod"
        Me.chk_ApplyHivossMethod.UseVisualStyleBackColor = True
        '
        'grp_Amortissement
        '
        Me.grp_Amortissement.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Amortissement.Controls.Add(Me.Etq_DVal)
        Me.grp_Amortissement.Controls.Add(Me.Label6)
        Me.grp_Amortissement.Controls.Add(Me.etq_Total)
        Me.grp_Amortissement.Controls.Add(Me.cmb_CustomD2)
        Me.grp_Amortissement.Controls.Add(Me.etq_D2Val)
        Me.grp_Amortissement.Controls.Add(Me.Label4)
        Me.grp_Amortissement.Controls.Add(Me.etq_D3Val)
        Me.grp_Amortissement.Controls.Add(Me.Label3)
        Me.grp_Amortissement.Controls.Add(Me.etq_D1Val)
        Me.grp_Amortissement.Controls.Add(Me.Label1)
        Me.grp_Amortissement.Controls.Add(Me.chk_Chappe)
        Me.grp_Amortissement.Controls.Add(Me.cmb_Furniture)
        Me.grp_Amortissement.Controls.Add(Me.etq_Finishing)
        Me.grp_Amortissement.Controls.Add(Me.etq_Furniture)
        Me.grp_Amortissement.Controls.Add(Me.etq_TypeOfBeam)
        Me.grp_Amortissement.Controls.Add(Me.etq_Structural)
        Me.grp_Amortissement.Controls.Add(Me.chk_Ceiling)
        Me.grp_Amortissement.Location = New System.Drawing.Point(12, 191)
        Me.grp_Amortissement.Name = "grp_Amortissement"
        Me.grp_Amortissement.Size = New System.Drawing.Size(390, 215)
        Me.grp_Amortissement.TabIndex = 11
        Me.grp_Amortissement.TabStop = False
        Me.grp_Amortissement.Text = "grp_Amortissement"
        '
        'Etq_DVal
        '
        Me.Etq_DVal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Etq_DVal.Location = New System.Drawing.Point(299, 182)
        Me.Etq_DVal.Name = "Etq_DVal"
        Me.Etq_DVal.Size = New System.Drawing.Size(52, 21)
        Me.Etq_DVal.TabIndex = 32
        Me.Etq_DVal.Text = "Etq_DVal"
        Me.Etq_DVal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(263, 186)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(24, 13)
        Me.Label6.TabIndex = 31
        Me.Label6.Text = "D ="
        '
        'etq_Total
        '
        Me.etq_Total.AutoSize = True
        Me.etq_Total.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.etq_Total.Location = New System.Drawing.Point(6, 186)
        Me.etq_Total.Name = "etq_Total"
        Me.etq_Total.Size = New System.Drawing.Size(52, 13)
        Me.etq_Total.TabIndex = 30
        Me.etq_Total.Text = "etq_Total"
        '
        'cmb_CustomD2
        '
        Me.cmb_CustomD2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_CustomD2.FormattingEnabled = True
        Me.cmb_CustomD2.Location = New System.Drawing.Point(299, 112)
        Me.cmb_CustomD2.Name = "cmb_CustomD2"
        Me.cmb_CustomD2.Size = New System.Drawing.Size(67, 21)
        Me.cmb_CustomD2.TabIndex = 29
        '
        'etq_D2Val
        '
        Me.etq_D2Val.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.etq_D2Val.Location = New System.Drawing.Point(299, 88)
        Me.etq_D2Val.Name = "etq_D2Val"
        Me.etq_D2Val.Size = New System.Drawing.Size(52, 21)
        Me.etq_D2Val.TabIndex = 28
        Me.etq_D2Val.Text = "etq_D2Val"
        Me.etq_D2Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(263, 92)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(30, 13)
        Me.Label4.TabIndex = 27
        Me.Label4.Text = "D2 ="
        '
        'etq_D3Val
        '
        Me.etq_D3Val.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.etq_D3Val.Location = New System.Drawing.Point(299, 153)
        Me.etq_D3Val.Name = "etq_D3Val"
        Me.etq_D3Val.Size = New System.Drawing.Size(52, 21)
        Me.etq_D3Val.TabIndex = 26
        Me.etq_D3Val.Text = "etq_D3Val"
        Me.etq_D3Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(263, 157)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(30, 13)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "D3 ="
        '
        'etq_D1Val
        '
        Me.etq_D1Val.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.etq_D1Val.Location = New System.Drawing.Point(299, 45)
        Me.etq_D1Val.Name = "etq_D1Val"
        Me.etq_D1Val.Size = New System.Drawing.Size(52, 21)
        Me.etq_D1Val.TabIndex = 24
        Me.etq_D1Val.Text = "etq_D1Val"
        Me.etq_D1Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(263, 49)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 13)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "D1 ="
        '
        'chk_Chappe
        '
        Me.chk_Chappe.AutoSize = True
        Me.chk_Chappe.Location = New System.Drawing.Point(22, 157)
        Me.chk_Chappe.Name = "chk_Chappe"
        Me.chk_Chappe.Size = New System.Drawing.Size(87, 17)
        Me.chk_Chappe.TabIndex = 22
        Me.chk_Chappe.Text = "chk_Chappe"
        Me.chk_Chappe.UseVisualStyleBackColor = True
        '
        'cmb_Furniture
        '
        Me.cmb_Furniture.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Furniture.FormattingEnabled = True
        Me.cmb_Furniture.Location = New System.Drawing.Point(22, 88)
        Me.cmb_Furniture.Name = "cmb_Furniture"
        Me.cmb_Furniture.Size = New System.Drawing.Size(235, 21)
        Me.cmb_Furniture.TabIndex = 21
        '
        'etq_Finishing
        '
        Me.etq_Finishing.AutoSize = True
        Me.etq_Finishing.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.etq_Finishing.Location = New System.Drawing.Point(6, 118)
        Me.etq_Finishing.Name = "etq_Finishing"
        Me.etq_Finishing.Size = New System.Drawing.Size(69, 13)
        Me.etq_Finishing.TabIndex = 4
        Me.etq_Finishing.Text = "etq_Finishing"
        '
        'etq_Furniture
        '
        Me.etq_Furniture.AutoSize = True
        Me.etq_Furniture.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.etq_Furniture.Location = New System.Drawing.Point(6, 72)
        Me.etq_Furniture.Name = "etq_Furniture"
        Me.etq_Furniture.Size = New System.Drawing.Size(69, 13)
        Me.etq_Furniture.TabIndex = 3
        Me.etq_Furniture.Text = "etq_Furniture"
        '
        'etq_TypeOfBeam
        '
        Me.etq_TypeOfBeam.AutoSize = True
        Me.etq_TypeOfBeam.Location = New System.Drawing.Point(28, 49)
        Me.etq_TypeOfBeam.Name = "etq_TypeOfBeam"
        Me.etq_TypeOfBeam.Size = New System.Drawing.Size(90, 13)
        Me.etq_TypeOfBeam.TabIndex = 2
        Me.etq_TypeOfBeam.Text = "etq_TypeOfBeam"
        '
        'etq_Structural
        '
        Me.etq_Structural.AutoSize = True
        Me.etq_Structural.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.etq_Structural.Location = New System.Drawing.Point(6, 25)
        Me.etq_Structural.Name = "etq_Structural"
        Me.etq_Structural.Size = New System.Drawing.Size(73, 13)
        Me.etq_Structural.TabIndex = 1
        Me.etq_Structural.Text = "etq_Structural"
        '
        'chk_Ceiling
        '
        Me.chk_Ceiling.AutoSize = True
        Me.chk_Ceiling.Location = New System.Drawing.Point(22, 134)
        Me.chk_Ceiling.Name = "chk_Ceiling"
        Me.chk_Ceiling.Size = New System.Drawing.Size(81, 17)
        Me.chk_Ceiling.TabIndex = 0
        Me.chk_Ceiling.Text = "chk_Ceiling"
        Me.chk_Ceiling.UseVisualStyleBackColor = True
        '
        'Frm_ParametresHiVoss
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(414, 448)
        Me.Controls.Add(Me.grp_Amortissement)
        Me.Controls.Add(Me.grp_Main)
        Me.Controls.Add(Me.cmd_Precedent)
        Me.Controls.Add(Me.cmd_Annuler)
        Me.Controls.Add(Me.cmd_Valider)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_ParametresHiVoss"
        Me.Text = "Frm_ParametresHiVoss"
        Me.grp_Main.ResumeLayout(False)
        Me.grp_Main.PerformLayout()
        Me.grp_Amortissement.ResumeLayout(False)
        Me.grp_Amortissement.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmd_Precedent As System.Windows.Forms.Button
    Friend WithEvents cmd_Annuler As System.Windows.Forms.Button
    Friend WithEvents cmd_Valider As System.Windows.Forms.Button
    Friend WithEvents grp_Main As System.Windows.Forms.GroupBox
    Friend WithEvents chk_ApplyHivossMethod As System.Windows.Forms.CheckBox
    Friend WithEvents grp_Amortissement As System.Windows.Forms.GroupBox
    Friend WithEvents chk_Ceiling As System.Windows.Forms.CheckBox
    Friend WithEvents etq_Finishing As System.Windows.Forms.Label
    Friend WithEvents etq_Furniture As System.Windows.Forms.Label
    Friend WithEvents etq_TypeOfBeam As System.Windows.Forms.Label
    Friend WithEvents etq_Structural As System.Windows.Forms.Label
    Friend WithEvents cmb_Furniture As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chk_Chappe As System.Windows.Forms.CheckBox
    Friend WithEvents etq_D1Val As System.Windows.Forms.Label
    Friend WithEvents etq_Total As System.Windows.Forms.Label
    Friend WithEvents cmb_CustomD2 As System.Windows.Forms.ComboBox
    Friend WithEvents etq_D2Val As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents etq_D3Val As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Etq_DVal As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents etq_Combi As System.Windows.Forms.Label
    Friend WithEvents cmb_Combi As System.Windows.Forms.ComboBox
    Friend WithEvents cmb_Q As System.Windows.Forms.ComboBox
    Friend WithEvents etq_With As System.Windows.Forms.Label
    Friend WithEvents cmb_Usage As System.Windows.Forms.ComboBox
    Friend WithEvents etq_Usage As System.Windows.Forms.Label
    Friend WithEvents chk_FreqDalle As System.Windows.Forms.CheckBox
End Class
