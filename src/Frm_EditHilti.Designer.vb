<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_EditHilti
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_EditHilti))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cmd_Annuler = New System.Windows.Forms.Button()
        Me.cmd_Valider = New System.Windows.Forms.Button()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.MenuNouveau = New System.Windows.Forms.ToolStripButton()
        Me.MenuModifier = New System.Windows.Forms.ToolStripButton()
        Me.MenuSupprimer = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuEnregistrerBase = New System.Windows.Forms.ToolStripButton()
        Me.Grid_Studs = New System.Windows.Forms.DataGridView()
        Me.Col_Ind = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Label = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Ht = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_PRd1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_PRd2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_PRd3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_PRd4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Vide = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HelpProvider = New System.Windows.Forms.HelpProvider()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.Grid_Studs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmd_Annuler
        '
        Me.cmd_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Annuler.Location = New System.Drawing.Point(430, 233)
        Me.cmd_Annuler.Name = "cmd_Annuler"
        Me.cmd_Annuler.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Annuler.TabIndex = 12
        Me.cmd_Annuler.Text = "cmd_Annuler"
        Me.cmd_Annuler.UseVisualStyleBackColor = True
        '
        'cmd_Valider
        '
        Me.cmd_Valider.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Valider.Location = New System.Drawing.Point(342, 233)
        Me.cmd_Valider.Name = "cmd_Valider"
        Me.cmd_Valider.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Valider.TabIndex = 11
        Me.cmd_Valider.Text = "cmd_Valider"
        Me.cmd_Valider.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuNouveau, Me.MenuModifier, Me.MenuSupprimer, Me.ToolStripSeparator1, Me.MenuEnregistrerBase})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(524, 31)
        Me.ToolStrip1.TabIndex = 14
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'MenuNouveau
        '
        Me.MenuNouveau.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.MenuNouveau.Image = CType(resources.GetObject("MenuNouveau.Image"), System.Drawing.Image)
        Me.MenuNouveau.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MenuNouveau.Name = "MenuNouveau"
        Me.MenuNouveau.Size = New System.Drawing.Size(28, 28)
        Me.MenuNouveau.Text = "ToolStripButton1"
        '
        'MenuModifier
        '
        Me.MenuModifier.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.MenuModifier.Image = CType(resources.GetObject("MenuModifier.Image"), System.Drawing.Image)
        Me.MenuModifier.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MenuModifier.Name = "MenuModifier"
        Me.MenuModifier.Size = New System.Drawing.Size(28, 28)
        Me.MenuModifier.Text = "ToolStripButton1"
        '
        'MenuSupprimer
        '
        Me.MenuSupprimer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.MenuSupprimer.Image = CType(resources.GetObject("MenuSupprimer.Image"), System.Drawing.Image)
        Me.MenuSupprimer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MenuSupprimer.Name = "MenuSupprimer"
        Me.MenuSupprimer.Size = New System.Drawing.Size(28, 28)
        Me.MenuSupprimer.Text = "ToolStripButton1"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 31)
        '
        'MenuEnregistrerBase
        '
        Me.MenuEnregistrerBase.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.MenuEnregistrerBase.Image = CType(resources.GetObject("MenuEnregistrerBase.Image"), System.Drawing.Image)
        Me.MenuEnregistrerBase.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MenuEnregistrerBase.Name = "MenuEnregistrerBase"
        Me.MenuEnregistrerBase.Size = New System.Drawing.Size(28, 28)
        Me.MenuEnregistrerBase.Text = "ToolStripButton2"
        '
        'Grid_Studs
        '
        Me.Grid_Studs.AllowUserToAddRows = False
        Me.Grid_Studs.AllowUserToDeleteRows = False
        Me.Grid_Studs.AllowUserToResizeColumns = False
        Me.Grid_Studs.AllowUserToResizeRows = False
        Me.Grid_Studs.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Grid_Studs.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Grid_Studs.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid_Studs.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_Ind, Me.Col_Label, Me.Col_Ht, Me.Col_PRd1, Me.Col_PRd2, Me.Col_PRd3, Me.Col_PRd4, Me.Col_Vide})
        Me.Grid_Studs.Location = New System.Drawing.Point(10, 40)
        Me.Grid_Studs.Name = "Grid_Studs"
        Me.Grid_Studs.ReadOnly = True
        Me.Grid_Studs.RowHeadersVisible = False
        Me.Grid_Studs.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Grid_Studs.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grid_Studs.Size = New System.Drawing.Size(502, 187)
        Me.Grid_Studs.TabIndex = 15
        '
        'Col_Ind
        '
        Me.Col_Ind.Frozen = True
        Me.Col_Ind.HeaderText = ""
        Me.Col_Ind.Name = "Col_Ind"
        Me.Col_Ind.ReadOnly = True
        Me.Col_Ind.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col_Ind.Width = 30
        '
        'Col_Label
        '
        Me.Col_Label.Frozen = True
        Me.Col_Label.HeaderText = "Labelx"
        Me.Col_Label.Name = "Col_Label"
        Me.Col_Label.ReadOnly = True
        Me.Col_Label.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col_Label.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col_Label.Width = 150
        '
        'Col_Ht
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Col_Ht.DefaultCellStyle = DataGridViewCellStyle1
        Me.Col_Ht.Frozen = True
        Me.Col_Ht.HeaderText = "Ht (mm)"
        Me.Col_Ht.Name = "Col_Ht"
        Me.Col_Ht.ReadOnly = True
        Me.Col_Ht.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col_Ht.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col_Ht.Width = 80
        '
        'Col_PRd1
        '
        Me.Col_PRd1.Frozen = True
        Me.Col_PRd1.HeaderText = "PRd1 (kN)"
        Me.Col_PRd1.Name = "Col_PRd1"
        Me.Col_PRd1.ReadOnly = True
        Me.Col_PRd1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Col_PRd2
        '
        Me.Col_PRd2.Frozen = True
        Me.Col_PRd2.HeaderText = "PRd2 (kN)"
        Me.Col_PRd2.Name = "Col_PRd2"
        Me.Col_PRd2.ReadOnly = True
        Me.Col_PRd2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Col_PRd3
        '
        Me.Col_PRd3.Frozen = True
        Me.Col_PRd3.HeaderText = "PRd3 (kN)"
        Me.Col_PRd3.Name = "Col_PRd3"
        Me.Col_PRd3.ReadOnly = True
        Me.Col_PRd3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Col_PRd4
        '
        Me.Col_PRd4.Frozen = True
        Me.Col_PRd4.HeaderText = "PRd4 (kN)"
        Me.Col_PRd4.Name = "Col_PRd4"
        Me.Col_PRd4.ReadOnly = True
        Me.Col_PRd4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Col_Vide
        '
        Me.Col_Vide.Frozen = True
        Me.Col_Vide.HeaderText = ""
        Me.Col_Vide.Name = "Col_Vide"
        Me.Col_Vide.ReadOnly = True
        Me.Col_Vide.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Frm_EditHilti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(524, 269)
        Me.Controls.Add(Me.Grid_Studs)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.cmd_Annuler)
        Me.Controls.Add(Me.cmd_Valider)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpProvider.SetHelpKeyword(Me, "230")
        Me.HelpProvider.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_EditHilti"
        Me.HelpProvider.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Frm_EditHilti"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.Grid_Studs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmd_Annuler As System.Windows.Forms.Button
    Friend WithEvents cmd_Valider As System.Windows.Forms.Button
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents MenuNouveau As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuModifier As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuSupprimer As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuEnregistrerBase As System.Windows.Forms.ToolStripButton
    Friend WithEvents Grid_Studs As System.Windows.Forms.DataGridView
    Friend WithEvents HelpProvider As System.Windows.Forms.HelpProvider
    Friend WithEvents Col_Ind As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_Label As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_Ht As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_PRd1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_PRd2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_PRd3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_PRd4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_Vide As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
