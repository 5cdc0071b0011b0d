<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Pieu
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_Pieu))
        Me.cmd_Precedent = New System.Windows.Forms.Button()
        Me.cmd_OK = New System.Windows.Forms.Button()
        Me.cmd_Annuler = New System.Windows.Forms.Button()
        Me.etq_LargNervure = New System.Windows.Forms.Label()
        Me.txt_LargNervure = New System.Windows.Forms.TextBox()
        Me.etq_UnitLargNervure = New System.Windows.Forms.Label()
        Me.etq_DiamPieu = New System.Windows.Forms.Label()
        Me.txt_DiamPieu = New System.Windows.Forms.TextBox()
        Me.etq_UnitDiamPieu = New System.Windows.Forms.Label()
        Me.etq_DistBord = New System.Windows.Forms.Label()
        Me.txt_DistBord = New System.Windows.Forms.TextBox()
        Me.etq_UnitDistBord = New System.Windows.Forms.Label()
        Me.etq_Entraxe = New System.Windows.Forms.Label()
        Me.txt_Entraxe = New System.Windows.Forms.TextBox()
        Me.etq_UnitEntraxe = New System.Windows.Forms.Label()
        Me.grp_Nervure = New System.Windows.Forms.GroupBox()
        Me.grp_Pieu = New System.Windows.Forms.GroupBox()
        Me.grp_Image = New System.Windows.Forms.GroupBox()
        Me.etq_DimensionsImage = New System.Windows.Forms.Label()
        Me.img_Pieu = New System.Windows.Forms.PictureBox()
        Me.ListImg = New System.Windows.Forms.ImageList(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.Err_LargNervure = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_DistBord = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_DiamPieu = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_Entraxe = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.grp_Nervure.SuspendLayout()
        Me.grp_Pieu.SuspendLayout()
        Me.grp_Image.SuspendLayout()
        CType(Me.img_Pieu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_LargNervure, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_DistBord, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_DiamPieu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_Entraxe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmd_Precedent
        '
        Me.cmd_Precedent.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Precedent.Location = New System.Drawing.Point(99, 337)
        Me.cmd_Precedent.Name = "cmd_Precedent"
        Me.cmd_Precedent.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Precedent.TabIndex = 5
        Me.cmd_Precedent.Text = "cmd_Precedent"
        Me.cmd_Precedent.UseVisualStyleBackColor = True
        '
        'cmd_OK
        '
        Me.cmd_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_OK.Location = New System.Drawing.Point(275, 337)
        Me.cmd_OK.Name = "cmd_OK"
        Me.cmd_OK.Size = New System.Drawing.Size(82, 24)
        Me.cmd_OK.TabIndex = 7
        Me.cmd_OK.Text = "cmd_OK"
        Me.cmd_OK.UseVisualStyleBackColor = True
        '
        'cmd_Annuler
        '
        Me.cmd_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Annuler.Location = New System.Drawing.Point(187, 337)
        Me.cmd_Annuler.Name = "cmd_Annuler"
        Me.cmd_Annuler.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Annuler.TabIndex = 6
        Me.cmd_Annuler.Text = "cmd_Annuler"
        Me.cmd_Annuler.UseVisualStyleBackColor = True
        '
        'etq_LargNervure
        '
        Me.etq_LargNervure.Location = New System.Drawing.Point(29, 26)
        Me.etq_LargNervure.Name = "etq_LargNervure"
        Me.etq_LargNervure.Size = New System.Drawing.Size(97, 16)
        Me.etq_LargNervure.TabIndex = 0
        Me.etq_LargNervure.Text = "etq_LargNervure"
        Me.etq_LargNervure.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_LargNervure
        '
        Me.txt_LargNervure.Location = New System.Drawing.Point(133, 23)
        Me.txt_LargNervure.Name = "txt_LargNervure"
        Me.txt_LargNervure.Size = New System.Drawing.Size(68, 20)
        Me.txt_LargNervure.TabIndex = 0
        '
        'etq_UnitLargNervure
        '
        Me.etq_UnitLargNervure.AutoSize = True
        Me.etq_UnitLargNervure.Location = New System.Drawing.Point(207, 26)
        Me.etq_UnitLargNervure.Name = "etq_UnitLargNervure"
        Me.etq_UnitLargNervure.Size = New System.Drawing.Size(23, 13)
        Me.etq_UnitLargNervure.TabIndex = 2
        Me.etq_UnitLargNervure.Text = "mm"
        '
        'etq_DiamPieu
        '
        Me.etq_DiamPieu.Location = New System.Drawing.Point(29, 26)
        Me.etq_DiamPieu.Name = "etq_DiamPieu"
        Me.etq_DiamPieu.Size = New System.Drawing.Size(97, 16)
        Me.etq_DiamPieu.TabIndex = 0
        Me.etq_DiamPieu.Text = "etq_DiamPieu"
        Me.etq_DiamPieu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_DiamPieu
        '
        Me.txt_DiamPieu.Location = New System.Drawing.Point(133, 23)
        Me.txt_DiamPieu.Name = "txt_DiamPieu"
        Me.txt_DiamPieu.Size = New System.Drawing.Size(68, 20)
        Me.txt_DiamPieu.TabIndex = 3
        '
        'etq_UnitDiamPieu
        '
        Me.etq_UnitDiamPieu.AutoSize = True
        Me.etq_UnitDiamPieu.Location = New System.Drawing.Point(207, 26)
        Me.etq_UnitDiamPieu.Name = "etq_UnitDiamPieu"
        Me.etq_UnitDiamPieu.Size = New System.Drawing.Size(23, 13)
        Me.etq_UnitDiamPieu.TabIndex = 2
        Me.etq_UnitDiamPieu.Text = "mm"
        '
        'etq_DistBord
        '
        Me.etq_DistBord.Location = New System.Drawing.Point(19, 26)
        Me.etq_DistBord.Name = "etq_DistBord"
        Me.etq_DistBord.Size = New System.Drawing.Size(108, 16)
        Me.etq_DistBord.TabIndex = 0
        Me.etq_DistBord.Text = "etq_DistBord"
        Me.etq_DistBord.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_DistBord
        '
        Me.txt_DistBord.Location = New System.Drawing.Point(133, 23)
        Me.txt_DistBord.Name = "txt_DistBord"
        Me.txt_DistBord.Size = New System.Drawing.Size(68, 20)
        Me.txt_DistBord.TabIndex = 1
        '
        'etq_UnitDistBord
        '
        Me.etq_UnitDistBord.AutoSize = True
        Me.etq_UnitDistBord.Location = New System.Drawing.Point(207, 26)
        Me.etq_UnitDistBord.Name = "etq_UnitDistBord"
        Me.etq_UnitDistBord.Size = New System.Drawing.Size(23, 13)
        Me.etq_UnitDistBord.TabIndex = 2
        Me.etq_UnitDistBord.Text = "mm"
        '
        'etq_Entraxe
        '
        Me.etq_Entraxe.Location = New System.Drawing.Point(29, 52)
        Me.etq_Entraxe.Name = "etq_Entraxe"
        Me.etq_Entraxe.Size = New System.Drawing.Size(97, 16)
        Me.etq_Entraxe.TabIndex = 4
        Me.etq_Entraxe.Text = "etq_Entraxe"
        Me.etq_Entraxe.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Entraxe
        '
        Me.txt_Entraxe.Location = New System.Drawing.Point(133, 49)
        Me.txt_Entraxe.Name = "txt_Entraxe"
        Me.txt_Entraxe.Size = New System.Drawing.Size(68, 20)
        Me.txt_Entraxe.TabIndex = 5
        '
        'etq_UnitEntraxe
        '
        Me.etq_UnitEntraxe.AutoSize = True
        Me.etq_UnitEntraxe.Location = New System.Drawing.Point(207, 52)
        Me.etq_UnitEntraxe.Name = "etq_UnitEntraxe"
        Me.etq_UnitEntraxe.Size = New System.Drawing.Size(23, 13)
        Me.etq_UnitEntraxe.TabIndex = 6
        Me.etq_UnitEntraxe.Text = "mm"
        '
        'grp_Nervure
        '
        Me.grp_Nervure.Controls.Add(Me.etq_UnitLargNervure)
        Me.grp_Nervure.Controls.Add(Me.etq_LargNervure)
        Me.grp_Nervure.Controls.Add(Me.txt_LargNervure)
        Me.grp_Nervure.Location = New System.Drawing.Point(12, 158)
        Me.grp_Nervure.Name = "grp_Nervure"
        Me.grp_Nervure.Size = New System.Drawing.Size(244, 89)
        Me.grp_Nervure.TabIndex = 1
        Me.grp_Nervure.TabStop = False
        Me.grp_Nervure.Text = "grp_Nervure"
        '
        'grp_Pieu
        '
        Me.grp_Pieu.Controls.Add(Me.etq_UnitEntraxe)
        Me.grp_Pieu.Controls.Add(Me.txt_Entraxe)
        Me.grp_Pieu.Controls.Add(Me.etq_Entraxe)
        Me.grp_Pieu.Controls.Add(Me.etq_UnitDistBord)
        Me.grp_Pieu.Controls.Add(Me.txt_DistBord)
        Me.grp_Pieu.Controls.Add(Me.etq_DistBord)
        Me.grp_Pieu.Controls.Add(Me.etq_UnitDiamPieu)
        Me.grp_Pieu.Controls.Add(Me.txt_DiamPieu)
        Me.grp_Pieu.Controls.Add(Me.etq_DiamPieu)
        Me.grp_Pieu.Location = New System.Drawing.Point(12, 253)
        Me.grp_Pieu.Name = "grp_Pieu"
        Me.grp_Pieu.Size = New System.Drawing.Size(244, 89)
        Me.grp_Pieu.TabIndex = 2
        Me.grp_Pieu.TabStop = False
        Me.grp_Pieu.Text = "grp_Pieu"
        '
        'grp_Image
        '
        Me.grp_Image.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Image.Controls.Add(Me.etq_DimensionsImage)
        Me.grp_Image.Controls.Add(Me.img_Pieu)
        Me.grp_Image.Location = New System.Drawing.Point(12, 12)
        Me.grp_Image.Name = "grp_Image"
        Me.grp_Image.Size = New System.Drawing.Size(337, 122)
        Me.grp_Image.TabIndex = 0
        Me.grp_Image.TabStop = False
        Me.grp_Image.Text = "grp_Image"
        '
        'etq_DimensionsImage
        '
        Me.etq_DimensionsImage.Location = New System.Drawing.Point(8, 16)
        Me.etq_DimensionsImage.Name = "etq_DimensionsImage"
        Me.etq_DimensionsImage.Size = New System.Drawing.Size(323, 100)
        Me.etq_DimensionsImage.TabIndex = 11
        Me.etq_DimensionsImage.Text = "etq_DimensionsImage"
        Me.etq_DimensionsImage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'img_Pieu
        '
        Me.img_Pieu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.img_Pieu.Location = New System.Drawing.Point(8, 16)
        Me.img_Pieu.Name = "img_Pieu"
        Me.img_Pieu.Size = New System.Drawing.Size(323, 100)
        Me.img_Pieu.TabIndex = 10
        Me.img_Pieu.TabStop = False
        '
        'ListImg
        '
        Me.ListImg.ImageStream = CType(resources.GetObject("ListImg.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ListImg.TransparentColor = System.Drawing.Color.Transparent
        Me.ListImg.Images.SetKeyName(0, "Pieu")
        Me.ListImg.Images.SetKeyName(1, "Nervure")
        Me.ListImg.Images.SetKeyName(2, "Vide")
        '
        'Err_LargNervure
        '
        Me.Err_LargNervure.ContainerControl = Me
        '
        'Err_DistBord
        '
        Me.Err_DistBord.ContainerControl = Me
        '
        'Err_DiamPieu
        '
        Me.Err_DiamPieu.ContainerControl = Me
        '
        'Err_Entraxe
        '
        Me.Err_Entraxe.ContainerControl = Me
        '
        'Frm_Pieu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(364, 376)
        Me.Controls.Add(Me.grp_Image)
        Me.Controls.Add(Me.grp_Pieu)
        Me.Controls.Add(Me.grp_Nervure)
        Me.Controls.Add(Me.cmd_Precedent)
        Me.Controls.Add(Me.cmd_OK)
        Me.Controls.Add(Me.cmd_Annuler)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpProvider1.SetHelpKeyword(Me, "150")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_Pieu"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.grp_Nervure.ResumeLayout(False)
        Me.grp_Nervure.PerformLayout()
        Me.grp_Pieu.ResumeLayout(False)
        Me.grp_Pieu.PerformLayout()
        Me.grp_Image.ResumeLayout(False)
        CType(Me.img_Pieu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_LargNervure, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_DistBord, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_DiamPieu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_Entraxe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmd_Precedent As System.Windows.Forms.Button
    Friend WithEvents cmd_OK As System.Windows.Forms.Button
    Friend WithEvents cmd_Annuler As System.Windows.Forms.Button
    Friend WithEvents etq_LargNervure As System.Windows.Forms.Label
    Friend WithEvents txt_LargNervure As System.Windows.Forms.TextBox
    Friend WithEvents etq_UnitLargNervure As System.Windows.Forms.Label
    Friend WithEvents etq_DiamPieu As System.Windows.Forms.Label
    Friend WithEvents txt_DiamPieu As System.Windows.Forms.TextBox
    Friend WithEvents etq_UnitDiamPieu As System.Windows.Forms.Label
    Friend WithEvents etq_DistBord As System.Windows.Forms.Label
    Friend WithEvents txt_DistBord As System.Windows.Forms.TextBox
    Friend WithEvents etq_UnitDistBord As System.Windows.Forms.Label
    Friend WithEvents etq_Entraxe As System.Windows.Forms.Label
    Friend WithEvents txt_Entraxe As System.Windows.Forms.TextBox
    Friend WithEvents etq_UnitEntraxe As System.Windows.Forms.Label
    Friend WithEvents grp_Nervure As System.Windows.Forms.GroupBox
    Friend WithEvents grp_Pieu As System.Windows.Forms.GroupBox
    Friend WithEvents grp_Image As System.Windows.Forms.GroupBox
    Friend WithEvents img_Pieu As System.Windows.Forms.PictureBox
    Friend WithEvents etq_DimensionsImage As System.Windows.Forms.Label
    Friend WithEvents ListImg As System.Windows.Forms.ImageList
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents Err_LargNervure As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_DistBord As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_DiamPieu As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_Entraxe As System.Windows.Forms.ErrorProvider
End Class
