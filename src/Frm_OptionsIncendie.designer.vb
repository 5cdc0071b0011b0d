<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_OptionsIncendie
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_OptionsIncendie))
        Me.img_Expert = New System.Windows.Forms.PictureBox()
        Me.cmd_Annuler = New System.Windows.Forms.Button()
        Me.cmd_Valider = New System.Windows.Forms.Button()
        Me.grp_ParamIncendie = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.etq_EmissiviteFeu = New System.Windows.Forms.Label()
        Me.txt_EmissiviteFeu = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.etq_EmissiviteAcier = New System.Windows.Forms.Label()
        Me.etq_FacteurForme = New System.Windows.Forms.Label()
        Me.txt_EmissiviteAcier = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txt_FacteurForme = New System.Windows.Forms.TextBox()
        Me.img_UnitThermConvection = New System.Windows.Forms.PictureBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.etq_ThermConvection = New System.Windows.Forms.Label()
        Me.txt_ThermConvection = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.etq_IncrementTemps = New System.Windows.Forms.Label()
        Me.txt_IncrementTemps = New System.Windows.Forms.TextBox()
        Me.etq_UnitIncrementTemps = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.etq_TempReference = New System.Windows.Forms.Label()
        Me.txt_TempReference = New System.Windows.Forms.TextBox()
        Me.img_UnitBoltzmann = New System.Windows.Forms.PictureBox()
        Me.etq_ConstanteBoltzmann = New System.Windows.Forms.Label()
        Me.etq_UnitTempReference = New System.Windows.Forms.Label()
        Me.txt_CteBoltzmann = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ErrTempRef = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ErrIncrementT = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ErrConvection = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ErrFacteurForme = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ErrEmissiviteAcier = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ErrEmissiviteFeu = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.etq_kEffetOmbre = New System.Windows.Forms.Label()
        Me.txt_kEffetOmbre = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ErrEffetOmbre = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.img_Expert, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_ParamIncendie.SuspendLayout()
        CType(Me.img_UnitThermConvection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_UnitBoltzmann, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrTempRef, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrIncrementT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrConvection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrFacteurForme, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrEmissiviteAcier, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrEmissiviteFeu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrEffetOmbre, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'img_Expert
        '
        Me.img_Expert.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.img_Expert.Image = CType(resources.GetObject("img_Expert.Image"), System.Drawing.Image)
        Me.img_Expert.Location = New System.Drawing.Point(12, 257)
        Me.img_Expert.Name = "img_Expert"
        Me.img_Expert.Size = New System.Drawing.Size(25, 26)
        Me.img_Expert.TabIndex = 17
        Me.img_Expert.TabStop = False
        '
        'cmd_Annuler
        '
        Me.cmd_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Annuler.Location = New System.Drawing.Point(321, 257)
        Me.cmd_Annuler.Name = "cmd_Annuler"
        Me.cmd_Annuler.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Annuler.TabIndex = 15
        Me.cmd_Annuler.Text = "cmd_Annuler"
        Me.cmd_Annuler.UseVisualStyleBackColor = True
        '
        'cmd_Valider
        '
        Me.cmd_Valider.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Valider.Location = New System.Drawing.Point(409, 257)
        Me.cmd_Valider.Name = "cmd_Valider"
        Me.cmd_Valider.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Valider.TabIndex = 16
        Me.cmd_Valider.Text = "cmd_Valider"
        Me.cmd_Valider.UseVisualStyleBackColor = True
        '
        'grp_ParamIncendie
        '
        Me.grp_ParamIncendie.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_ParamIncendie.Controls.Add(Me.Label13)
        Me.grp_ParamIncendie.Controls.Add(Me.Label14)
        Me.grp_ParamIncendie.Controls.Add(Me.etq_kEffetOmbre)
        Me.grp_ParamIncendie.Controls.Add(Me.txt_kEffetOmbre)
        Me.grp_ParamIncendie.Controls.Add(Me.Label11)
        Me.grp_ParamIncendie.Controls.Add(Me.Label9)
        Me.grp_ParamIncendie.Controls.Add(Me.etq_EmissiviteFeu)
        Me.grp_ParamIncendie.Controls.Add(Me.txt_EmissiviteFeu)
        Me.grp_ParamIncendie.Controls.Add(Me.Label12)
        Me.grp_ParamIncendie.Controls.Add(Me.Label8)
        Me.grp_ParamIncendie.Controls.Add(Me.Label7)
        Me.grp_ParamIncendie.Controls.Add(Me.etq_EmissiviteAcier)
        Me.grp_ParamIncendie.Controls.Add(Me.etq_FacteurForme)
        Me.grp_ParamIncendie.Controls.Add(Me.txt_EmissiviteAcier)
        Me.grp_ParamIncendie.Controls.Add(Me.Label10)
        Me.grp_ParamIncendie.Controls.Add(Me.txt_FacteurForme)
        Me.grp_ParamIncendie.Controls.Add(Me.img_UnitThermConvection)
        Me.grp_ParamIncendie.Controls.Add(Me.Label6)
        Me.grp_ParamIncendie.Controls.Add(Me.etq_ThermConvection)
        Me.grp_ParamIncendie.Controls.Add(Me.txt_ThermConvection)
        Me.grp_ParamIncendie.Controls.Add(Me.Label3)
        Me.grp_ParamIncendie.Controls.Add(Me.Label4)
        Me.grp_ParamIncendie.Controls.Add(Me.etq_IncrementTemps)
        Me.grp_ParamIncendie.Controls.Add(Me.txt_IncrementTemps)
        Me.grp_ParamIncendie.Controls.Add(Me.etq_UnitIncrementTemps)
        Me.grp_ParamIncendie.Controls.Add(Me.Label2)
        Me.grp_ParamIncendie.Controls.Add(Me.Label1)
        Me.grp_ParamIncendie.Controls.Add(Me.etq_TempReference)
        Me.grp_ParamIncendie.Controls.Add(Me.txt_TempReference)
        Me.grp_ParamIncendie.Controls.Add(Me.img_UnitBoltzmann)
        Me.grp_ParamIncendie.Controls.Add(Me.etq_ConstanteBoltzmann)
        Me.grp_ParamIncendie.Controls.Add(Me.etq_UnitTempReference)
        Me.grp_ParamIncendie.Controls.Add(Me.txt_CteBoltzmann)
        Me.grp_ParamIncendie.Controls.Add(Me.Label5)
        Me.grp_ParamIncendie.Location = New System.Drawing.Point(12, 12)
        Me.grp_ParamIncendie.Name = "grp_ParamIncendie"
        Me.grp_ParamIncendie.Size = New System.Drawing.Size(479, 239)
        Me.grp_ParamIncendie.TabIndex = 18
        Me.grp_ParamIncendie.TabStop = False
        Me.grp_ParamIncendie.Text = "grp_ParamIncendie"
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label11.Location = New System.Drawing.Point(287, 22)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(13, 13)
        Me.Label11.TabIndex = 87
        Me.Label11.Text = "s"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label9.Location = New System.Drawing.Point(287, 178)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(12, 13)
        Me.Label9.TabIndex = 85
        Me.Label9.Text = "e"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'etq_EmissiviteFeu
        '
        Me.etq_EmissiviteFeu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_EmissiviteFeu.Location = New System.Drawing.Point(6, 175)
        Me.etq_EmissiviteFeu.Name = "etq_EmissiviteFeu"
        Me.etq_EmissiviteFeu.Size = New System.Drawing.Size(275, 19)
        Me.etq_EmissiviteFeu.TabIndex = 84
        Me.etq_EmissiviteFeu.Text = "etq_EmissiviteFeu"
        Me.etq_EmissiviteFeu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_EmissiviteFeu
        '
        Me.txt_EmissiviteFeu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_EmissiviteFeu.Location = New System.Drawing.Point(317, 175)
        Me.txt_EmissiviteFeu.Name = "txt_EmissiviteFeu"
        Me.txt_EmissiviteFeu.Size = New System.Drawing.Size(55, 20)
        Me.txt_EmissiviteFeu.TabIndex = 83
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(297, 186)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(7, 9)
        Me.Label12.TabIndex = 86
        Me.Label12.Text = "f"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label8.Location = New System.Drawing.Point(287, 152)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(12, 13)
        Me.Label8.TabIndex = 81
        Me.Label8.Text = "e"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label7.Location = New System.Drawing.Point(287, 126)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(15, 13)
        Me.Label7.TabIndex = 82
        Me.Label7.Text = "F"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'etq_EmissiviteAcier
        '
        Me.etq_EmissiviteAcier.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_EmissiviteAcier.Location = New System.Drawing.Point(6, 149)
        Me.etq_EmissiviteAcier.Name = "etq_EmissiviteAcier"
        Me.etq_EmissiviteAcier.Size = New System.Drawing.Size(275, 19)
        Me.etq_EmissiviteAcier.TabIndex = 80
        Me.etq_EmissiviteAcier.Text = "etq_EmissiviteAcier"
        Me.etq_EmissiviteAcier.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_FacteurForme
        '
        Me.etq_FacteurForme.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_FacteurForme.Location = New System.Drawing.Point(6, 123)
        Me.etq_FacteurForme.Name = "etq_FacteurForme"
        Me.etq_FacteurForme.Size = New System.Drawing.Size(275, 19)
        Me.etq_FacteurForme.TabIndex = 81
        Me.etq_FacteurForme.Text = "etq_FacteurForme"
        Me.etq_FacteurForme.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_EmissiviteAcier
        '
        Me.txt_EmissiviteAcier.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_EmissiviteAcier.Location = New System.Drawing.Point(317, 149)
        Me.txt_EmissiviteAcier.Name = "txt_EmissiviteAcier"
        Me.txt_EmissiviteAcier.Size = New System.Drawing.Size(55, 20)
        Me.txt_EmissiviteAcier.TabIndex = 79
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(297, 160)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(12, 9)
        Me.Label10.TabIndex = 82
        Me.Label10.Text = "m"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_FacteurForme
        '
        Me.txt_FacteurForme.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_FacteurForme.Location = New System.Drawing.Point(317, 123)
        Me.txt_FacteurForme.Name = "txt_FacteurForme"
        Me.txt_FacteurForme.Size = New System.Drawing.Size(55, 20)
        Me.txt_FacteurForme.TabIndex = 80
        '
        'img_UnitThermConvection
        '
        Me.img_UnitThermConvection.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.img_UnitThermConvection.Location = New System.Drawing.Point(378, 97)
        Me.img_UnitThermConvection.Name = "img_UnitThermConvection"
        Me.img_UnitThermConvection.Size = New System.Drawing.Size(95, 20)
        Me.img_UnitThermConvection.TabIndex = 79
        Me.img_UnitThermConvection.TabStop = False
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label6.Location = New System.Drawing.Point(287, 100)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(13, 13)
        Me.Label6.TabIndex = 77
        Me.Label6.Text = "a"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'etq_ThermConvection
        '
        Me.etq_ThermConvection.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_ThermConvection.Location = New System.Drawing.Point(6, 97)
        Me.etq_ThermConvection.Name = "etq_ThermConvection"
        Me.etq_ThermConvection.Size = New System.Drawing.Size(275, 19)
        Me.etq_ThermConvection.TabIndex = 76
        Me.etq_ThermConvection.Text = "etq_ThermConvection"
        Me.etq_ThermConvection.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_ThermConvection
        '
        Me.txt_ThermConvection.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_ThermConvection.Location = New System.Drawing.Point(317, 97)
        Me.txt_ThermConvection.Name = "txt_ThermConvection"
        Me.txt_ThermConvection.Size = New System.Drawing.Size(55, 20)
        Me.txt_ThermConvection.TabIndex = 75
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label3.Location = New System.Drawing.Point(284, 74)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(15, 13)
        Me.Label3.TabIndex = 72
        Me.Label3.Text = "D"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(295, 74)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(10, 13)
        Me.Label4.TabIndex = 73
        Me.Label4.Text = "t"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'etq_IncrementTemps
        '
        Me.etq_IncrementTemps.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_IncrementTemps.Location = New System.Drawing.Point(6, 71)
        Me.etq_IncrementTemps.Name = "etq_IncrementTemps"
        Me.etq_IncrementTemps.Size = New System.Drawing.Size(275, 19)
        Me.etq_IncrementTemps.TabIndex = 71
        Me.etq_IncrementTemps.Text = "etq_IncrementTemps"
        Me.etq_IncrementTemps.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_IncrementTemps
        '
        Me.txt_IncrementTemps.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_IncrementTemps.Location = New System.Drawing.Point(317, 71)
        Me.txt_IncrementTemps.Name = "txt_IncrementTemps"
        Me.txt_IncrementTemps.Size = New System.Drawing.Size(55, 20)
        Me.txt_IncrementTemps.TabIndex = 70
        '
        'etq_UnitIncrementTemps
        '
        Me.etq_UnitIncrementTemps.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_UnitIncrementTemps.AutoSize = True
        Me.etq_UnitIncrementTemps.Location = New System.Drawing.Point(378, 74)
        Me.etq_UnitIncrementTemps.Name = "etq_UnitIncrementTemps"
        Me.etq_UnitIncrementTemps.Size = New System.Drawing.Size(39, 13)
        Me.etq_UnitIncrementTemps.TabIndex = 69
        Me.etq_UnitIncrementTemps.Text = "Label1"
        Me.etq_UnitIncrementTemps.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(294, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(14, 9)
        Me.Label2.TabIndex = 68
        Me.Label2.Text = "ref"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label1.Location = New System.Drawing.Point(287, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(12, 13)
        Me.Label1.TabIndex = 67
        Me.Label1.Text = "q"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'etq_TempReference
        '
        Me.etq_TempReference.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_TempReference.Location = New System.Drawing.Point(6, 45)
        Me.etq_TempReference.Name = "etq_TempReference"
        Me.etq_TempReference.Size = New System.Drawing.Size(275, 19)
        Me.etq_TempReference.TabIndex = 66
        Me.etq_TempReference.Text = "etq_TempReference"
        Me.etq_TempReference.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_TempReference
        '
        Me.txt_TempReference.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_TempReference.Location = New System.Drawing.Point(317, 45)
        Me.txt_TempReference.Name = "txt_TempReference"
        Me.txt_TempReference.Size = New System.Drawing.Size(55, 20)
        Me.txt_TempReference.TabIndex = 65
        '
        'img_UnitBoltzmann
        '
        Me.img_UnitBoltzmann.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.img_UnitBoltzmann.Location = New System.Drawing.Point(378, 19)
        Me.img_UnitBoltzmann.Name = "img_UnitBoltzmann"
        Me.img_UnitBoltzmann.Size = New System.Drawing.Size(95, 20)
        Me.img_UnitBoltzmann.TabIndex = 64
        Me.img_UnitBoltzmann.TabStop = False
        '
        'etq_ConstanteBoltzmann
        '
        Me.etq_ConstanteBoltzmann.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_ConstanteBoltzmann.Location = New System.Drawing.Point(6, 19)
        Me.etq_ConstanteBoltzmann.Name = "etq_ConstanteBoltzmann"
        Me.etq_ConstanteBoltzmann.Size = New System.Drawing.Size(275, 19)
        Me.etq_ConstanteBoltzmann.TabIndex = 63
        Me.etq_ConstanteBoltzmann.Text = "etq_ConstanteBoltzmann"
        Me.etq_ConstanteBoltzmann.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_UnitTempReference
        '
        Me.etq_UnitTempReference.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_UnitTempReference.AutoSize = True
        Me.etq_UnitTempReference.Location = New System.Drawing.Point(378, 48)
        Me.etq_UnitTempReference.Name = "etq_UnitTempReference"
        Me.etq_UnitTempReference.Size = New System.Drawing.Size(39, 13)
        Me.etq_UnitTempReference.TabIndex = 62
        Me.etq_UnitTempReference.Text = "Label1"
        Me.etq_UnitTempReference.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_CteBoltzmann
        '
        Me.txt_CteBoltzmann.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_CteBoltzmann.Location = New System.Drawing.Point(317, 19)
        Me.txt_CteBoltzmann.Name = "txt_CteBoltzmann"
        Me.txt_CteBoltzmann.Size = New System.Drawing.Size(55, 20)
        Me.txt_CteBoltzmann.TabIndex = 61
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(297, 108)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(9, 9)
        Me.Label5.TabIndex = 78
        Me.Label5.Text = "c"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ErrTempRef
        '
        Me.ErrTempRef.ContainerControl = Me
        '
        'ErrIncrementT
        '
        Me.ErrIncrementT.ContainerControl = Me
        '
        'ErrConvection
        '
        Me.ErrConvection.ContainerControl = Me
        '
        'ErrFacteurForme
        '
        Me.ErrFacteurForme.ContainerControl = Me
        '
        'ErrEmissiviteAcier
        '
        Me.ErrEmissiviteAcier.ContainerControl = Me
        '
        'ErrEmissiviteFeu
        '
        Me.ErrEmissiviteFeu.ContainerControl = Me
        '
        'etq_kEffetOmbre
        '
        Me.etq_kEffetOmbre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_kEffetOmbre.Location = New System.Drawing.Point(6, 201)
        Me.etq_kEffetOmbre.Name = "etq_kEffetOmbre"
        Me.etq_kEffetOmbre.Size = New System.Drawing.Size(275, 19)
        Me.etq_kEffetOmbre.TabIndex = 89
        Me.etq_kEffetOmbre.Text = "etq_kEffetOmbre"
        Me.etq_kEffetOmbre.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_kEffetOmbre
        '
        Me.txt_kEffetOmbre.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_kEffetOmbre.Location = New System.Drawing.Point(317, 201)
        Me.txt_kEffetOmbre.Name = "txt_kEffetOmbre"
        Me.txt_kEffetOmbre.Size = New System.Drawing.Size(55, 20)
        Me.txt_kEffetOmbre.TabIndex = 88
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(289, 203)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(13, 13)
        Me.Label13.TabIndex = 90
        Me.Label13.Text = "k"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(299, 211)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(13, 9)
        Me.Label14.TabIndex = 91
        Me.Label14.Text = "sh"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ErrEffetOmbre
        '
        Me.ErrEffetOmbre.ContainerControl = Me
        '
        'Frm_OptionsIncendie
        '
        Me.AcceptButton = Me.cmd_Valider
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Annuler
        Me.ClientSize = New System.Drawing.Size(503, 293)
        Me.Controls.Add(Me.grp_ParamIncendie)
        Me.Controls.Add(Me.img_Expert)
        Me.Controls.Add(Me.cmd_Annuler)
        Me.Controls.Add(Me.cmd_Valider)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_OptionsIncendie"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Frm_OptionsIncendie"
        CType(Me.img_Expert, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_ParamIncendie.ResumeLayout(False)
        Me.grp_ParamIncendie.PerformLayout()
        CType(Me.img_UnitThermConvection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_UnitBoltzmann, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrTempRef, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrIncrementT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrConvection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrFacteurForme, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrEmissiviteAcier, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrEmissiviteFeu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrEffetOmbre, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents img_Expert As System.Windows.Forms.PictureBox
    Friend WithEvents cmd_Annuler As System.Windows.Forms.Button
    Friend WithEvents cmd_Valider As System.Windows.Forms.Button
    Friend WithEvents grp_ParamIncendie As System.Windows.Forms.GroupBox
    Friend WithEvents etq_ConstanteBoltzmann As System.Windows.Forms.Label
    Friend WithEvents etq_UnitTempReference As System.Windows.Forms.Label
    Friend WithEvents txt_CteBoltzmann As System.Windows.Forms.TextBox
    Friend WithEvents img_UnitBoltzmann As System.Windows.Forms.PictureBox
    Friend WithEvents etq_TempReference As System.Windows.Forms.Label
    Friend WithEvents txt_TempReference As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents etq_IncrementTemps As System.Windows.Forms.Label
    Friend WithEvents txt_IncrementTemps As System.Windows.Forms.TextBox
    Friend WithEvents etq_UnitIncrementTemps As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents img_UnitThermConvection As System.Windows.Forms.PictureBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents etq_ThermConvection As System.Windows.Forms.Label
    Friend WithEvents txt_ThermConvection As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents etq_FacteurForme As System.Windows.Forms.Label
    Friend WithEvents txt_FacteurForme As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents etq_EmissiviteFeu As System.Windows.Forms.Label
    Friend WithEvents txt_EmissiviteFeu As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents etq_EmissiviteAcier As System.Windows.Forms.Label
    Friend WithEvents txt_EmissiviteAcier As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ErrTempRef As System.Windows.Forms.ErrorProvider
    Friend WithEvents ErrIncrementT As System.Windows.Forms.ErrorProvider
    Friend WithEvents ErrConvection As System.Windows.Forms.ErrorProvider
    Friend WithEvents ErrFacteurForme As System.Windows.Forms.ErrorProvider
    Friend WithEvents ErrEmissiviteAcier As System.Windows.Forms.ErrorProvider
    Friend WithEvents ErrEmissiviteFeu As System.Windows.Forms.ErrorProvider
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents etq_kEffetOmbre As System.Windows.Forms.Label
    Friend WithEvents txt_kEffetOmbre As System.Windows.Forms.TextBox
    Friend WithEvents ErrEffetOmbre As System.Windows.Forms.ErrorProvider
End Class
