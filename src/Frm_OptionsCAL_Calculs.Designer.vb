<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_OptionsCAL_Calculs
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.etq_Composite = New System.Windows.Forms.Label()
        Me.chk_TranchantDalleEN = New System.Windows.Forms.CheckBox()
        Me.chk_MinDegConnexion = New System.Windows.Forms.CheckBox()
        Me.chk_AddShrink = New System.Windows.Forms.CheckBox()
        Me.etq_Steel = New System.Windows.Forms.Label()
        Me.chk_Classes2005 = New System.Windows.Forms.CheckBox()
        Me.etq_Eta = New System.Windows.Forms.Label()
        Me.txt_Eta = New System.Windows.Forms.TextBox()
        Me.etq_LWO = New System.Windows.Forms.Label()
        Me.chk_FullCheckChord = New System.Windows.Forms.CheckBox()
        Me.etq_UniformMoment = New System.Windows.Forms.Label()
        Me.txt_UniformMoment = New System.Windows.Forms.TextBox()
        Me.etq_ShearOpenDef = New System.Windows.Forms.Label()
        Me.cmb_ShearOpenDef = New System.Windows.Forms.ComboBox()
        Me.etq_ShearOpenDefSimple = New System.Windows.Forms.Label()
        Me.txt_ShearOpenDefSimple = New System.Windows.Forms.TextBox()
        Me.img_Expert = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'etq_Composite
        '
        Me.etq_Composite.AutoSize = True
        Me.etq_Composite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.etq_Composite.ForeColor = System.Drawing.Color.DarkRed
        Me.etq_Composite.Location = New System.Drawing.Point(3, 9)
        Me.etq_Composite.Text = "etq_Composite"
        Me.etq_Composite.Name = "etq_Composite"
        Me.etq_Composite.TabIndex = 0
        '
        'chk_TranchantDalleEN
        '
        Me.chk_TranchantDalleEN.Location = New System.Drawing.Point(24, 28)
        Me.chk_TranchantDalleEN.Size = New System.Drawing.Size(470, 20)
        Me.chk_TranchantDalleEN.Text = "chk_TranchantDalleEN"
        Me.chk_TranchantDalleEN.UseVisualStyleBackColor = True
        Me.chk_TranchantDalleEN.Name = "chk_TranchantDalleEN"
        Me.chk_TranchantDalleEN.TabIndex = 1
        '
        'chk_MinDegConnexion
        '
        Me.chk_MinDegConnexion.Location = New System.Drawing.Point(24, 50)
        Me.chk_MinDegConnexion.Size = New System.Drawing.Size(470, 20)
        Me.chk_MinDegConnexion.Text = "chk_MinDegConnexion"
        Me.chk_MinDegConnexion.UseVisualStyleBackColor = True
        Me.chk_MinDegConnexion.Name = "chk_MinDegConnexion"
        Me.chk_MinDegConnexion.TabIndex = 2
        '
        'chk_AddShrink
        '
        Me.chk_AddShrink.Location = New System.Drawing.Point(24, 72)
        Me.chk_AddShrink.Size = New System.Drawing.Size(470, 20)
        Me.chk_AddShrink.Text = "chk_AddShrink"
        Me.chk_AddShrink.UseVisualStyleBackColor = True
        Me.chk_AddShrink.Name = "chk_AddShrink"
        Me.chk_AddShrink.TabIndex = 3
        '
        'etq_Steel
        '
        Me.etq_Steel.AutoSize = True
        Me.etq_Steel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.etq_Steel.ForeColor = System.Drawing.Color.DarkRed
        Me.etq_Steel.Location = New System.Drawing.Point(3, 102)
        Me.etq_Steel.Text = "etq_Steel"
        Me.etq_Steel.Name = "etq_Steel"
        Me.etq_Steel.TabIndex = 4
        '
        'chk_Classes2005
        '
        Me.chk_Classes2005.Location = New System.Drawing.Point(24, 121)
        Me.chk_Classes2005.Size = New System.Drawing.Size(470, 20)
        Me.chk_Classes2005.Text = "chk_Classes2005"
        Me.chk_Classes2005.UseVisualStyleBackColor = True
        Me.chk_Classes2005.Name = "chk_Classes2005"
        Me.chk_Classes2005.TabIndex = 5
        '
        'etq_Eta
        '
        Me.etq_Eta.Location = New System.Drawing.Point(24, 145)
        Me.etq_Eta.Size = New System.Drawing.Size(236, 19)
        Me.etq_Eta.Text = "etq_Eta"
        Me.etq_Eta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.etq_Eta.Name = "etq_Eta"
        Me.etq_Eta.TabIndex = 6
        '
        'txt_Eta
        '
        Me.txt_Eta.Location = New System.Drawing.Point(266, 145)
        Me.txt_Eta.Size = New System.Drawing.Size(55, 20)
        Me.txt_Eta.Name = "txt_Eta"
        Me.txt_Eta.TabIndex = 7
        '
        'etq_LWO
        '
        Me.etq_LWO.AutoSize = True
        Me.etq_LWO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.etq_LWO.ForeColor = System.Drawing.Color.DarkRed
        Me.etq_LWO.Location = New System.Drawing.Point(3, 179)
        Me.etq_LWO.Text = "etq_LWO"
        Me.etq_LWO.Name = "etq_LWO"
        Me.etq_LWO.TabIndex = 8
        '
        'chk_FullCheckChord
        '
        Me.chk_FullCheckChord.Location = New System.Drawing.Point(24, 198)
        Me.chk_FullCheckChord.Size = New System.Drawing.Size(470, 20)
        Me.chk_FullCheckChord.Text = "chk_FullCheckChord"
        Me.chk_FullCheckChord.UseVisualStyleBackColor = True
        Me.chk_FullCheckChord.Name = "chk_FullCheckChord"
        Me.chk_FullCheckChord.TabIndex = 9
        '
        'etq_UniformMoment
        '
        Me.etq_UniformMoment.Location = New System.Drawing.Point(24, 222)
        Me.etq_UniformMoment.Size = New System.Drawing.Size(236, 19)
        Me.etq_UniformMoment.Text = "etq_UniformMoment"
        Me.etq_UniformMoment.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.etq_UniformMoment.Name = "etq_UniformMoment"
        Me.etq_UniformMoment.TabIndex = 10
        '
        'txt_UniformMoment
        '
        Me.txt_UniformMoment.Location = New System.Drawing.Point(266, 222)
        Me.txt_UniformMoment.Size = New System.Drawing.Size(55, 20)
        Me.txt_UniformMoment.Name = "txt_UniformMoment"
        Me.txt_UniformMoment.TabIndex = 11
        '
        'etq_ShearOpenDef
        '
        Me.etq_ShearOpenDef.Location = New System.Drawing.Point(24, 248)
        Me.etq_ShearOpenDef.Size = New System.Drawing.Size(236, 19)
        Me.etq_ShearOpenDef.Text = "etq_ShearOpenDef"
        Me.etq_ShearOpenDef.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.etq_ShearOpenDef.Name = "etq_ShearOpenDef"
        Me.etq_ShearOpenDef.TabIndex = 12
        '
        'cmb_ShearOpenDef
        '
        Me.cmb_ShearOpenDef.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_ShearOpenDef.Items.AddRange(New Object() {"Simplified", "Actual", "Not considered"})
        Me.cmb_ShearOpenDef.Location = New System.Drawing.Point(266, 248)
        Me.cmb_ShearOpenDef.Size = New System.Drawing.Size(150, 21)
        Me.cmb_ShearOpenDef.Name = "cmb_ShearOpenDef"
        Me.cmb_ShearOpenDef.TabIndex = 13
        '
        'etq_ShearOpenDefSimple
        '
        Me.etq_ShearOpenDefSimple.Location = New System.Drawing.Point(24, 274)
        Me.etq_ShearOpenDefSimple.Size = New System.Drawing.Size(236, 19)
        Me.etq_ShearOpenDefSimple.Text = "etq_ShearOpenDefSimple"
        Me.etq_ShearOpenDefSimple.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.etq_ShearOpenDefSimple.Name = "etq_ShearOpenDefSimple"
        Me.etq_ShearOpenDefSimple.TabIndex = 14
        '
        'txt_ShearOpenDefSimple
        '
        Me.txt_ShearOpenDefSimple.Location = New System.Drawing.Point(266, 274)
        Me.txt_ShearOpenDefSimple.Size = New System.Drawing.Size(55, 20)
        Me.txt_ShearOpenDefSimple.Name = "txt_ShearOpenDefSimple"
        Me.txt_ShearOpenDefSimple.TabIndex = 15
        '
        'img_Expert
        '
        Me.img_Expert.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.img_Expert.Location = New System.Drawing.Point(512, 12)
        Me.img_Expert.Size = New System.Drawing.Size(25, 26)
        Me.img_Expert.TabStop = False
        Me.img_Expert.Name = "img_Expert"
        Me.img_Expert.TabIndex = 16
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.SystemColors.Window
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.etq_Composite)
        Me.Panel1.Controls.Add(Me.chk_TranchantDalleEN)
        Me.Panel1.Controls.Add(Me.chk_MinDegConnexion)
        Me.Panel1.Controls.Add(Me.chk_AddShrink)
        Me.Panel1.Controls.Add(Me.etq_Steel)
        Me.Panel1.Controls.Add(Me.chk_Classes2005)
        Me.Panel1.Controls.Add(Me.etq_Eta)
        Me.Panel1.Controls.Add(Me.txt_Eta)
        Me.Panel1.Controls.Add(Me.etq_LWO)
        Me.Panel1.Controls.Add(Me.chk_FullCheckChord)
        Me.Panel1.Controls.Add(Me.etq_UniformMoment)
        Me.Panel1.Controls.Add(Me.txt_UniformMoment)
        Me.Panel1.Controls.Add(Me.etq_ShearOpenDef)
        Me.Panel1.Controls.Add(Me.cmb_ShearOpenDef)
        Me.Panel1.Controls.Add(Me.etq_ShearOpenDefSimple)
        Me.Panel1.Controls.Add(Me.txt_ShearOpenDefSimple)
        Me.Panel1.Controls.Add(Me.img_Expert)
        Me.Panel1.Location = New System.Drawing.Point(223, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(547, 359)
        Me.Panel1.TabIndex = 17
        '
        'Frm_OptionsCAL_Calculs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(782, 451)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Frm_OptionsCAL_Calculs"
        Me.Text = "Frm_OptionsCAL_Calculs"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents etq_Composite As System.Windows.Forms.Label
    Friend WithEvents chk_TranchantDalleEN As System.Windows.Forms.CheckBox
    Friend WithEvents chk_MinDegConnexion As System.Windows.Forms.CheckBox
    Friend WithEvents chk_AddShrink As System.Windows.Forms.CheckBox
    Friend WithEvents etq_Steel As System.Windows.Forms.Label
    Friend WithEvents chk_Classes2005 As System.Windows.Forms.CheckBox
    Friend WithEvents etq_Eta As System.Windows.Forms.Label
    Friend WithEvents txt_Eta As System.Windows.Forms.TextBox
    Friend WithEvents etq_LWO As System.Windows.Forms.Label
    Friend WithEvents chk_FullCheckChord As System.Windows.Forms.CheckBox
    Friend WithEvents etq_UniformMoment As System.Windows.Forms.Label
    Friend WithEvents txt_UniformMoment As System.Windows.Forms.TextBox
    Friend WithEvents etq_ShearOpenDef As System.Windows.Forms.Label
    Friend WithEvents cmb_ShearOpenDef As System.Windows.Forms.ComboBox
    Friend WithEvents etq_ShearOpenDefSimple As System.Windows.Forms.Label
    Friend WithEvents txt_ShearOpenDefSimple As System.Windows.Forms.TextBox
    Friend WithEvents img_Expert As System.Windows.Forms.PictureBox
End Class
