<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_NoteCalcul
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
        Me.tsp_Outils = New System.Windows.Forms.ToolStrip
        Me.Btn_Imprimer = New System.Windows.Forms.ToolStripButton
        Me.BtnExportPDF = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.Btn_PagePrecedente = New System.Windows.Forms.ToolStripButton
        Me.etq_Page = New System.Windows.Forms.ToolStripLabel
        Me.Btn_PageSuivante = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.Btn_ZoomMoins = New System.Windows.Forms.ToolStripButton
        Me.etq_Zoom = New System.Windows.Forms.ToolStripLabel
        Me.Btn_ZoomPlus = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.Btn_Langue = New System.Windows.Forms.ToolStripDropDownButton
        Me.Btn_Options = New System.Windows.Forms.ToolStripDropDownButton
        Me.spl_Note = New System.Windows.Forms.SplitContainer
        Me.tvw_Titres = New System.Windows.Forms.TreeView
        Me.img_Page = New System.Windows.Forms.PictureBox
        Me.HScrollBar = New System.Windows.Forms.HScrollBar
        Me.VScrollBar = New System.Windows.Forms.VScrollBar
        Me.MyPrintDoc = New System.Drawing.Printing.PrintDocument
        Me.tsp_Outils.SuspendLayout()
        Me.spl_Note.Panel1.SuspendLayout()
        Me.spl_Note.Panel2.SuspendLayout()
        Me.spl_Note.SuspendLayout()
        CType(Me.img_Page, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tsp_Outils
        '
        Me.tsp_Outils.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsp_Outils.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Btn_Imprimer, Me.BtnExportPDF, Me.ToolStripSeparator1, Me.Btn_PagePrecedente, Me.etq_Page, Me.Btn_PageSuivante, Me.ToolStripSeparator2, Me.Btn_ZoomMoins, Me.etq_Zoom, Me.Btn_ZoomPlus, Me.ToolStripSeparator3, Me.Btn_Langue, Me.Btn_Options})
        Me.tsp_Outils.Location = New System.Drawing.Point(0, 0)
        Me.tsp_Outils.Name = "tsp_Outils"
        Me.tsp_Outils.Size = New System.Drawing.Size(903, 25)
        Me.tsp_Outils.TabIndex = 0
        '
        'Btn_Imprimer
        '
        Me.Btn_Imprimer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Btn_Imprimer.Name = "Btn_Imprimer"
        Me.Btn_Imprimer.Text = "Btn_Imprimer"
        '
        'BtnExportPDF
        '
        Me.BtnExportPDF.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.BtnExportPDF.Name = "BtnExportPDF"
        Me.BtnExportPDF.Text = "BtnExportPDF"
        Me.BtnExportPDF.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'Btn_PagePrecedente
        '
        Me.Btn_PagePrecedente.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Btn_PagePrecedente.Name = "Btn_PagePrecedente"
        Me.Btn_PagePrecedente.Text = "<"
        '
        'etq_Page
        '
        Me.etq_Page.Name = "etq_Page"
        Me.etq_Page.Text = "0 / 0"
        '
        'Btn_PageSuivante
        '
        Me.Btn_PageSuivante.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Btn_PageSuivante.Name = "Btn_PageSuivante"
        Me.Btn_PageSuivante.Text = ">"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'Btn_ZoomMoins
        '
        Me.Btn_ZoomMoins.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Btn_ZoomMoins.Name = "Btn_ZoomMoins"
        Me.Btn_ZoomMoins.Text = "-"
        '
        'etq_Zoom
        '
        Me.etq_Zoom.Name = "etq_Zoom"
        Me.etq_Zoom.Text = "100 %"
        '
        'Btn_ZoomPlus
        '
        Me.Btn_ZoomPlus.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Btn_ZoomPlus.Name = "Btn_ZoomPlus"
        Me.Btn_ZoomPlus.Text = "+"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'Btn_Langue
        '
        Me.Btn_Langue.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Btn_Langue.Name = "Btn_Langue"
        Me.Btn_Langue.Text = "Btn_Langue"
        '
        'Btn_Options
        '
        Me.Btn_Options.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Btn_Options.Name = "Btn_Options"
        Me.Btn_Options.Text = "Btn_Options"
        '
        'spl_Note
        '
        Me.spl_Note.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spl_Note.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.spl_Note.Location = New System.Drawing.Point(0, 25)
        Me.spl_Note.Name = "spl_Note"
        '
        'spl_Note.Panel1
        '
        Me.spl_Note.Panel1.Controls.Add(Me.tvw_Titres)
        '
        'spl_Note.Panel2
        '
        Me.spl_Note.Panel2.Controls.Add(Me.img_Page)
        Me.spl_Note.Panel2.Controls.Add(Me.HScrollBar)
        Me.spl_Note.Panel2.Controls.Add(Me.VScrollBar)
        Me.spl_Note.Size = New System.Drawing.Size(903, 603)
        Me.spl_Note.SplitterDistance = 200
        Me.spl_Note.TabIndex = 1
        '
        'tvw_Titres
        '
        Me.tvw_Titres.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvw_Titres.HideSelection = False
        Me.tvw_Titres.Location = New System.Drawing.Point(0, 0)
        Me.tvw_Titres.Name = "tvw_Titres"
        Me.tvw_Titres.Size = New System.Drawing.Size(200, 603)
        Me.tvw_Titres.TabIndex = 0
        '
        'img_Page
        '
        Me.img_Page.BackColor = System.Drawing.Color.DarkGray
        Me.img_Page.Dock = System.Windows.Forms.DockStyle.Fill
        Me.img_Page.Location = New System.Drawing.Point(0, 0)
        Me.img_Page.Name = "img_Page"
        Me.img_Page.Size = New System.Drawing.Size(682, 586)
        Me.img_Page.TabIndex = 0
        Me.img_Page.TabStop = False
        '
        'HScrollBar
        '
        Me.HScrollBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.HScrollBar.Location = New System.Drawing.Point(0, 586)
        Me.HScrollBar.Name = "HScrollBar"
        Me.HScrollBar.Size = New System.Drawing.Size(682, 17)
        Me.HScrollBar.TabIndex = 1
        '
        'VScrollBar
        '
        Me.VScrollBar.Dock = System.Windows.Forms.DockStyle.Right
        Me.VScrollBar.Location = New System.Drawing.Point(682, 0)
        Me.VScrollBar.Name = "VScrollBar"
        Me.VScrollBar.Size = New System.Drawing.Size(17, 603)
        Me.VScrollBar.TabIndex = 2
        '
        'Frm_NoteCalcul
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(903, 628)
        Me.Controls.Add(Me.spl_Note)
        Me.Controls.Add(Me.tsp_Outils)
        Me.MinimizeBox = False
        Me.Name = "Frm_NoteCalcul"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Frm_NoteCalcul"
        Me.tsp_Outils.ResumeLayout(False)
        Me.tsp_Outils.PerformLayout()
        Me.spl_Note.Panel1.ResumeLayout(False)
        Me.spl_Note.Panel2.ResumeLayout(False)
        Me.spl_Note.ResumeLayout(False)
        CType(Me.img_Page, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tsp_Outils As System.Windows.Forms.ToolStrip
    Friend WithEvents Btn_Imprimer As System.Windows.Forms.ToolStripButton
    Friend WithEvents BtnExportPDF As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Btn_PagePrecedente As System.Windows.Forms.ToolStripButton
    Friend WithEvents etq_Page As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Btn_PageSuivante As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Btn_ZoomMoins As System.Windows.Forms.ToolStripButton
    Friend WithEvents etq_Zoom As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Btn_ZoomPlus As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Btn_Langue As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents Btn_Options As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents spl_Note As System.Windows.Forms.SplitContainer
    Friend WithEvents tvw_Titres As System.Windows.Forms.TreeView
    Friend WithEvents img_Page As System.Windows.Forms.PictureBox
    Friend WithEvents HScrollBar As System.Windows.Forms.HScrollBar
    Friend WithEvents VScrollBar As System.Windows.Forms.VScrollBar
    Friend WithEvents MyPrintDoc As System.Drawing.Printing.PrintDocument
End Class
