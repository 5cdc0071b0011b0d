<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_EditBacAcier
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_EditBacAcier))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cmd_Annuler = New System.Windows.Forms.Button()
        Me.cmd_Valider = New System.Windows.Forms.Button()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.MenuNouveau = New System.Windows.Forms.ToolStripButton()
        Me.MenuModifier = New System.Windows.Forms.ToolStripButton()
        Me.MenuSupprimer = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuEnregistrerBase = New System.Windows.Forms.ToolStripButton()
        Me.Grid_Sheets = New System.Windows.Forms.DataGridView()
        Me.img_Bac = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.etq_Etiquette = New System.Windows.Forms.Label()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.Col_Ind = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Label = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_b1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_b2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_E = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_H = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_hpg = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_T = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_M = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Fy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Vide = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.Grid_Sheets, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_Bac, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmd_Annuler
        '
        Me.cmd_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Annuler.Location = New System.Drawing.Point(743, 543)
        Me.cmd_Annuler.Name = "cmd_Annuler"
        Me.cmd_Annuler.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Annuler.TabIndex = 12
        Me.cmd_Annuler.Text = "cmd_Annuler"
        Me.cmd_Annuler.UseVisualStyleBackColor = True
        '
        'cmd_Valider
        '
        Me.cmd_Valider.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Valider.Location = New System.Drawing.Point(655, 543)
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
        Me.ToolStrip1.Size = New System.Drawing.Size(829, 31)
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
        'Grid_Sheets
        '
        Me.Grid_Sheets.AllowUserToAddRows = False
        Me.Grid_Sheets.AllowUserToDeleteRows = False
        Me.Grid_Sheets.AllowUserToResizeColumns = False
        Me.Grid_Sheets.AllowUserToResizeRows = False
        Me.Grid_Sheets.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Grid_Sheets.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Grid_Sheets.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid_Sheets.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_Ind, Me.Col_Label, Me.Col_b1, Me.Col_b2, Me.Col_E, Me.Col_H, Me.Col_hpg, Me.Col_T, Me.Col_M, Me.Col_Fy, Me.Col_Vide})
        Me.Grid_Sheets.Location = New System.Drawing.Point(10, 40)
        Me.Grid_Sheets.MultiSelect = False
        Me.Grid_Sheets.Name = "Grid_Sheets"
        Me.Grid_Sheets.ReadOnly = True
        Me.Grid_Sheets.RowHeadersVisible = False
        Me.Grid_Sheets.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Grid_Sheets.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grid_Sheets.Size = New System.Drawing.Size(815, 315)
        Me.Grid_Sheets.TabIndex = 17
        '
        'img_Bac
        '
        Me.img_Bac.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.img_Bac.Location = New System.Drawing.Point(3, 23)
        Me.img_Bac.Name = "img_Bac"
        Me.img_Bac.Size = New System.Drawing.Size(807, 144)
        Me.img_Bac.TabIndex = 18
        Me.img_Bac.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.etq_Etiquette)
        Me.Panel1.Controls.Add(Me.img_Bac)
        Me.Panel1.Location = New System.Drawing.Point(10, 361)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(815, 176)
        Me.Panel1.TabIndex = 19
        '
        'etq_Etiquette
        '
        Me.etq_Etiquette.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_Etiquette.ForeColor = System.Drawing.Color.Blue
        Me.etq_Etiquette.Location = New System.Drawing.Point(3, 0)
        Me.etq_Etiquette.Name = "etq_Etiquette"
        Me.etq_Etiquette.Size = New System.Drawing.Size(807, 20)
        Me.etq_Etiquette.TabIndex = 19
        Me.etq_Etiquette.Text = "etq_Etiquette"
        Me.etq_Etiquette.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        'Col_b1
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Col_b1.DefaultCellStyle = DataGridViewCellStyle2
        Me.Col_b1.Frozen = True
        Me.Col_b1.HeaderText = "b1"
        Me.Col_b1.Name = "Col_b1"
        Me.Col_b1.ReadOnly = True
        Me.Col_b1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col_b1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col_b1.Width = 80
        '
        'Col_b2
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Col_b2.DefaultCellStyle = DataGridViewCellStyle3
        Me.Col_b2.Frozen = True
        Me.Col_b2.HeaderText = "b2"
        Me.Col_b2.Name = "Col_b2"
        Me.Col_b2.ReadOnly = True
        Me.Col_b2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col_b2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col_b2.Width = 80
        '
        'Col_E
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Col_E.DefaultCellStyle = DataGridViewCellStyle4
        Me.Col_E.Frozen = True
        Me.Col_E.HeaderText = "E"
        Me.Col_E.Name = "Col_E"
        Me.Col_E.ReadOnly = True
        Me.Col_E.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col_E.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col_E.Width = 80
        '
        'Col_H
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Col_H.DefaultCellStyle = DataGridViewCellStyle5
        Me.Col_H.Frozen = True
        Me.Col_H.HeaderText = "H"
        Me.Col_H.Name = "Col_H"
        Me.Col_H.ReadOnly = True
        Me.Col_H.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col_H.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col_H.Width = 80
        '
        'Col_hpg
        '
        Me.Col_hpg.Frozen = True
        Me.Col_hpg.HeaderText = "Hpg"
        Me.Col_hpg.Name = "Col_hpg"
        Me.Col_hpg.ReadOnly = True
        '
        'Col_T
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Col_T.DefaultCellStyle = DataGridViewCellStyle6
        Me.Col_T.Frozen = True
        Me.Col_T.HeaderText = "T"
        Me.Col_T.Name = "Col_T"
        Me.Col_T.ReadOnly = True
        Me.Col_T.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col_T.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col_T.Width = 80
        '
        'Col_M
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Col_M.DefaultCellStyle = DataGridViewCellStyle7
        Me.Col_M.Frozen = True
        Me.Col_M.HeaderText = "M"
        Me.Col_M.Name = "Col_M"
        Me.Col_M.ReadOnly = True
        Me.Col_M.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col_M.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col_M.Width = 80
        '
        'Col_Fy
        '
        Me.Col_Fy.Frozen = True
        Me.Col_Fy.HeaderText = "Fy"
        Me.Col_Fy.Name = "Col_Fy"
        Me.Col_Fy.ReadOnly = True
        Me.Col_Fy.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Col_Vide
        '
        Me.Col_Vide.Frozen = True
        Me.Col_Vide.HeaderText = ""
        Me.Col_Vide.Name = "Col_Vide"
        Me.Col_Vide.ReadOnly = True
        Me.Col_Vide.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Frm_EditBacAcier
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(829, 569)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Grid_Sheets)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.cmd_Annuler)
        Me.Controls.Add(Me.cmd_Valider)
        Me.HelpProvider1.SetHelpKeyword(Me, "220")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(845, 803)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(845, 603)
        Me.Name = "Frm_EditBacAcier"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Frm_EditBacAcier"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.Grid_Sheets, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_Bac, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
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
    Friend WithEvents Grid_Sheets As System.Windows.Forms.DataGridView
    Friend WithEvents img_Bac As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents etq_Etiquette As System.Windows.Forms.Label
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents Col_Ind As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_Label As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_b1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_b2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_E As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_H As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_hpg As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_T As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_M As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_Fy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_Vide As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
