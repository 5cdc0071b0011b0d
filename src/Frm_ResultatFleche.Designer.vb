<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_ResultatFleche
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_ResultatFleche))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.Cmb_Charges = New System.Windows.Forms.ToolStripComboBox()
        Me.Btn_Up = New System.Windows.Forms.ToolStripButton()
        Me.Btn_Down = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Btn_SansO = New System.Windows.Forms.ToolStripButton()
        Me.Btn_PoutreEnCouleur = New System.Windows.Forms.ToolStripButton()
        Me.Btn_CopyImg = New System.Windows.Forms.ToolStripButton()
        Me.Btn_PlusDeform = New System.Windows.Forms.ToolStripButton()
        Me.Btn_MoinsDeform = New System.Windows.Forms.ToolStripButton()
        Me.Btn_DefaultDeform = New System.Windows.Forms.ToolStripButton()
        Me.Img_Main = New System.Windows.Forms.PictureBox()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.Img_Main, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Cmb_Charges, Me.Btn_Up, Me.Btn_Down, Me.ToolStripSeparator1, Me.Btn_SansO, Me.Btn_PoutreEnCouleur, Me.Btn_CopyImg, Me.Btn_PlusDeform, Me.Btn_MoinsDeform, Me.Btn_DefaultDeform})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(915, 31)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'Cmb_Charges
        '
        Me.Cmb_Charges.BackColor = System.Drawing.SystemColors.Window
        Me.Cmb_Charges.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_Charges.Margin = New System.Windows.Forms.Padding(5, 0, 1, 0)
        Me.Cmb_Charges.Name = "Cmb_Charges"
        Me.Cmb_Charges.Size = New System.Drawing.Size(200, 31)
        '
        'Btn_Up
        '
        Me.Btn_Up.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Btn_Up.Image = CType(resources.GetObject("Btn_Up.Image"), System.Drawing.Image)
        Me.Btn_Up.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Btn_Up.Name = "Btn_Up"
        Me.Btn_Up.Size = New System.Drawing.Size(28, 28)
        Me.Btn_Up.Text = "ToolStripButton2"
        '
        'Btn_Down
        '
        Me.Btn_Down.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Btn_Down.Image = CType(resources.GetObject("Btn_Down.Image"), System.Drawing.Image)
        Me.Btn_Down.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Btn_Down.Name = "Btn_Down"
        Me.Btn_Down.Size = New System.Drawing.Size(28, 28)
        Me.Btn_Down.Text = "ToolStripButton1"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 31)
        '
        'Btn_SansO
        '
        Me.Btn_SansO.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Btn_SansO.Image = CType(resources.GetObject("Btn_SansO.Image"), System.Drawing.Image)
        Me.Btn_SansO.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Btn_SansO.Name = "Btn_SansO"
        Me.Btn_SansO.Size = New System.Drawing.Size(28, 28)
        Me.Btn_SansO.Text = "SansOuverture"
        '
        'Btn_PoutreEnCouleur
        '
        Me.Btn_PoutreEnCouleur.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Btn_PoutreEnCouleur.Image = CType(resources.GetObject("Btn_PoutreEnCouleur.Image"), System.Drawing.Image)
        Me.Btn_PoutreEnCouleur.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Btn_PoutreEnCouleur.Name = "Btn_PoutreEnCouleur"
        Me.Btn_PoutreEnCouleur.Size = New System.Drawing.Size(28, 28)
        Me.Btn_PoutreEnCouleur.Text = "PoutreEnCouleur"
        '
        'Btn_CopyImg
        '
        Me.Btn_CopyImg.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Btn_CopyImg.Image = CType(resources.GetObject("Btn_CopyImg.Image"), System.Drawing.Image)
        Me.Btn_CopyImg.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Btn_CopyImg.Name = "Btn_CopyImg"
        Me.Btn_CopyImg.Size = New System.Drawing.Size(28, 28)
        Me.Btn_CopyImg.Text = "CopyImg"
        '
        'Btn_PlusDeform
        '
        Me.Btn_PlusDeform.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Btn_PlusDeform.Image = CType(resources.GetObject("Btn_PlusDeform.Image"), System.Drawing.Image)
        Me.Btn_PlusDeform.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Btn_PlusDeform.Name = "Btn_PlusDeform"
        Me.Btn_PlusDeform.Size = New System.Drawing.Size(28, 28)
        Me.Btn_PlusDeform.Text = "PlusDeform"
        '
        'Btn_MoinsDeform
        '
        Me.Btn_MoinsDeform.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Btn_MoinsDeform.Image = CType(resources.GetObject("Btn_MoinsDeform.Image"), System.Drawing.Image)
        Me.Btn_MoinsDeform.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Btn_MoinsDeform.Name = "Btn_MoinsDeform"
        Me.Btn_MoinsDeform.Size = New System.Drawing.Size(28, 28)
        Me.Btn_MoinsDeform.Text = "MoinsDeform"
        '
        'Btn_DefaultDeform
        '
        Me.Btn_DefaultDeform.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Btn_DefaultDeform.Image = CType(resources.GetObject("Btn_DefaultDeform.Image"), System.Drawing.Image)
        Me.Btn_DefaultDeform.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Btn_DefaultDeform.Name = "Btn_DefaultDeform"
        Me.Btn_DefaultDeform.Size = New System.Drawing.Size(28, 28)
        Me.Btn_DefaultDeform.Text = "ToolStripButton1"
        '
        'Img_Main
        '
        Me.Img_Main.BackColor = System.Drawing.Color.White
        Me.Img_Main.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Img_Main.Location = New System.Drawing.Point(0, 31)
        Me.Img_Main.Name = "Img_Main"
        Me.Img_Main.Size = New System.Drawing.Size(915, 459)
        Me.Img_Main.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Img_Main.TabIndex = 2
        Me.Img_Main.TabStop = False
        '
        'Frm_ResultatFleche
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(915, 490)
        Me.Controls.Add(Me.Img_Main)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "Frm_ResultatFleche"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Frm_ResultatFleche"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.Img_Main, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents Cmb_Charges As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents Img_Main As System.Windows.Forms.PictureBox
    Friend WithEvents Btn_PoutreEnCouleur As System.Windows.Forms.ToolStripButton
    Friend WithEvents Btn_CopyImg As System.Windows.Forms.ToolStripButton
    Friend WithEvents Btn_SansO As System.Windows.Forms.ToolStripButton
    Friend WithEvents Btn_PlusDeform As System.Windows.Forms.ToolStripButton
    Friend WithEvents Btn_MoinsDeform As System.Windows.Forms.ToolStripButton
    Friend WithEvents Btn_DefaultDeform As System.Windows.Forms.ToolStripButton
    Friend WithEvents Btn_Up As System.Windows.Forms.ToolStripButton
    Friend WithEvents Btn_Down As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
End Class
