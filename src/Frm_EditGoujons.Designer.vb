<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_EditGoujons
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
        Me.cmd_Annuler = New System.Windows.Forms.Button()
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
        Me.Col_PhiTige = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_PhiTete = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_HTete = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Fy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Fu = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.cmd_Annuler.Location = New System.Drawing.Point(510, 233)
        Me.cmd_Annuler.Name = "cmd_Annuler"
        Me.cmd_Annuler.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Annuler.TabIndex = 12
        Me.cmd_Annuler.Text = "cmd_Annuler"
        Me.cmd_Annuler.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuNouveau, Me.MenuModifier, Me.MenuSupprimer, Me.ToolStripSeparator1, Me.MenuEnregistrerBase})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(604, 31)
        Me.ToolStrip1.TabIndex = 14
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'MenuNouveau
        '
        Me.MenuNouveau.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.MenuNouveau.Name = "MenuNouveau"
        Me.MenuNouveau.Text = "MenuNouveau"
        '
        'MenuModifier
        '
        Me.MenuModifier.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.MenuModifier.Name = "MenuModifier"
        Me.MenuModifier.Text = "MenuModifier"
        '
        'MenuSupprimer
        '
        Me.MenuSupprimer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.MenuSupprimer.Name = "MenuSupprimer"
        Me.MenuSupprimer.Text = "MenuSupprimer"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 31)
        '
        'MenuEnregistrerBase
        '
        Me.MenuEnregistrerBase.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.MenuEnregistrerBase.Name = "MenuEnregistrerBase"
        Me.MenuEnregistrerBase.Text = "MenuEnregistrerBase"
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
        Me.Grid_Studs.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_Ind, Me.Col_Label, Me.Col_Ht, Me.Col_PhiTige, Me.Col_PhiTete, Me.Col_HTete, Me.Col_Fy, Me.Col_Fu, Me.Col_Vide})
        Me.Grid_Studs.Location = New System.Drawing.Point(10, 40)
        Me.Grid_Studs.MultiSelect = True
        Me.Grid_Studs.Name = "Grid_Studs"
        Me.Grid_Studs.RowHeadersVisible = False
        Me.Grid_Studs.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Grid_Studs.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grid_Studs.Size = New System.Drawing.Size(582, 187)
        Me.Grid_Studs.TabIndex = 15
        '
        'Col_Ind
        '
        Me.Col_Ind.HeaderText = ""
        Me.Col_Ind.Name = "Col_Ind"
        Me.Col_Ind.ReadOnly = True
        Me.Col_Ind.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col_Ind.Width = 30
        '
        'Col_Label
        '
        Me.Col_Label.HeaderText = "Label"
        Me.Col_Label.Name = "Col_Label"
        Me.Col_Label.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col_Label.Width = 130
        '
        'Col_Ht
        '
        Me.Col_Ht.HeaderText = "Ht"
        Me.Col_Ht.Name = "Col_Ht"
        Me.Col_Ht.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col_Ht.Width = 65
        '
        'Col_PhiTige
        '
        Me.Col_PhiTige.HeaderText = "d"
        Me.Col_PhiTige.Name = "Col_PhiTige"
        Me.Col_PhiTige.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col_PhiTige.Width = 65
        '
        'Col_PhiTete
        '
        Me.Col_PhiTete.HeaderText = "dh"
        Me.Col_PhiTete.Name = "Col_PhiTete"
        Me.Col_PhiTete.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col_PhiTete.Width = 65
        '
        'Col_HTete
        '
        Me.Col_HTete.HeaderText = "k"
        Me.Col_HTete.Name = "Col_HTete"
        Me.Col_HTete.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col_HTete.Width = 65
        '
        'Col_Fy
        '
        Me.Col_Fy.HeaderText = "fy"
        Me.Col_Fy.Name = "Col_Fy"
        Me.Col_Fy.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col_Fy.Width = 65
        '
        'Col_Fu
        '
        Me.Col_Fu.HeaderText = "fu"
        Me.Col_Fu.Name = "Col_Fu"
        Me.Col_Fu.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col_Fu.Width = 65
        '
        'Col_Vide
        '
        Me.Col_Vide.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Col_Vide.HeaderText = ""
        Me.Col_Vide.Name = "Col_Vide"
        Me.Col_Vide.ReadOnly = True
        Me.Col_Vide.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Frm_EditGoujons
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(604, 269)
        Me.Controls.Add(Me.Grid_Studs)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.cmd_Annuler)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpProvider.SetHelpKeyword(Me, "230")
        Me.HelpProvider.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_EditGoujons"
        Me.HelpProvider.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Frm_EditGoujons"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.Grid_Studs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmd_Annuler As System.Windows.Forms.Button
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
    Friend WithEvents Col_PhiTige As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_PhiTete As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_HTete As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_Fy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_Fu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_Vide As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
