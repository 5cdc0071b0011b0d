<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_GeometrieW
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
    Me.cmd_Precedent = New System.Windows.Forms.Button()
    Me.cmd_Annuler = New System.Windows.Forms.Button()
    Me.cmd_Valider = New System.Windows.Forms.Button()
    Me.TabControl1 = New System.Windows.Forms.TabControl()
    Me.TabPage1 = New System.Windows.Forms.TabPage()
    Me.TabPage2 = New System.Windows.Forms.TabPage()
    Me.GroupBox1 = New System.Windows.Forms.GroupBox()
    Me.TabControl1.SuspendLayout()
    Me.SuspendLayout()
    '
    'cmd_Precedent
    '
    Me.cmd_Precedent.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.cmd_Precedent.Location = New System.Drawing.Point(628, 599)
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
    Me.cmd_Annuler.Location = New System.Drawing.Point(716, 599)
    Me.cmd_Annuler.Name = "cmd_Annuler"
    Me.cmd_Annuler.Size = New System.Drawing.Size(82, 24)
    Me.cmd_Annuler.TabIndex = 12
    Me.cmd_Annuler.Text = "cmd_Annuler"
    Me.cmd_Annuler.UseVisualStyleBackColor = True
    '
    'cmd_Valider
    '
    Me.cmd_Valider.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.cmd_Valider.Location = New System.Drawing.Point(804, 599)
    Me.cmd_Valider.Name = "cmd_Valider"
    Me.cmd_Valider.Size = New System.Drawing.Size(82, 24)
    Me.cmd_Valider.TabIndex = 11
    Me.cmd_Valider.Text = "cmd_Valider"
    Me.cmd_Valider.UseVisualStyleBackColor = True
    '
    'TabControl1
    '
    Me.TabControl1.Controls.Add(Me.TabPage1)
    Me.TabControl1.Controls.Add(Me.TabPage2)
    Me.TabControl1.Location = New System.Drawing.Point(12, 71)
    Me.TabControl1.Name = "TabControl1"
    Me.TabControl1.SelectedIndex = 0
    Me.TabControl1.Size = New System.Drawing.Size(874, 23)
    Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
    Me.TabControl1.TabIndex = 14
    '
    'TabPage1
    '
    Me.TabPage1.Location = New System.Drawing.Point(4, 22)
    Me.TabPage1.Name = "TabPage1"
    Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
    Me.TabPage1.Size = New System.Drawing.Size(866, 0)
    Me.TabPage1.TabIndex = 0
    Me.TabPage1.Text = "Géométrie"
    Me.TabPage1.UseVisualStyleBackColor = True
    '
    'TabPage2
    '
    Me.TabPage2.Location = New System.Drawing.Point(4, 22)
    Me.TabPage2.Name = "TabPage2"
    Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
    Me.TabPage2.Size = New System.Drawing.Size(866, 0)
    Me.TabPage2.TabIndex = 1
    Me.TabPage2.Text = "Par section"
    Me.TabPage2.UseVisualStyleBackColor = True
    '
    'GroupBox1
    '
    Me.GroupBox1.Location = New System.Drawing.Point(12, 80)
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.Size = New System.Drawing.Size(874, 354)
    Me.GroupBox1.TabIndex = 15
    Me.GroupBox1.TabStop = False
    '
    'Frm_GeometrieW
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(898, 635)
    Me.Controls.Add(Me.TabControl1)
    Me.Controls.Add(Me.cmd_Precedent)
    Me.Controls.Add(Me.cmd_Annuler)
    Me.Controls.Add(Me.cmd_Valider)
    Me.Controls.Add(Me.GroupBox1)
    Me.Name = "Frm_GeometrieW"
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Frm_Geometrie"
    Me.TabControl1.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents cmd_Precedent As System.Windows.Forms.Button
  Friend WithEvents cmd_Annuler As System.Windows.Forms.Button
  Friend WithEvents cmd_Valider As System.Windows.Forms.Button
  Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
  Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
  Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
  Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
End Class
