<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_OptionsCAL_Physical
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_OptionsCAL_Physical))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.etq_PorteeMinConsole = New System.Windows.Forms.Label()
        Me.etq_UnitPorteeMinConsole = New System.Windows.Forms.Label()
        Me.etq_Limites = New System.Windows.Forms.Label()
        Me.txt_PorteeMinConsole = New System.Windows.Forms.TextBox()
        Me.etq_PorteeMin = New System.Windows.Forms.Label()
        Me.etq_UnitPorteeMin = New System.Windows.Forms.Label()
        Me.txt_PorteeMin = New System.Windows.Forms.TextBox()
        Me.etq_PorteeMax = New System.Windows.Forms.Label()
        Me.etq_NbMaintiens = New System.Windows.Forms.Label()
        Me.txt_NbMaintiens = New System.Windows.Forms.TextBox()
        Me.etq_UnitPortee = New System.Windows.Forms.Label()
        Me.txt_Portee = New System.Windows.Forms.TextBox()
        Me.img_Expert = New System.Windows.Forms.PictureBox()
        Me.Err_NbMaintiens = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_Portee = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_PorteeMin = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_PorteeMinConsole = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.img_Expert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_NbMaintiens, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_Portee, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_PorteeMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_PorteeMinConsole, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.SystemColors.Window
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.img_Expert)
        Me.Panel1.Location = New System.Drawing.Point(262, 66)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(547, 491)
        Me.Panel1.TabIndex = 6
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.etq_PorteeMinConsole)
        Me.Panel2.Controls.Add(Me.etq_UnitPorteeMinConsole)
        Me.Panel2.Controls.Add(Me.etq_Limites)
        Me.Panel2.Controls.Add(Me.txt_PorteeMinConsole)
        Me.Panel2.Controls.Add(Me.etq_PorteeMin)
        Me.Panel2.Controls.Add(Me.etq_UnitPorteeMin)
        Me.Panel2.Controls.Add(Me.txt_PorteeMin)
        Me.Panel2.Controls.Add(Me.etq_PorteeMax)
        Me.Panel2.Controls.Add(Me.etq_NbMaintiens)
        Me.Panel2.Controls.Add(Me.txt_NbMaintiens)
        Me.Panel2.Controls.Add(Me.etq_UnitPortee)
        Me.Panel2.Controls.Add(Me.txt_Portee)
        Me.Panel2.Location = New System.Drawing.Point(10, 12)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(496, 139)
        Me.Panel2.TabIndex = 31
        '
        'etq_PorteeMinConsole
        '
        Me.etq_PorteeMinConsole.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_PorteeMinConsole.Location = New System.Drawing.Point(24, 59)
        Me.etq_PorteeMinConsole.Name = "etq_PorteeMinConsole"
        Me.etq_PorteeMinConsole.Size = New System.Drawing.Size(236, 19)
        Me.etq_PorteeMinConsole.TabIndex = 77
        Me.etq_PorteeMinConsole.Text = "etq_PorteeMinConsole"
        Me.etq_PorteeMinConsole.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_UnitPorteeMinConsole
        '
        Me.etq_UnitPorteeMinConsole.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_UnitPorteeMinConsole.AutoSize = True
        Me.etq_UnitPorteeMinConsole.Location = New System.Drawing.Point(327, 62)
        Me.etq_UnitPorteeMinConsole.Name = "etq_UnitPorteeMinConsole"
        Me.etq_UnitPorteeMinConsole.Size = New System.Drawing.Size(39, 13)
        Me.etq_UnitPorteeMinConsole.TabIndex = 76
        Me.etq_UnitPorteeMinConsole.Text = "Label1"
        Me.etq_UnitPorteeMinConsole.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'etq_Limites
        '
        Me.etq_Limites.AutoSize = True
        Me.etq_Limites.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.etq_Limites.ForeColor = System.Drawing.Color.DarkRed
        Me.etq_Limites.Location = New System.Drawing.Point(3, 9)
        Me.etq_Limites.Name = "etq_Limites"
        Me.etq_Limites.Size = New System.Drawing.Size(60, 13)
        Me.etq_Limites.TabIndex = 2
        Me.etq_Limites.Text = "etq_Limites"
        '
        'txt_PorteeMinConsole
        '
        Me.txt_PorteeMinConsole.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_PorteeMinConsole.Location = New System.Drawing.Point(266, 59)
        Me.txt_PorteeMinConsole.Name = "txt_PorteeMinConsole"
        Me.txt_PorteeMinConsole.Size = New System.Drawing.Size(55, 20)
        Me.txt_PorteeMinConsole.TabIndex = 68
        '
        'etq_PorteeMin
        '
        Me.etq_PorteeMin.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_PorteeMin.Location = New System.Drawing.Point(24, 33)
        Me.etq_PorteeMin.Name = "etq_PorteeMin"
        Me.etq_PorteeMin.Size = New System.Drawing.Size(236, 19)
        Me.etq_PorteeMin.TabIndex = 75
        Me.etq_PorteeMin.Text = "etq_PorteeMin"
        Me.etq_PorteeMin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_UnitPorteeMin
        '
        Me.etq_UnitPorteeMin.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_UnitPorteeMin.AutoSize = True
        Me.etq_UnitPorteeMin.Location = New System.Drawing.Point(327, 36)
        Me.etq_UnitPorteeMin.Name = "etq_UnitPorteeMin"
        Me.etq_UnitPorteeMin.Size = New System.Drawing.Size(39, 13)
        Me.etq_UnitPorteeMin.TabIndex = 74
        Me.etq_UnitPorteeMin.Text = "Label1"
        Me.etq_UnitPorteeMin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_PorteeMin
        '
        Me.txt_PorteeMin.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_PorteeMin.Location = New System.Drawing.Point(266, 33)
        Me.txt_PorteeMin.Name = "txt_PorteeMin"
        Me.txt_PorteeMin.Size = New System.Drawing.Size(55, 20)
        Me.txt_PorteeMin.TabIndex = 67
        '
        'etq_PorteeMax
        '
        Me.etq_PorteeMax.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_PorteeMax.Location = New System.Drawing.Point(24, 85)
        Me.etq_PorteeMax.Name = "etq_PorteeMax"
        Me.etq_PorteeMax.Size = New System.Drawing.Size(236, 19)
        Me.etq_PorteeMax.TabIndex = 73
        Me.etq_PorteeMax.Text = "etq_PorteeMax"
        Me.etq_PorteeMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_NbMaintiens
        '
        Me.etq_NbMaintiens.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_NbMaintiens.Location = New System.Drawing.Point(24, 111)
        Me.etq_NbMaintiens.Name = "etq_NbMaintiens"
        Me.etq_NbMaintiens.Size = New System.Drawing.Size(236, 19)
        Me.etq_NbMaintiens.TabIndex = 72
        Me.etq_NbMaintiens.Text = "etq_NbMaintiens"
        Me.etq_NbMaintiens.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_NbMaintiens
        '
        Me.txt_NbMaintiens.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_NbMaintiens.Location = New System.Drawing.Point(266, 111)
        Me.txt_NbMaintiens.Name = "txt_NbMaintiens"
        Me.txt_NbMaintiens.Size = New System.Drawing.Size(55, 20)
        Me.txt_NbMaintiens.TabIndex = 70
        '
        'etq_UnitPortee
        '
        Me.etq_UnitPortee.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_UnitPortee.AutoSize = True
        Me.etq_UnitPortee.Location = New System.Drawing.Point(327, 88)
        Me.etq_UnitPortee.Name = "etq_UnitPortee"
        Me.etq_UnitPortee.Size = New System.Drawing.Size(39, 13)
        Me.etq_UnitPortee.TabIndex = 71
        Me.etq_UnitPortee.Text = "Label1"
        Me.etq_UnitPortee.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_Portee
        '
        Me.txt_Portee.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Portee.Location = New System.Drawing.Point(266, 85)
        Me.txt_Portee.Name = "txt_Portee"
        Me.txt_Portee.Size = New System.Drawing.Size(55, 20)
        Me.txt_Portee.TabIndex = 69
        '
        'img_Expert
        '
        Me.img_Expert.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.img_Expert.Image = CType(resources.GetObject("img_Expert.Image"), System.Drawing.Image)
        Me.img_Expert.Location = New System.Drawing.Point(512, 12)
        Me.img_Expert.Name = "img_Expert"
        Me.img_Expert.Size = New System.Drawing.Size(25, 26)
        Me.img_Expert.TabIndex = 30
        Me.img_Expert.TabStop = False
        '
        'Err_NbMaintiens
        '
        Me.Err_NbMaintiens.ContainerControl = Me
        '
        'Err_Portee
        '
        Me.Err_Portee.ContainerControl = Me
        '
        'Err_PorteeMin
        '
        Me.Err_PorteeMin.ContainerControl = Me
        '
        'Err_PorteeMinConsole
        '
        Me.Err_PorteeMinConsole.ContainerControl = Me
        '
        'Frm_OptionsCAL_Physical
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1071, 623)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Frm_OptionsCAL_Physical"
        Me.Text = "Frm_OptionsCAL_Physical"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.img_Expert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_NbMaintiens, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_Portee, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_PorteeMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_PorteeMinConsole, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents img_Expert As System.Windows.Forms.PictureBox
    Friend WithEvents etq_Limites As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents etq_PorteeMinConsole As System.Windows.Forms.Label
    Friend WithEvents etq_UnitPorteeMinConsole As System.Windows.Forms.Label
    Friend WithEvents txt_PorteeMinConsole As System.Windows.Forms.TextBox
    Friend WithEvents etq_PorteeMin As System.Windows.Forms.Label
    Friend WithEvents etq_UnitPorteeMin As System.Windows.Forms.Label
    Friend WithEvents txt_PorteeMin As System.Windows.Forms.TextBox
    Friend WithEvents etq_PorteeMax As System.Windows.Forms.Label
    Friend WithEvents etq_NbMaintiens As System.Windows.Forms.Label
    Friend WithEvents txt_NbMaintiens As System.Windows.Forms.TextBox
    Friend WithEvents etq_UnitPortee As System.Windows.Forms.Label
    Friend WithEvents txt_Portee As System.Windows.Forms.TextBox
    Friend WithEvents Err_NbMaintiens As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_Portee As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_PorteeMin As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_PorteeMinConsole As System.Windows.Forms.ErrorProvider
End Class
