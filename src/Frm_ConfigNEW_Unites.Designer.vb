<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_ConfigNEW_Unites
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
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.etq_UnitLongueur = New System.Windows.Forms.Label
        Me.lst_UnitLongueur = New System.Windows.Forms.ListBox
        Me.etq_UnitForces = New System.Windows.Forms.Label
        Me.lst_UnitForces = New System.Windows.Forms.ListBox
        Me.etq_Dimensions = New System.Windows.Forms.Label
        Me.etq_Units = New System.Windows.Forms.Label
        Me.lst_UnitDimensions = New System.Windows.Forms.ListBox
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.SystemColors.Window
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.etq_UnitLongueur)
        Me.Panel1.Controls.Add(Me.lst_UnitLongueur)
        Me.Panel1.Controls.Add(Me.etq_UnitForces)
        Me.Panel1.Controls.Add(Me.lst_UnitForces)
        Me.Panel1.Controls.Add(Me.etq_Dimensions)
        Me.Panel1.Controls.Add(Me.etq_Units)
        Me.Panel1.Controls.Add(Me.lst_UnitDimensions)
        Me.Panel1.Location = New System.Drawing.Point(579, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(547, 359)
        Me.Panel1.TabIndex = 4
        '
        'etq_UnitLongueur
        '
        Me.etq_UnitLongueur.AutoSize = True
        Me.etq_UnitLongueur.Location = New System.Drawing.Point(169, 39)
        Me.etq_UnitLongueur.Name = "etq_UnitLongueur"
        Me.etq_UnitLongueur.Size = New System.Drawing.Size(92, 13)
        Me.etq_UnitLongueur.TabIndex = 12
        Me.etq_UnitLongueur.Text = "etq_UnitLongueur"
        '
        'lst_UnitLongueur
        '
        Me.lst_UnitLongueur.FormattingEnabled = True
        Me.lst_UnitLongueur.HorizontalScrollbar = True
        Me.lst_UnitLongueur.Location = New System.Drawing.Point(169, 57)
        Me.lst_UnitLongueur.Name = "lst_UnitLongueur"
        Me.lst_UnitLongueur.Size = New System.Drawing.Size(128, 82)
        Me.lst_UnitLongueur.TabIndex = 11
        '
        'etq_UnitForces
        '
        Me.etq_UnitForces.AutoSize = True
        Me.etq_UnitForces.Location = New System.Drawing.Point(303, 39)
        Me.etq_UnitForces.Name = "etq_UnitForces"
        Me.etq_UnitForces.Size = New System.Drawing.Size(79, 13)
        Me.etq_UnitForces.TabIndex = 5
        Me.etq_UnitForces.Text = "etq_UnitForces"
        '
        'lst_UnitForces
        '
        Me.lst_UnitForces.FormattingEnabled = True
        Me.lst_UnitForces.HorizontalScrollbar = True
        Me.lst_UnitForces.Location = New System.Drawing.Point(303, 57)
        Me.lst_UnitForces.Name = "lst_UnitForces"
        Me.lst_UnitForces.Size = New System.Drawing.Size(128, 82)
        Me.lst_UnitForces.TabIndex = 4
        '
        'etq_Dimensions
        '
        Me.etq_Dimensions.AutoSize = True
        Me.etq_Dimensions.Location = New System.Drawing.Point(35, 39)
        Me.etq_Dimensions.Name = "etq_Dimensions"
        Me.etq_Dimensions.Size = New System.Drawing.Size(82, 13)
        Me.etq_Dimensions.TabIndex = 3
        Me.etq_Dimensions.Text = "etq_Dimensions"
        '
        'etq_Units
        '
        Me.etq_Units.AutoSize = True
        Me.etq_Units.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.etq_Units.ForeColor = System.Drawing.Color.DarkRed
        Me.etq_Units.Location = New System.Drawing.Point(14, 12)
        Me.etq_Units.Name = "etq_Units"
        Me.etq_Units.Size = New System.Drawing.Size(52, 13)
        Me.etq_Units.TabIndex = 2
        Me.etq_Units.Text = "etq_Units"
        '
        'lst_UnitDimensions
        '
        Me.lst_UnitDimensions.FormattingEnabled = True
        Me.lst_UnitDimensions.HorizontalScrollbar = True
        Me.lst_UnitDimensions.Location = New System.Drawing.Point(35, 57)
        Me.lst_UnitDimensions.Name = "lst_UnitDimensions"
        Me.lst_UnitDimensions.Size = New System.Drawing.Size(128, 82)
        Me.lst_UnitDimensions.TabIndex = 1
        '
        'Frm_OptionsNEW_Unites
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1138, 644)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Frm_OptionsNEW_Unites"
        Me.Text = "Frm_OptionsNEW_Unites"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents etq_UnitLongueur As System.Windows.Forms.Label
    Friend WithEvents lst_UnitLongueur As System.Windows.Forms.ListBox
    Friend WithEvents etq_UnitForces As System.Windows.Forms.Label
    Friend WithEvents lst_UnitForces As System.Windows.Forms.ListBox
    Friend WithEvents etq_Dimensions As System.Windows.Forms.Label
    Friend WithEvents etq_Units As System.Windows.Forms.Label
    Friend WithEvents lst_UnitDimensions As System.Windows.Forms.ListBox
End Class
