<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_OptionsCAL_ScopeLWO1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_OptionsCAL_ScopeLWO1))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.etq_StiffenedOp = New System.Windows.Forms.Label()
        Me.img_SymbolRenvoi4 = New System.Windows.Forms.PictureBox()
        Me.etq_UnstiffenedOp = New System.Windows.Forms.Label()
        Me.img_SymbolRenvoi3 = New System.Windows.Forms.PictureBox()
        Me.txt_MaxLengthCompRaidie = New System.Windows.Forms.TextBox()
        Me.etq_CompositeB = New System.Windows.Forms.Label()
        Me.img_SymbolRenvoi2 = New System.Windows.Forms.PictureBox()
        Me.txt_MaxLengthSteelRaidie = New System.Windows.Forms.TextBox()
        Me.etq_SteelB = New System.Windows.Forms.Label()
        Me.img_SymbolRenvoi1 = New System.Windows.Forms.PictureBox()
        Me.etq_MaxLenghtToHeightRatio = New System.Windows.Forms.Label()
        Me.chk_ApplySpacings = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.etq_WidthOfEndPosts = New System.Windows.Forms.Label()
        Me.etq_UnitWidthOfEndPosts = New System.Windows.Forms.Label()
        Me.txt_WidthOfEndPosts = New System.Windows.Forms.TextBox()
        Me.etq_WidthOfPosts = New System.Windows.Forms.Label()
        Me.etq_UnitWidthOfPosts = New System.Windows.Forms.Label()
        Me.txt_WidthOfPosts = New System.Windows.Forms.TextBox()
        Me.etq_LimitsPosts = New System.Windows.Forms.Label()
        Me.etq_MinHeightChord = New System.Windows.Forms.Label()
        Me.txt_MaxLengthComp = New System.Windows.Forms.TextBox()
        Me.txt_MaxLengthSteel = New System.Windows.Forms.TextBox()
        Me.etq_HauteurMax = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txt_HauteurMax = New System.Windows.Forms.TextBox()
        Me.etq_LimitsRectangular = New System.Windows.Forms.Label()
        Me.etq_MinSpacingConges = New System.Windows.Forms.Label()
        Me.etq_UnitMinSpacingConges = New System.Windows.Forms.Label()
        Me.txt_MinSpacingConges = New System.Windows.Forms.TextBox()
        Me.etq_MinSpacingFlange = New System.Windows.Forms.Label()
        Me.etq_UnitMinSpacingFlange = New System.Windows.Forms.Label()
        Me.etq_DiametreMax = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txt_MinHeightChord = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt_MinSpacingFlange = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.etq_UnitLargeurMontant = New System.Windows.Forms.Label()
        Me.txt_DiametreSurHauteurMaxi = New System.Windows.Forms.TextBox()
        Me.cmd_RetablirDefaut = New System.Windows.Forms.Button()
        Me.etq_LimitsCirculaire = New System.Windows.Forms.Label()
        Me.img_Expert = New System.Windows.Forms.PictureBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.etq_MaxLengthSteel = New System.Windows.Forms.Label()
        Me.etq_MaxLengthComp = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txt_MinHeightChordRaidieAcier = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txt_MinHeightChordRaidieMixte = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.img_SymbolH1 = New System.Windows.Forms.PictureBox()
        Me.img_SymbolH2 = New System.Windows.Forms.PictureBox()
        Me.img_SymbolH3 = New System.Windows.Forms.PictureBox()
        Me.img_SymbolH1B = New System.Windows.Forms.PictureBox()
        Me.etq_UnstiffOp = New System.Windows.Forms.Label()
        Me.etq_StiffOpSteel = New System.Windows.Forms.Label()
        Me.img_SymbolH2B = New System.Windows.Forms.PictureBox()
        Me.etq_StiffOpMixte = New System.Windows.Forms.Label()
        Me.img_SymbolH3B = New System.Windows.Forms.PictureBox()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.img_SymbolRenvoi4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_SymbolRenvoi3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_SymbolRenvoi2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_SymbolRenvoi1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_Expert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_SymbolH1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_SymbolH2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_SymbolH3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_SymbolH1B, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_SymbolH2B, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_SymbolH3B, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.Label23)
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Controls.Add(Me.etq_MaxLengthSteel)
        Me.Panel1.Controls.Add(Me.etq_MaxLengthComp)
        Me.Panel1.Location = New System.Drawing.Point(114, 52)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(752, 491)
        Me.Panel1.TabIndex = 8
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.etq_MinHeightChord)
        Me.Panel2.Controls.Add(Me.etq_StiffOpMixte)
        Me.Panel2.Controls.Add(Me.img_SymbolH3B)
        Me.Panel2.Controls.Add(Me.etq_StiffOpSteel)
        Me.Panel2.Controls.Add(Me.img_SymbolH2B)
        Me.Panel2.Controls.Add(Me.etq_UnstiffOp)
        Me.Panel2.Controls.Add(Me.img_SymbolH3)
        Me.Panel2.Controls.Add(Me.img_SymbolH2)
        Me.Panel2.Controls.Add(Me.img_SymbolH1)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.txt_MinHeightChordRaidieMixte)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.txt_MinHeightChordRaidieAcier)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.etq_StiffenedOp)
        Me.Panel2.Controls.Add(Me.img_SymbolRenvoi4)
        Me.Panel2.Controls.Add(Me.etq_UnstiffenedOp)
        Me.Panel2.Controls.Add(Me.img_SymbolRenvoi3)
        Me.Panel2.Controls.Add(Me.txt_MaxLengthCompRaidie)
        Me.Panel2.Controls.Add(Me.etq_CompositeB)
        Me.Panel2.Controls.Add(Me.img_SymbolRenvoi2)
        Me.Panel2.Controls.Add(Me.txt_MaxLengthSteelRaidie)
        Me.Panel2.Controls.Add(Me.etq_SteelB)
        Me.Panel2.Controls.Add(Me.img_SymbolRenvoi1)
        Me.Panel2.Controls.Add(Me.etq_MaxLenghtToHeightRatio)
        Me.Panel2.Controls.Add(Me.chk_ApplySpacings)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.etq_WidthOfEndPosts)
        Me.Panel2.Controls.Add(Me.etq_UnitWidthOfEndPosts)
        Me.Panel2.Controls.Add(Me.txt_WidthOfEndPosts)
        Me.Panel2.Controls.Add(Me.etq_WidthOfPosts)
        Me.Panel2.Controls.Add(Me.etq_UnitWidthOfPosts)
        Me.Panel2.Controls.Add(Me.txt_WidthOfPosts)
        Me.Panel2.Controls.Add(Me.etq_LimitsPosts)
        Me.Panel2.Controls.Add(Me.txt_MaxLengthComp)
        Me.Panel2.Controls.Add(Me.txt_MaxLengthSteel)
        Me.Panel2.Controls.Add(Me.etq_HauteurMax)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.txt_HauteurMax)
        Me.Panel2.Controls.Add(Me.etq_LimitsRectangular)
        Me.Panel2.Controls.Add(Me.etq_MinSpacingConges)
        Me.Panel2.Controls.Add(Me.etq_UnitMinSpacingConges)
        Me.Panel2.Controls.Add(Me.txt_MinSpacingConges)
        Me.Panel2.Controls.Add(Me.etq_MinSpacingFlange)
        Me.Panel2.Controls.Add(Me.etq_UnitMinSpacingFlange)
        Me.Panel2.Controls.Add(Me.etq_DiametreMax)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.txt_MinHeightChord)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.txt_MinSpacingFlange)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.etq_UnitLargeurMontant)
        Me.Panel2.Controls.Add(Me.txt_DiametreSurHauteurMaxi)
        Me.Panel2.Controls.Add(Me.cmd_RetablirDefaut)
        Me.Panel2.Controls.Add(Me.etq_LimitsCirculaire)
        Me.Panel2.Controls.Add(Me.img_SymbolH1B)
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(516, 464)
        Me.Panel2.TabIndex = 31
        '
        'etq_StiffenedOp
        '
        Me.etq_StiffenedOp.Location = New System.Drawing.Point(89, 194)
        Me.etq_StiffenedOp.Name = "etq_StiffenedOp"
        Me.etq_StiffenedOp.Size = New System.Drawing.Size(125, 13)
        Me.etq_StiffenedOp.TabIndex = 135
        Me.etq_StiffenedOp.Text = "etq_StiffenedOp"
        Me.etq_StiffenedOp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'img_SymbolRenvoi4
        '
        Me.img_SymbolRenvoi4.Location = New System.Drawing.Point(55, 191)
        Me.img_SymbolRenvoi4.Name = "img_SymbolRenvoi4"
        Me.img_SymbolRenvoi4.Size = New System.Drawing.Size(28, 18)
        Me.img_SymbolRenvoi4.TabIndex = 134
        Me.img_SymbolRenvoi4.TabStop = False
        '
        'etq_UnstiffenedOp
        '
        Me.etq_UnstiffenedOp.Location = New System.Drawing.Point(89, 175)
        Me.etq_UnstiffenedOp.Name = "etq_UnstiffenedOp"
        Me.etq_UnstiffenedOp.Size = New System.Drawing.Size(125, 13)
        Me.etq_UnstiffenedOp.TabIndex = 133
        Me.etq_UnstiffenedOp.Text = "etq_UnstiffenedOp"
        Me.etq_UnstiffenedOp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'img_SymbolRenvoi3
        '
        Me.img_SymbolRenvoi3.Location = New System.Drawing.Point(55, 172)
        Me.img_SymbolRenvoi3.Name = "img_SymbolRenvoi3"
        Me.img_SymbolRenvoi3.Size = New System.Drawing.Size(28, 18)
        Me.img_SymbolRenvoi3.TabIndex = 132
        Me.img_SymbolRenvoi3.TabStop = False
        '
        'txt_MaxLengthCompRaidie
        '
        Me.txt_MaxLengthCompRaidie.Location = New System.Drawing.Point(434, 191)
        Me.txt_MaxLengthCompRaidie.Name = "txt_MaxLengthCompRaidie"
        Me.txt_MaxLengthCompRaidie.Size = New System.Drawing.Size(55, 20)
        Me.txt_MaxLengthCompRaidie.TabIndex = 131
        '
        'etq_CompositeB
        '
        Me.etq_CompositeB.Location = New System.Drawing.Point(268, 194)
        Me.etq_CompositeB.Name = "etq_CompositeB"
        Me.etq_CompositeB.Size = New System.Drawing.Size(102, 13)
        Me.etq_CompositeB.TabIndex = 130
        Me.etq_CompositeB.Text = "etq_CompositeB"
        Me.etq_CompositeB.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'img_SymbolRenvoi2
        '
        Me.img_SymbolRenvoi2.Location = New System.Drawing.Point(434, 149)
        Me.img_SymbolRenvoi2.Name = "img_SymbolRenvoi2"
        Me.img_SymbolRenvoi2.Size = New System.Drawing.Size(55, 18)
        Me.img_SymbolRenvoi2.TabIndex = 129
        Me.img_SymbolRenvoi2.TabStop = False
        '
        'txt_MaxLengthSteelRaidie
        '
        Me.txt_MaxLengthSteelRaidie.Location = New System.Drawing.Point(434, 168)
        Me.txt_MaxLengthSteelRaidie.Name = "txt_MaxLengthSteelRaidie"
        Me.txt_MaxLengthSteelRaidie.Size = New System.Drawing.Size(55, 20)
        Me.txt_MaxLengthSteelRaidie.TabIndex = 128
        '
        'etq_SteelB
        '
        Me.etq_SteelB.Location = New System.Drawing.Point(268, 171)
        Me.etq_SteelB.Name = "etq_SteelB"
        Me.etq_SteelB.Size = New System.Drawing.Size(102, 13)
        Me.etq_SteelB.TabIndex = 127
        Me.etq_SteelB.Text = "etq_SteelB"
        Me.etq_SteelB.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'img_SymbolRenvoi1
        '
        Me.img_SymbolRenvoi1.Location = New System.Drawing.Point(376, 149)
        Me.img_SymbolRenvoi1.Name = "img_SymbolRenvoi1"
        Me.img_SymbolRenvoi1.Size = New System.Drawing.Size(55, 18)
        Me.img_SymbolRenvoi1.TabIndex = 126
        Me.img_SymbolRenvoi1.TabStop = False
        '
        'etq_MaxLenghtToHeightRatio
        '
        Me.etq_MaxLenghtToHeightRatio.AutoSize = True
        Me.etq_MaxLenghtToHeightRatio.Location = New System.Drawing.Point(31, 156)
        Me.etq_MaxLenghtToHeightRatio.Name = "etq_MaxLenghtToHeightRatio"
        Me.etq_MaxLenghtToHeightRatio.Size = New System.Drawing.Size(150, 13)
        Me.etq_MaxLenghtToHeightRatio.TabIndex = 125
        Me.etq_MaxLenghtToHeightRatio.Text = "etq_MaxLenghtToHeightRatio"
        '
        'chk_ApplySpacings
        '
        Me.chk_ApplySpacings.Location = New System.Drawing.Point(34, 303)
        Me.chk_ApplySpacings.Name = "chk_ApplySpacings"
        Me.chk_ApplySpacings.Size = New System.Drawing.Size(446, 17)
        Me.chk_ApplySpacings.TabIndex = 124
        Me.chk_ApplySpacings.Text = "chk_ApplySpacings"
        Me.chk_ApplySpacings.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(343, 240)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(27, 13)
        Me.Label3.TabIndex = 123
        Me.Label3.Text = "a0 /"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'etq_WidthOfEndPosts
        '
        Me.etq_WidthOfEndPosts.AutoSize = True
        Me.etq_WidthOfEndPosts.Location = New System.Drawing.Point(33, 373)
        Me.etq_WidthOfEndPosts.Name = "etq_WidthOfEndPosts"
        Me.etq_WidthOfEndPosts.Size = New System.Drawing.Size(112, 13)
        Me.etq_WidthOfEndPosts.TabIndex = 122
        Me.etq_WidthOfEndPosts.Text = "etq_WidthOfEndPosts"
        '
        'etq_UnitWidthOfEndPosts
        '
        Me.etq_UnitWidthOfEndPosts.Location = New System.Drawing.Point(437, 369)
        Me.etq_UnitWidthOfEndPosts.Name = "etq_UnitWidthOfEndPosts"
        Me.etq_UnitWidthOfEndPosts.Size = New System.Drawing.Size(43, 20)
        Me.etq_UnitWidthOfEndPosts.TabIndex = 121
        Me.etq_UnitWidthOfEndPosts.Text = "Unit"
        Me.etq_UnitWidthOfEndPosts.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_WidthOfEndPosts
        '
        Me.txt_WidthOfEndPosts.Location = New System.Drawing.Point(376, 369)
        Me.txt_WidthOfEndPosts.Name = "txt_WidthOfEndPosts"
        Me.txt_WidthOfEndPosts.Size = New System.Drawing.Size(55, 20)
        Me.txt_WidthOfEndPosts.TabIndex = 120
        '
        'etq_WidthOfPosts
        '
        Me.etq_WidthOfPosts.AutoSize = True
        Me.etq_WidthOfPosts.Location = New System.Drawing.Point(33, 350)
        Me.etq_WidthOfPosts.Name = "etq_WidthOfPosts"
        Me.etq_WidthOfPosts.Size = New System.Drawing.Size(93, 13)
        Me.etq_WidthOfPosts.TabIndex = 119
        Me.etq_WidthOfPosts.Text = "etq_WidthOfPosts"
        '
        'etq_UnitWidthOfPosts
        '
        Me.etq_UnitWidthOfPosts.Location = New System.Drawing.Point(437, 346)
        Me.etq_UnitWidthOfPosts.Name = "etq_UnitWidthOfPosts"
        Me.etq_UnitWidthOfPosts.Size = New System.Drawing.Size(43, 20)
        Me.etq_UnitWidthOfPosts.TabIndex = 118
        Me.etq_UnitWidthOfPosts.Text = "Unit"
        Me.etq_UnitWidthOfPosts.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_WidthOfPosts
        '
        Me.txt_WidthOfPosts.Location = New System.Drawing.Point(376, 346)
        Me.txt_WidthOfPosts.Name = "txt_WidthOfPosts"
        Me.txt_WidthOfPosts.Size = New System.Drawing.Size(55, 20)
        Me.txt_WidthOfPosts.TabIndex = 117
        '
        'etq_LimitsPosts
        '
        Me.etq_LimitsPosts.AutoSize = True
        Me.etq_LimitsPosts.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.etq_LimitsPosts.ForeColor = System.Drawing.Color.DarkRed
        Me.etq_LimitsPosts.Location = New System.Drawing.Point(3, 329)
        Me.etq_LimitsPosts.Name = "etq_LimitsPosts"
        Me.etq_LimitsPosts.Size = New System.Drawing.Size(80, 13)
        Me.etq_LimitsPosts.TabIndex = 116
        Me.etq_LimitsPosts.Text = "etq_LimitsPosts"
        '
        'etq_MinHeightChord
        '
        Me.etq_MinHeightChord.AutoSize = True
        Me.etq_MinHeightChord.Location = New System.Drawing.Point(33, 224)
        Me.etq_MinHeightChord.Name = "etq_MinHeightChord"
        Me.etq_MinHeightChord.Size = New System.Drawing.Size(104, 13)
        Me.etq_MinHeightChord.TabIndex = 115
        Me.etq_MinHeightChord.Text = "etq_MinHeightChord"
        '
        'txt_MaxLengthComp
        '
        Me.txt_MaxLengthComp.Location = New System.Drawing.Point(376, 191)
        Me.txt_MaxLengthComp.Name = "txt_MaxLengthComp"
        Me.txt_MaxLengthComp.Size = New System.Drawing.Size(55, 20)
        Me.txt_MaxLengthComp.TabIndex = 111
        '
        'txt_MaxLengthSteel
        '
        Me.txt_MaxLengthSteel.Location = New System.Drawing.Point(376, 168)
        Me.txt_MaxLengthSteel.Name = "txt_MaxLengthSteel"
        Me.txt_MaxLengthSteel.Size = New System.Drawing.Size(55, 20)
        Me.txt_MaxLengthSteel.TabIndex = 106
        '
        'etq_HauteurMax
        '
        Me.etq_HauteurMax.AutoSize = True
        Me.etq_HauteurMax.Location = New System.Drawing.Point(33, 127)
        Me.etq_HauteurMax.Name = "etq_HauteurMax"
        Me.etq_HauteurMax.Size = New System.Drawing.Size(86, 13)
        Me.etq_HauteurMax.TabIndex = 105
        Me.etq_HauteurMax.Text = "etq_HauteurMax"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(357, 127)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(13, 13)
        Me.Label14.TabIndex = 104
        Me.Label14.Text = "≤"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(336, 127)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(19, 13)
        Me.Label15.TabIndex = 103
        Me.Label15.Text = "h0"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(437, 123)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(43, 20)
        Me.Label16.TabIndex = 102
        Me.Label16.Text = "x Ht"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_HauteurMax
        '
        Me.txt_HauteurMax.Location = New System.Drawing.Point(376, 123)
        Me.txt_HauteurMax.Name = "txt_HauteurMax"
        Me.txt_HauteurMax.Size = New System.Drawing.Size(55, 20)
        Me.txt_HauteurMax.TabIndex = 101
        '
        'etq_LimitsRectangular
        '
        Me.etq_LimitsRectangular.AutoSize = True
        Me.etq_LimitsRectangular.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.etq_LimitsRectangular.ForeColor = System.Drawing.Color.DarkRed
        Me.etq_LimitsRectangular.Location = New System.Drawing.Point(3, 104)
        Me.etq_LimitsRectangular.Name = "etq_LimitsRectangular"
        Me.etq_LimitsRectangular.Size = New System.Drawing.Size(112, 13)
        Me.etq_LimitsRectangular.TabIndex = 100
        Me.etq_LimitsRectangular.Text = "etq_LimitsRectangular"
        '
        'etq_MinSpacingConges
        '
        Me.etq_MinSpacingConges.AutoSize = True
        Me.etq_MinSpacingConges.Location = New System.Drawing.Point(33, 79)
        Me.etq_MinSpacingConges.Name = "etq_MinSpacingConges"
        Me.etq_MinSpacingConges.Size = New System.Drawing.Size(120, 13)
        Me.etq_MinSpacingConges.TabIndex = 99
        Me.etq_MinSpacingConges.Text = "etq_MinSpacingConges"
        '
        'etq_UnitMinSpacingConges
        '
        Me.etq_UnitMinSpacingConges.Location = New System.Drawing.Point(437, 76)
        Me.etq_UnitMinSpacingConges.Name = "etq_UnitMinSpacingConges"
        Me.etq_UnitMinSpacingConges.Size = New System.Drawing.Size(43, 20)
        Me.etq_UnitMinSpacingConges.TabIndex = 98
        Me.etq_UnitMinSpacingConges.Text = "Unit"
        Me.etq_UnitMinSpacingConges.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_MinSpacingConges
        '
        Me.txt_MinSpacingConges.Location = New System.Drawing.Point(376, 76)
        Me.txt_MinSpacingConges.Name = "txt_MinSpacingConges"
        Me.txt_MinSpacingConges.Size = New System.Drawing.Size(55, 20)
        Me.txt_MinSpacingConges.TabIndex = 97
        '
        'etq_MinSpacingFlange
        '
        Me.etq_MinSpacingFlange.AutoSize = True
        Me.etq_MinSpacingFlange.Location = New System.Drawing.Point(33, 57)
        Me.etq_MinSpacingFlange.Name = "etq_MinSpacingFlange"
        Me.etq_MinSpacingFlange.Size = New System.Drawing.Size(116, 13)
        Me.etq_MinSpacingFlange.TabIndex = 96
        Me.etq_MinSpacingFlange.Text = "etq_MinSpacingFlange"
        '
        'etq_UnitMinSpacingFlange
        '
        Me.etq_UnitMinSpacingFlange.Location = New System.Drawing.Point(437, 53)
        Me.etq_UnitMinSpacingFlange.Name = "etq_UnitMinSpacingFlange"
        Me.etq_UnitMinSpacingFlange.Size = New System.Drawing.Size(43, 20)
        Me.etq_UnitMinSpacingFlange.TabIndex = 95
        Me.etq_UnitMinSpacingFlange.Text = "Unit"
        Me.etq_UnitMinSpacingFlange.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'etq_DiametreMax
        '
        Me.etq_DiametreMax.AutoSize = True
        Me.etq_DiametreMax.Location = New System.Drawing.Point(33, 34)
        Me.etq_DiametreMax.Name = "etq_DiametreMax"
        Me.etq_DiametreMax.Size = New System.Drawing.Size(90, 13)
        Me.etq_DiametreMax.TabIndex = 94
        Me.etq_DiametreMax.Text = "etq_DiametreMax"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(310, 240)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(21, 13)
        Me.Label12.TabIndex = 88
        Me.Label12.Text = "hm"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_MinHeightChord
        '
        Me.txt_MinHeightChord.Location = New System.Drawing.Point(376, 237)
        Me.txt_MinHeightChord.Name = "txt_MinHeightChord"
        Me.txt_MinHeightChord.Size = New System.Drawing.Size(55, 20)
        Me.txt_MinHeightChord.TabIndex = 10
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(357, 33)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(13, 13)
        Me.Label4.TabIndex = 82
        Me.Label4.Text = "≤"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_MinSpacingFlange
        '
        Me.txt_MinSpacingFlange.Location = New System.Drawing.Point(376, 53)
        Me.txt_MinSpacingFlange.Name = "txt_MinSpacingFlange"
        Me.txt_MinSpacingFlange.Size = New System.Drawing.Size(55, 20)
        Me.txt_MinSpacingFlange.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(330, 240)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(13, 13)
        Me.Label2.TabIndex = 80
        Me.Label2.Text = "≥"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(336, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(19, 13)
        Me.Label1.TabIndex = 79
        Me.Label1.Text = "d0"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'etq_UnitLargeurMontant
        '
        Me.etq_UnitLargeurMontant.Location = New System.Drawing.Point(437, 30)
        Me.etq_UnitLargeurMontant.Name = "etq_UnitLargeurMontant"
        Me.etq_UnitLargeurMontant.Size = New System.Drawing.Size(43, 20)
        Me.etq_UnitLargeurMontant.TabIndex = 77
        Me.etq_UnitLargeurMontant.Text = "x Ht"
        Me.etq_UnitLargeurMontant.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_DiametreSurHauteurMaxi
        '
        Me.txt_DiametreSurHauteurMaxi.Location = New System.Drawing.Point(376, 30)
        Me.txt_DiametreSurHauteurMaxi.Name = "txt_DiametreSurHauteurMaxi"
        Me.txt_DiametreSurHauteurMaxi.Size = New System.Drawing.Size(55, 20)
        Me.txt_DiametreSurHauteurMaxi.TabIndex = 2
        '
        'cmd_RetablirDefaut
        '
        Me.cmd_RetablirDefaut.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_RetablirDefaut.Location = New System.Drawing.Point(22, 402)
        Me.cmd_RetablirDefaut.Name = "cmd_RetablirDefaut"
        Me.cmd_RetablirDefaut.Size = New System.Drawing.Size(458, 24)
        Me.cmd_RetablirDefaut.TabIndex = 13
        Me.cmd_RetablirDefaut.Text = "cmd_RetablirDefaut"
        Me.cmd_RetablirDefaut.UseVisualStyleBackColor = True
        '
        'etq_LimitsCirculaire
        '
        Me.etq_LimitsCirculaire.AutoSize = True
        Me.etq_LimitsCirculaire.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.etq_LimitsCirculaire.ForeColor = System.Drawing.Color.DarkRed
        Me.etq_LimitsCirculaire.Location = New System.Drawing.Point(3, 10)
        Me.etq_LimitsCirculaire.Name = "etq_LimitsCirculaire"
        Me.etq_LimitsCirculaire.Size = New System.Drawing.Size(97, 13)
        Me.etq_LimitsCirculaire.TabIndex = 2
        Me.etq_LimitsCirculaire.Text = "etq_LimitsCirculaire"
        '
        'img_Expert
        '
        Me.img_Expert.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.img_Expert.Image = CType(resources.GetObject("img_Expert.Image"), System.Drawing.Image)
        Me.img_Expert.Location = New System.Drawing.Point(717, 12)
        Me.img_Expert.Name = "img_Expert"
        Me.img_Expert.Size = New System.Drawing.Size(25, 26)
        Me.img_Expert.TabIndex = 30
        Me.img_Expert.TabStop = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(653, 203)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(42, 13)
        Me.Label21.TabIndex = 108
        Me.Label21.Text = "a0 / h0"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(697, 203)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(13, 13)
        Me.Label20.TabIndex = 109
        Me.Label20.Text = "≤"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(653, 229)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(42, 13)
        Me.Label23.TabIndex = 112
        Me.Label23.Text = "a0 / h0"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(697, 229)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(13, 13)
        Me.Label22.TabIndex = 113
        Me.Label22.Text = "≤"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'etq_MaxLengthSteel
        '
        Me.etq_MaxLengthSteel.AutoSize = True
        Me.etq_MaxLengthSteel.Location = New System.Drawing.Point(605, 133)
        Me.etq_MaxLengthSteel.Name = "etq_MaxLengthSteel"
        Me.etq_MaxLengthSteel.Size = New System.Drawing.Size(105, 13)
        Me.etq_MaxLengthSteel.TabIndex = 110
        Me.etq_MaxLengthSteel.Text = "etq_MaxLengthSteel"
        '
        'etq_MaxLengthComp
        '
        Me.etq_MaxLengthComp.AutoSize = True
        Me.etq_MaxLengthComp.Location = New System.Drawing.Point(605, 159)
        Me.etq_MaxLengthComp.Name = "etq_MaxLengthComp"
        Me.etq_MaxLengthComp.Size = New System.Drawing.Size(108, 13)
        Me.etq_MaxLengthComp.TabIndex = 114
        Me.etq_MaxLengthComp.Text = "etq_MaxLengthComp"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(343, 263)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(27, 13)
        Me.Label5.TabIndex = 139
        Me.Label5.Text = "a0 /"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(310, 263)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(21, 13)
        Me.Label6.TabIndex = 138
        Me.Label6.Text = "hm"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_MinHeightChordRaidieAcier
        '
        Me.txt_MinHeightChordRaidieAcier.Location = New System.Drawing.Point(376, 260)
        Me.txt_MinHeightChordRaidieAcier.Name = "txt_MinHeightChordRaidieAcier"
        Me.txt_MinHeightChordRaidieAcier.Size = New System.Drawing.Size(55, 20)
        Me.txt_MinHeightChordRaidieAcier.TabIndex = 136
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(330, 263)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(13, 13)
        Me.Label7.TabIndex = 137
        Me.Label7.Text = "≥"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(343, 286)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(27, 13)
        Me.Label8.TabIndex = 143
        Me.Label8.Text = "a0 /"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(310, 286)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(21, 13)
        Me.Label9.TabIndex = 142
        Me.Label9.Text = "hm"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_MinHeightChordRaidieMixte
        '
        Me.txt_MinHeightChordRaidieMixte.Location = New System.Drawing.Point(376, 283)
        Me.txt_MinHeightChordRaidieMixte.Name = "txt_MinHeightChordRaidieMixte"
        Me.txt_MinHeightChordRaidieMixte.Size = New System.Drawing.Size(55, 20)
        Me.txt_MinHeightChordRaidieMixte.TabIndex = 140
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(330, 286)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(13, 13)
        Me.Label10.TabIndex = 141
        Me.Label10.Text = "≥"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'img_SymbolH1
        '
        Me.img_SymbolH1.Location = New System.Drawing.Point(434, 238)
        Me.img_SymbolH1.Name = "img_SymbolH1"
        Me.img_SymbolH1.Size = New System.Drawing.Size(28, 18)
        Me.img_SymbolH1.TabIndex = 144
        Me.img_SymbolH1.TabStop = False
        '
        'img_SymbolH2
        '
        Me.img_SymbolH2.Location = New System.Drawing.Point(434, 261)
        Me.img_SymbolH2.Name = "img_SymbolH2"
        Me.img_SymbolH2.Size = New System.Drawing.Size(28, 18)
        Me.img_SymbolH2.TabIndex = 145
        Me.img_SymbolH2.TabStop = False
        '
        'img_SymbolH3
        '
        Me.img_SymbolH3.Location = New System.Drawing.Point(434, 284)
        Me.img_SymbolH3.Name = "img_SymbolH3"
        Me.img_SymbolH3.Size = New System.Drawing.Size(28, 18)
        Me.img_SymbolH3.TabIndex = 145
        Me.img_SymbolH3.TabStop = False
        '
        'img_SymbolH1B
        '
        Me.img_SymbolH1B.Location = New System.Drawing.Point(55, 238)
        Me.img_SymbolH1B.Name = "img_SymbolH1B"
        Me.img_SymbolH1B.Size = New System.Drawing.Size(28, 18)
        Me.img_SymbolH1B.TabIndex = 146
        Me.img_SymbolH1B.TabStop = False
        '
        'etq_UnstiffOp
        '
        Me.etq_UnstiffOp.Location = New System.Drawing.Point(89, 240)
        Me.etq_UnstiffOp.Name = "etq_UnstiffOp"
        Me.etq_UnstiffOp.Size = New System.Drawing.Size(204, 16)
        Me.etq_UnstiffOp.TabIndex = 147
        Me.etq_UnstiffOp.Text = "etq_UnstiffOp"
        Me.etq_UnstiffOp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'etq_StiffOpSteel
        '
        Me.etq_StiffOpSteel.Location = New System.Drawing.Point(89, 263)
        Me.etq_StiffOpSteel.Name = "etq_StiffOpSteel"
        Me.etq_StiffOpSteel.Size = New System.Drawing.Size(204, 16)
        Me.etq_StiffOpSteel.TabIndex = 149
        Me.etq_StiffOpSteel.Text = "etq_StiffOpSteel"
        Me.etq_StiffOpSteel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'img_SymbolH2B
        '
        Me.img_SymbolH2B.Location = New System.Drawing.Point(55, 261)
        Me.img_SymbolH2B.Name = "img_SymbolH2B"
        Me.img_SymbolH2B.Size = New System.Drawing.Size(28, 18)
        Me.img_SymbolH2B.TabIndex = 148
        Me.img_SymbolH2B.TabStop = False
        '
        'etq_StiffOpMixte
        '
        Me.etq_StiffOpMixte.Location = New System.Drawing.Point(89, 286)
        Me.etq_StiffOpMixte.Name = "etq_StiffOpMixte"
        Me.etq_StiffOpMixte.Size = New System.Drawing.Size(204, 16)
        Me.etq_StiffOpMixte.TabIndex = 151
        Me.etq_StiffOpMixte.Text = "etq_StiffOpMixte"
        Me.etq_StiffOpMixte.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'img_SymbolH3B
        '
        Me.img_SymbolH3B.Location = New System.Drawing.Point(55, 284)
        Me.img_SymbolH3B.Name = "img_SymbolH3B"
        Me.img_SymbolH3B.Size = New System.Drawing.Size(28, 18)
        Me.img_SymbolH3B.TabIndex = 150
        Me.img_SymbolH3B.TabStop = False
        '
        'Frm_OptionsCAL_ScopeLWO1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(980, 595)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Frm_OptionsCAL_ScopeLWO1"
        Me.Text = "Frm_OptionsCAL_ScopeLWO1"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.img_SymbolRenvoi4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_SymbolRenvoi3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_SymbolRenvoi2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_SymbolRenvoi1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_Expert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_SymbolH1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_SymbolH2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_SymbolH3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_SymbolH1B, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_SymbolH2B, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_SymbolH3B, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txt_MinHeightChord As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt_MinSpacingFlange As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents etq_UnitLargeurMontant As System.Windows.Forms.Label
    Friend WithEvents txt_DiametreSurHauteurMaxi As System.Windows.Forms.TextBox
    Friend WithEvents cmd_RetablirDefaut As System.Windows.Forms.Button
    Friend WithEvents etq_LimitsCirculaire As System.Windows.Forms.Label
    Friend WithEvents img_Expert As System.Windows.Forms.PictureBox
    Friend WithEvents etq_DiametreMax As System.Windows.Forms.Label
    Friend WithEvents etq_MinSpacingFlange As System.Windows.Forms.Label
    Friend WithEvents etq_UnitMinSpacingFlange As System.Windows.Forms.Label
    Friend WithEvents etq_MinSpacingConges As System.Windows.Forms.Label
    Friend WithEvents etq_UnitMinSpacingConges As System.Windows.Forms.Label
    Friend WithEvents txt_MinSpacingConges As System.Windows.Forms.TextBox
    Friend WithEvents etq_HauteurMax As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txt_HauteurMax As System.Windows.Forms.TextBox
    Friend WithEvents etq_LimitsRectangular As System.Windows.Forms.Label
    Friend WithEvents etq_MaxLengthSteel As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txt_MaxLengthSteel As System.Windows.Forms.TextBox
    Friend WithEvents etq_MaxLengthComp As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txt_MaxLengthComp As System.Windows.Forms.TextBox
    Friend WithEvents etq_MinHeightChord As System.Windows.Forms.Label
    Friend WithEvents etq_LimitsPosts As System.Windows.Forms.Label
    Friend WithEvents etq_WidthOfEndPosts As System.Windows.Forms.Label
    Friend WithEvents etq_UnitWidthOfEndPosts As System.Windows.Forms.Label
    Friend WithEvents txt_WidthOfEndPosts As System.Windows.Forms.TextBox
    Friend WithEvents etq_WidthOfPosts As System.Windows.Forms.Label
    Friend WithEvents etq_UnitWidthOfPosts As System.Windows.Forms.Label
    Friend WithEvents txt_WidthOfPosts As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chk_ApplySpacings As System.Windows.Forms.CheckBox
    Friend WithEvents img_SymbolRenvoi1 As System.Windows.Forms.PictureBox
    Friend WithEvents etq_MaxLenghtToHeightRatio As System.Windows.Forms.Label
    Friend WithEvents img_SymbolRenvoi2 As System.Windows.Forms.PictureBox
    Friend WithEvents txt_MaxLengthSteelRaidie As System.Windows.Forms.TextBox
    Friend WithEvents etq_CompositeB As System.Windows.Forms.Label
    Friend WithEvents etq_SteelB As System.Windows.Forms.Label
    Friend WithEvents txt_MaxLengthCompRaidie As System.Windows.Forms.TextBox
    Friend WithEvents img_SymbolRenvoi3 As System.Windows.Forms.PictureBox
    Friend WithEvents etq_UnstiffenedOp As System.Windows.Forms.Label
    Friend WithEvents etq_StiffenedOp As System.Windows.Forms.Label
    Friend WithEvents img_SymbolRenvoi4 As System.Windows.Forms.PictureBox
    Friend WithEvents img_SymbolH3 As System.Windows.Forms.PictureBox
    Friend WithEvents img_SymbolH2 As System.Windows.Forms.PictureBox
    Friend WithEvents img_SymbolH1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txt_MinHeightChordRaidieMixte As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txt_MinHeightChordRaidieAcier As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents etq_StiffOpMixte As System.Windows.Forms.Label
    Friend WithEvents img_SymbolH3B As System.Windows.Forms.PictureBox
    Friend WithEvents etq_StiffOpSteel As System.Windows.Forms.Label
    Friend WithEvents img_SymbolH2B As System.Windows.Forms.PictureBox
    Friend WithEvents etq_UnstiffOp As System.Windows.Forms.Label
    Friend WithEvents img_SymbolH1B As System.Windows.Forms.PictureBox
End Class
