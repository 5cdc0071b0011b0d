<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_UpDate
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.etq_Installe = New System.Windows.Forms.Label
        Me.etq_Disponible = New System.Windows.Forms.Label
        Me.etq_Programme = New System.Windows.Forms.Label
        Me.etq_ProgrammeIns = New System.Windows.Forms.Label
        Me.etq_ProgrammeWeb = New System.Windows.Forms.Label
        Me.etq_Profiles = New System.Windows.Forms.Label
        Me.etq_ProfilesIns = New System.Windows.Forms.Label
        Me.etq_ProfilesWeb = New System.Windows.Forms.Label
        Me.etq_Aciers = New System.Windows.Forms.Label
        Me.etq_AciersIns = New System.Windows.Forms.Label
        Me.etq_AciersWeb = New System.Windows.Forms.Label
        Me.etq_Etat = New System.Windows.Forms.Label
        Me.cmd_Telecharger = New System.Windows.Forms.Button
        Me.cmd_Fermer = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'etq_Installe
        '
        Me.etq_Installe.AutoSize = True
        Me.etq_Installe.Location = New System.Drawing.Point(170, 12)
        Me.etq_Installe.Name = "etq_Installe"
        Me.etq_Installe.TabIndex = 0
        Me.etq_Installe.Text = "Installed"
        '
        'etq_Disponible
        '
        Me.etq_Disponible.AutoSize = True
        Me.etq_Disponible.Location = New System.Drawing.Point(290, 12)
        Me.etq_Disponible.Name = "etq_Disponible"
        Me.etq_Disponible.TabIndex = 1
        Me.etq_Disponible.Text = "Available"
        '
        'etq_Programme
        '
        Me.etq_Programme.AutoSize = True
        Me.etq_Programme.Location = New System.Drawing.Point(12, 36)
        Me.etq_Programme.Name = "etq_Programme"
        Me.etq_Programme.TabIndex = 2
        Me.etq_Programme.Text = "Program"
        '
        'etq_ProgrammeIns
        '
        Me.etq_ProgrammeIns.AutoSize = True
        Me.etq_ProgrammeIns.Location = New System.Drawing.Point(170, 36)
        Me.etq_ProgrammeIns.Name = "etq_ProgrammeIns"
        Me.etq_ProgrammeIns.TabIndex = 3
        Me.etq_ProgrammeIns.Text = "-"
        '
        'etq_ProgrammeWeb
        '
        Me.etq_ProgrammeWeb.AutoSize = True
        Me.etq_ProgrammeWeb.Location = New System.Drawing.Point(290, 36)
        Me.etq_ProgrammeWeb.Name = "etq_ProgrammeWeb"
        Me.etq_ProgrammeWeb.TabIndex = 4
        Me.etq_ProgrammeWeb.Text = "-"
        '
        'etq_Profiles
        '
        Me.etq_Profiles.AutoSize = True
        Me.etq_Profiles.Location = New System.Drawing.Point(12, 58)
        Me.etq_Profiles.Name = "etq_Profiles"
        Me.etq_Profiles.TabIndex = 5
        Me.etq_Profiles.Text = "Profiles"
        '
        'etq_ProfilesIns
        '
        Me.etq_ProfilesIns.AutoSize = True
        Me.etq_ProfilesIns.Location = New System.Drawing.Point(170, 58)
        Me.etq_ProfilesIns.Name = "etq_ProfilesIns"
        Me.etq_ProfilesIns.TabIndex = 6
        Me.etq_ProfilesIns.Text = "-"
        '
        'etq_ProfilesWeb
        '
        Me.etq_ProfilesWeb.AutoSize = True
        Me.etq_ProfilesWeb.Location = New System.Drawing.Point(290, 58)
        Me.etq_ProfilesWeb.Name = "etq_ProfilesWeb"
        Me.etq_ProfilesWeb.TabIndex = 7
        Me.etq_ProfilesWeb.Text = "-"
        '
        'etq_Aciers
        '
        Me.etq_Aciers.AutoSize = True
        Me.etq_Aciers.Location = New System.Drawing.Point(12, 80)
        Me.etq_Aciers.Name = "etq_Aciers"
        Me.etq_Aciers.TabIndex = 8
        Me.etq_Aciers.Text = "Steels"
        '
        'etq_AciersIns
        '
        Me.etq_AciersIns.AutoSize = True
        Me.etq_AciersIns.Location = New System.Drawing.Point(170, 80)
        Me.etq_AciersIns.Name = "etq_AciersIns"
        Me.etq_AciersIns.TabIndex = 9
        Me.etq_AciersIns.Text = "-"
        '
        'etq_AciersWeb
        '
        Me.etq_AciersWeb.AutoSize = True
        Me.etq_AciersWeb.Location = New System.Drawing.Point(290, 80)
        Me.etq_AciersWeb.Name = "etq_AciersWeb"
        Me.etq_AciersWeb.TabIndex = 10
        Me.etq_AciersWeb.Text = "-"
        '
        'etq_Etat
        '
        Me.etq_Etat.Location = New System.Drawing.Point(12, 108)
        Me.etq_Etat.Name = "etq_Etat"
        Me.etq_Etat.Size = New System.Drawing.Size(396, 48)
        Me.etq_Etat.TabIndex = 11
        '
        'cmd_Telecharger
        '
        Me.cmd_Telecharger.Location = New System.Drawing.Point(12, 164)
        Me.cmd_Telecharger.Name = "cmd_Telecharger"
        Me.cmd_Telecharger.Size = New System.Drawing.Size(200, 24)
        Me.cmd_Telecharger.TabIndex = 12
        Me.cmd_Telecharger.Text = "Download"
        Me.cmd_Telecharger.UseVisualStyleBackColor = True
        '
        'cmd_Fermer
        '
        Me.cmd_Fermer.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Fermer.Location = New System.Drawing.Point(330, 164)
        Me.cmd_Fermer.Name = "cmd_Fermer"
        Me.cmd_Fermer.Size = New System.Drawing.Size(78, 24)
        Me.cmd_Fermer.TabIndex = 13
        Me.cmd_Fermer.Text = "Close"
        Me.cmd_Fermer.UseVisualStyleBackColor = True
        '
        'Frm_UpDate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Fermer
        Me.ClientSize = New System.Drawing.Size(420, 200)
        Me.Controls.Add(Me.cmd_Fermer)
        Me.Controls.Add(Me.cmd_Telecharger)
        Me.Controls.Add(Me.etq_Etat)
        Me.Controls.Add(Me.etq_AciersWeb)
        Me.Controls.Add(Me.etq_AciersIns)
        Me.Controls.Add(Me.etq_Aciers)
        Me.Controls.Add(Me.etq_ProfilesWeb)
        Me.Controls.Add(Me.etq_ProfilesIns)
        Me.Controls.Add(Me.etq_Profiles)
        Me.Controls.Add(Me.etq_ProgrammeWeb)
        Me.Controls.Add(Me.etq_ProgrammeIns)
        Me.Controls.Add(Me.etq_Programme)
        Me.Controls.Add(Me.etq_Disponible)
        Me.Controls.Add(Me.etq_Installe)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_UpDate"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Updates"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents etq_Installe As System.Windows.Forms.Label
    Friend WithEvents etq_Disponible As System.Windows.Forms.Label
    Friend WithEvents etq_Programme As System.Windows.Forms.Label
    Friend WithEvents etq_ProgrammeIns As System.Windows.Forms.Label
    Friend WithEvents etq_ProgrammeWeb As System.Windows.Forms.Label
    Friend WithEvents etq_Profiles As System.Windows.Forms.Label
    Friend WithEvents etq_ProfilesIns As System.Windows.Forms.Label
    Friend WithEvents etq_ProfilesWeb As System.Windows.Forms.Label
    Friend WithEvents etq_Aciers As System.Windows.Forms.Label
    Friend WithEvents etq_AciersIns As System.Windows.Forms.Label
    Friend WithEvents etq_AciersWeb As System.Windows.Forms.Label
    Friend WithEvents etq_Etat As System.Windows.Forms.Label
    Friend WithEvents cmd_Telecharger As System.Windows.Forms.Button
    Friend WithEvents cmd_Fermer As System.Windows.Forms.Button
End Class
