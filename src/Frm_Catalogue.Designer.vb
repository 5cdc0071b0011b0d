<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Catalogue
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
        Me.etq_Serie = New System.Windows.Forms.Label()
        Me.lst_Series = New System.Windows.Forms.ListBox()
        Me.etq_Profil = New System.Windows.Forms.Label()
        Me.Grid_Profiles = New System.Windows.Forms.DataGridView()
        Me.Col_Profile = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Ht = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Bf = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Tf = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Tw = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Rc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.img_Section = New System.Windows.Forms.PictureBox()
        Me.etq_Standards = New System.Windows.Forms.Label()
        Me.Grid_Standards = New System.Windows.Forms.DataGridView()
        Me.Col_Norme = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Dispo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.etq_Delivery = New System.Windows.Forms.Label()
        Me.GridDelivery = New System.Windows.Forms.DataGridView()
        Me.Col_Index = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Message = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmd_Fiche = New System.Windows.Forms.Button()
        Me.cmd_Fermer = New System.Windows.Forms.Button()
        Me.HelpProvider = New System.Windows.Forms.HelpProvider()
        CType(Me.Grid_Profiles, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_Section, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Grid_Standards, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridDelivery, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'etq_Serie
        '
        Me.etq_Serie.AutoSize = True
        Me.etq_Serie.Location = New System.Drawing.Point(10, 10)
        Me.etq_Serie.Name = "etq_Serie"
        Me.etq_Serie.Text = "etq_Serie"
        '
        'lst_Series
        '
        Me.lst_Series.FormattingEnabled = True
        Me.lst_Series.IntegralHeight = False
        Me.lst_Series.Location = New System.Drawing.Point(10, 28)
        Me.lst_Series.Name = "lst_Series"
        Me.lst_Series.Size = New System.Drawing.Size(100, 300)
        Me.lst_Series.TabIndex = 0
        '
        'etq_Profil
        '
        Me.etq_Profil.AutoSize = True
        Me.etq_Profil.Location = New System.Drawing.Point(120, 10)
        Me.etq_Profil.Name = "etq_Profil"
        Me.etq_Profil.Text = "etq_Profil"
        '
        'Grid_Profiles
        '
        Me.Grid_Profiles.AllowUserToAddRows = False
        Me.Grid_Profiles.AllowUserToDeleteRows = False
        Me.Grid_Profiles.AllowUserToResizeRows = False
        Me.Grid_Profiles.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Grid_Profiles.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid_Profiles.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_Profile, Me.Col_Ht, Me.Col_Bf, Me.Col_Tf, Me.Col_Tw, Me.Col_Rc})
        Me.Grid_Profiles.Location = New System.Drawing.Point(120, 28)
        Me.Grid_Profiles.MultiSelect = False
        Me.Grid_Profiles.Name = "Grid_Profiles"
        Me.Grid_Profiles.ReadOnly = True
        Me.Grid_Profiles.RowHeadersVisible = False
        Me.Grid_Profiles.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Grid_Profiles.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grid_Profiles.Size = New System.Drawing.Size(390, 300)
        Me.Grid_Profiles.TabIndex = 1
        '
        'Col_Profile
        '
        Me.Col_Profile.HeaderText = "Profile"
        Me.Col_Profile.Name = "Col_Profile"
        Me.Col_Profile.ReadOnly = True
        Me.Col_Profile.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col_Profile.Width = 100
        '
        'Col_Ht
        '
        Me.Col_Ht.HeaderText = "Ht"
        Me.Col_Ht.Name = "Col_Ht"
        Me.Col_Ht.ReadOnly = True
        Me.Col_Ht.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col_Ht.Width = 54
        '
        'Col_Bf
        '
        Me.Col_Bf.HeaderText = "Bf"
        Me.Col_Bf.Name = "Col_Bf"
        Me.Col_Bf.ReadOnly = True
        Me.Col_Bf.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col_Bf.Width = 54
        '
        'Col_Tf
        '
        Me.Col_Tf.HeaderText = "Tf"
        Me.Col_Tf.Name = "Col_Tf"
        Me.Col_Tf.ReadOnly = True
        Me.Col_Tf.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col_Tf.Width = 54
        '
        'Col_Tw
        '
        Me.Col_Tw.HeaderText = "Tw"
        Me.Col_Tw.Name = "Col_Tw"
        Me.Col_Tw.ReadOnly = True
        Me.Col_Tw.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col_Tw.Width = 54
        '
        'Col_Rc
        '
        Me.Col_Rc.HeaderText = "Rc"
        Me.Col_Rc.Name = "Col_Rc"
        Me.Col_Rc.ReadOnly = True
        Me.Col_Rc.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col_Rc.Width = 54
        '
        'img_Section
        '
        Me.img_Section.BackColor = System.Drawing.Color.White
        Me.img_Section.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.img_Section.Location = New System.Drawing.Point(520, 28)
        Me.img_Section.Name = "img_Section"
        Me.img_Section.Size = New System.Drawing.Size(250, 300)
        Me.img_Section.TabStop = False
        '
        'etq_Standards
        '
        Me.etq_Standards.AutoSize = True
        Me.etq_Standards.Location = New System.Drawing.Point(10, 338)
        Me.etq_Standards.Name = "etq_Standards"
        Me.etq_Standards.Text = "etq_Standards"
        '
        'Grid_Standards
        '
        Me.Grid_Standards.AllowUserToAddRows = False
        Me.Grid_Standards.AllowUserToDeleteRows = False
        Me.Grid_Standards.AllowUserToResizeRows = False
        Me.Grid_Standards.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Grid_Standards.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid_Standards.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_Norme, Me.Col_Dispo})
        Me.Grid_Standards.Location = New System.Drawing.Point(10, 356)
        Me.Grid_Standards.Name = "Grid_Standards"
        Me.Grid_Standards.ReadOnly = True
        Me.Grid_Standards.RowHeadersVisible = False
        Me.Grid_Standards.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Grid_Standards.Size = New System.Drawing.Size(220, 100)
        Me.Grid_Standards.TabIndex = 2
        '
        'Col_Norme
        '
        Me.Col_Norme.HeaderText = "Standard"
        Me.Col_Norme.Name = "Col_Norme"
        Me.Col_Norme.ReadOnly = True
        Me.Col_Norme.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col_Norme.Width = 130
        '
        'Col_Dispo
        '
        Me.Col_Dispo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Col_Dispo.HeaderText = ""
        Me.Col_Dispo.Name = "Col_Dispo"
        Me.Col_Dispo.ReadOnly = True
        Me.Col_Dispo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'etq_Delivery
        '
        Me.etq_Delivery.AutoSize = True
        Me.etq_Delivery.Location = New System.Drawing.Point(240, 338)
        Me.etq_Delivery.Name = "etq_Delivery"
        Me.etq_Delivery.Text = "etq_Delivery"
        '
        'GridDelivery
        '
        Me.GridDelivery.AllowUserToAddRows = False
        Me.GridDelivery.AllowUserToDeleteRows = False
        Me.GridDelivery.AllowUserToResizeRows = False
        Me.GridDelivery.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.GridDelivery.ColumnHeadersVisible = False
        Me.GridDelivery.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_Index, Me.Col_Message})
        Me.GridDelivery.Location = New System.Drawing.Point(240, 356)
        Me.GridDelivery.Name = "GridDelivery"
        Me.GridDelivery.ReadOnly = True
        Me.GridDelivery.RowHeadersVisible = False
        Me.GridDelivery.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.GridDelivery.Size = New System.Drawing.Size(530, 100)
        Me.GridDelivery.TabIndex = 3
        '
        'Col_Index
        '
        Me.Col_Index.Name = "Col_Index"
        Me.Col_Index.ReadOnly = True
        Me.Col_Index.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col_Index.Width = 30
        '
        'Col_Message
        '
        Me.Col_Message.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Col_Message.Name = "Col_Message"
        Me.Col_Message.ReadOnly = True
        Me.Col_Message.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'cmd_Fiche
        '
        Me.cmd_Fiche.Location = New System.Drawing.Point(600, 466)
        Me.cmd_Fiche.Name = "cmd_Fiche"
        Me.cmd_Fiche.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Fiche.TabIndex = 4
        Me.cmd_Fiche.Text = "cmd_Fiche"
        Me.cmd_Fiche.UseVisualStyleBackColor = True
        '
        'cmd_Fermer
        '
        Me.cmd_Fermer.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Fermer.Location = New System.Drawing.Point(688, 466)
        Me.cmd_Fermer.Name = "cmd_Fermer"
        Me.cmd_Fermer.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Fermer.TabIndex = 5
        Me.cmd_Fermer.Text = "cmd_Fermer"
        Me.cmd_Fermer.UseVisualStyleBackColor = True
        '
        'Frm_Catalogue
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Fermer
        Me.ClientSize = New System.Drawing.Size(780, 500)
        Me.Controls.Add(Me.etq_Serie)
        Me.Controls.Add(Me.lst_Series)
        Me.Controls.Add(Me.etq_Profil)
        Me.Controls.Add(Me.Grid_Profiles)
        Me.Controls.Add(Me.img_Section)
        Me.Controls.Add(Me.etq_Standards)
        Me.Controls.Add(Me.Grid_Standards)
        Me.Controls.Add(Me.etq_Delivery)
        Me.Controls.Add(Me.GridDelivery)
        Me.Controls.Add(Me.cmd_Fiche)
        Me.Controls.Add(Me.cmd_Fermer)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpProvider.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_Catalogue"
        Me.HelpProvider.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Frm_Catalogue"
        CType(Me.Grid_Profiles, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_Section, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Grid_Standards, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridDelivery, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents etq_Serie As System.Windows.Forms.Label
    Friend WithEvents lst_Series As System.Windows.Forms.ListBox
    Friend WithEvents etq_Profil As System.Windows.Forms.Label
    Friend WithEvents Grid_Profiles As System.Windows.Forms.DataGridView
    Friend WithEvents Col_Profile As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_Ht As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_Bf As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_Tf As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_Tw As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_Rc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents img_Section As System.Windows.Forms.PictureBox
    Friend WithEvents etq_Standards As System.Windows.Forms.Label
    Friend WithEvents Grid_Standards As System.Windows.Forms.DataGridView
    Friend WithEvents Col_Norme As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_Dispo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents etq_Delivery As System.Windows.Forms.Label
    Friend WithEvents GridDelivery As System.Windows.Forms.DataGridView
    Friend WithEvents Col_Index As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_Message As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmd_Fiche As System.Windows.Forms.Button
    Friend WithEvents cmd_Fermer As System.Windows.Forms.Button
    Friend WithEvents HelpProvider As System.Windows.Forms.HelpProvider
End Class
