<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_OptionsCAL_ScopeLWO2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_OptionsCAL_ScopeLWO2))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txt_WEndOuvRHauteur = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.etq_OuverturesR = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txt_WEndOuvRLongueur = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.etq_OuverturesC = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txt_WEndOuvC = New System.Windows.Forms.TextBox()
        Me.etq_DimensionMontantExtremites = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txt_SpacingRC_A = New System.Windows.Forms.TextBox()
        Me.etq_SpacingRC = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txt_SpacingRC_H = New System.Windows.Forms.TextBox()
        Me.etq_SpacingRectCirc = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.etq_SpacingCloselyR = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txt_SpacingCloselyR = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txt_SpacingIsolatedR_A = New System.Windows.Forms.TextBox()
        Me.etq_SpacingIsolatedR = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txt_SpacingIsolatedR_H = New System.Windows.Forms.TextBox()
        Me.etq_SpacingRectangular = New System.Windows.Forms.Label()
        Me.etq_SpacingCloselyCMixte = New System.Windows.Forms.Label()
        Me.txt_SpacingCloselyCMixte = New System.Windows.Forms.TextBox()
        Me.etq_SpacingCloselyCSteel = New System.Windows.Forms.Label()
        Me.etq_SpacingIsolatedC = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt_SpacingCloselyCSteel = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.etq_Label = New System.Windows.Forms.Label()
        Me.txt_SpacingIsolatedC = New System.Windows.Forms.TextBox()
        Me.cmd_RetablirDefaut = New System.Windows.Forms.Button()
        Me.etq_SpacingCirculaire = New System.Windows.Forms.Label()
        Me.img_Expert = New System.Windows.Forms.PictureBox()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.img_Expert, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.Panel1.Location = New System.Drawing.Point(121, 27)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(752, 491)
        Me.Panel1.TabIndex = 9
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label31)
        Me.Panel2.Controls.Add(Me.Label32)
        Me.Panel2.Controls.Add(Me.Label33)
        Me.Panel2.Controls.Add(Me.txt_WEndOuvRHauteur)
        Me.Panel2.Controls.Add(Me.Label25)
        Me.Panel2.Controls.Add(Me.etq_OuverturesR)
        Me.Panel2.Controls.Add(Me.Label29)
        Me.Panel2.Controls.Add(Me.Label30)
        Me.Panel2.Controls.Add(Me.txt_WEndOuvRLongueur)
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Controls.Add(Me.etq_OuverturesC)
        Me.Panel2.Controls.Add(Me.Label26)
        Me.Panel2.Controls.Add(Me.Label27)
        Me.Panel2.Controls.Add(Me.txt_WEndOuvC)
        Me.Panel2.Controls.Add(Me.etq_DimensionMontantExtremites)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Controls.Add(Me.txt_SpacingRC_A)
        Me.Panel2.Controls.Add(Me.etq_SpacingRC)
        Me.Panel2.Controls.Add(Me.Label21)
        Me.Panel2.Controls.Add(Me.Label24)
        Me.Panel2.Controls.Add(Me.txt_SpacingRC_H)
        Me.Panel2.Controls.Add(Me.etq_SpacingRectCirc)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.etq_SpacingCloselyR)
        Me.Panel2.Controls.Add(Me.Label22)
        Me.Panel2.Controls.Add(Me.Label23)
        Me.Panel2.Controls.Add(Me.txt_SpacingCloselyR)
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Controls.Add(Me.txt_SpacingIsolatedR_A)
        Me.Panel2.Controls.Add(Me.etq_SpacingIsolatedR)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.txt_SpacingIsolatedR_H)
        Me.Panel2.Controls.Add(Me.etq_SpacingRectangular)
        Me.Panel2.Controls.Add(Me.etq_SpacingCloselyCMixte)
        Me.Panel2.Controls.Add(Me.txt_SpacingCloselyCMixte)
        Me.Panel2.Controls.Add(Me.etq_SpacingCloselyCSteel)
        Me.Panel2.Controls.Add(Me.etq_SpacingIsolatedC)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.txt_SpacingCloselyCSteel)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.etq_Label)
        Me.Panel2.Controls.Add(Me.txt_SpacingIsolatedC)
        Me.Panel2.Controls.Add(Me.cmd_RetablirDefaut)
        Me.Panel2.Controls.Add(Me.etq_SpacingCirculaire)
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(585, 464)
        Me.Panel2.TabIndex = 31
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(336, 363)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(15, 13)
        Me.Label31.TabIndex = 150
        Me.Label31.Text = "w"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(357, 364)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(13, 13)
        Me.Label32.TabIndex = 149
        Me.Label32.Text = "≤"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(437, 360)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(43, 20)
        Me.Label33.TabIndex = 148
        Me.Label33.Text = "x h"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_WEndOuvRHauteur
        '
        Me.txt_WEndOuvRHauteur.Location = New System.Drawing.Point(376, 360)
        Me.txt_WEndOuvRHauteur.Name = "txt_WEndOuvRHauteur"
        Me.txt_WEndOuvRHauteur.Size = New System.Drawing.Size(55, 20)
        Me.txt_WEndOuvRHauteur.TabIndex = 147
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(336, 337)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(15, 13)
        Me.Label25.TabIndex = 146
        Me.Label25.Text = "w"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'etq_OuverturesR
        '
        Me.etq_OuverturesR.AutoSize = True
        Me.etq_OuverturesR.Location = New System.Drawing.Point(33, 338)
        Me.etq_OuverturesR.Name = "etq_OuverturesR"
        Me.etq_OuverturesR.Size = New System.Drawing.Size(88, 13)
        Me.etq_OuverturesR.TabIndex = 145
        Me.etq_OuverturesR.Text = "etq_OuverturesR"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(357, 338)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(13, 13)
        Me.Label29.TabIndex = 144
        Me.Label29.Text = "≤"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(437, 334)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(43, 20)
        Me.Label30.TabIndex = 143
        Me.Label30.Text = "x a"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_WEndOuvRLongueur
        '
        Me.txt_WEndOuvRLongueur.Location = New System.Drawing.Point(376, 334)
        Me.txt_WEndOuvRLongueur.Name = "txt_WEndOuvRLongueur"
        Me.txt_WEndOuvRLongueur.Size = New System.Drawing.Size(55, 20)
        Me.txt_WEndOuvRLongueur.TabIndex = 142
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(336, 311)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(15, 13)
        Me.Label19.TabIndex = 141
        Me.Label19.Text = "w"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'etq_OuverturesC
        '
        Me.etq_OuverturesC.AutoSize = True
        Me.etq_OuverturesC.Location = New System.Drawing.Point(33, 312)
        Me.etq_OuverturesC.Name = "etq_OuverturesC"
        Me.etq_OuverturesC.Size = New System.Drawing.Size(87, 13)
        Me.etq_OuverturesC.TabIndex = 140
        Me.etq_OuverturesC.Text = "etq_OuverturesC"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(357, 312)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(13, 13)
        Me.Label26.TabIndex = 139
        Me.Label26.Text = "≤"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(437, 308)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(43, 20)
        Me.Label27.TabIndex = 138
        Me.Label27.Text = "x a0"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_WEndOuvC
        '
        Me.txt_WEndOuvC.Location = New System.Drawing.Point(376, 308)
        Me.txt_WEndOuvC.Name = "txt_WEndOuvC"
        Me.txt_WEndOuvC.Size = New System.Drawing.Size(55, 20)
        Me.txt_WEndOuvC.TabIndex = 137
        '
        'etq_DimensionMontantExtremites
        '
        Me.etq_DimensionMontantExtremites.AutoSize = True
        Me.etq_DimensionMontantExtremites.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.etq_DimensionMontantExtremites.ForeColor = System.Drawing.Color.DarkRed
        Me.etq_DimensionMontantExtremites.Location = New System.Drawing.Point(3, 289)
        Me.etq_DimensionMontantExtremites.Name = "etq_DimensionMontantExtremites"
        Me.etq_DimensionMontantExtremites.Size = New System.Drawing.Size(164, 13)
        Me.etq_DimensionMontantExtremites.TabIndex = 136
        Me.etq_DimensionMontantExtremites.Text = "etq_DimensionMontantExtremites"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(437, 262)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(63, 20)
        Me.Label12.TabIndex = 135
        Me.Label12.Text = "x(a01+a02)"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(336, 266)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(15, 13)
        Me.Label15.TabIndex = 134
        Me.Label15.Text = "w"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(336, 239)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(15, 13)
        Me.Label17.TabIndex = 133
        Me.Label17.Text = "w"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(357, 266)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(13, 13)
        Me.Label18.TabIndex = 132
        Me.Label18.Text = "≤"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_SpacingRC_A
        '
        Me.txt_SpacingRC_A.Location = New System.Drawing.Point(376, 262)
        Me.txt_SpacingRC_A.Name = "txt_SpacingRC_A"
        Me.txt_SpacingRC_A.Size = New System.Drawing.Size(55, 20)
        Me.txt_SpacingRC_A.TabIndex = 131
        '
        'etq_SpacingRC
        '
        Me.etq_SpacingRC.AutoSize = True
        Me.etq_SpacingRC.Location = New System.Drawing.Point(33, 240)
        Me.etq_SpacingRC.Name = "etq_SpacingRC"
        Me.etq_SpacingRC.Size = New System.Drawing.Size(82, 13)
        Me.etq_SpacingRC.TabIndex = 130
        Me.etq_SpacingRC.Text = "etq_SpacingRC"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(357, 240)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(13, 13)
        Me.Label21.TabIndex = 129
        Me.Label21.Text = "≤"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(437, 236)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(43, 20)
        Me.Label24.TabIndex = 128
        Me.Label24.Text = "x heq"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_SpacingRC_H
        '
        Me.txt_SpacingRC_H.Location = New System.Drawing.Point(376, 236)
        Me.txt_SpacingRC_H.Name = "txt_SpacingRC_H"
        Me.txt_SpacingRC_H.Size = New System.Drawing.Size(55, 20)
        Me.txt_SpacingRC_H.TabIndex = 127
        '
        'etq_SpacingRectCirc
        '
        Me.etq_SpacingRectCirc.AutoSize = True
        Me.etq_SpacingRectCirc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.etq_SpacingRectCirc.ForeColor = System.Drawing.Color.DarkRed
        Me.etq_SpacingRectCirc.Location = New System.Drawing.Point(3, 217)
        Me.etq_SpacingRectCirc.Name = "etq_SpacingRectCirc"
        Me.etq_SpacingRectCirc.Size = New System.Drawing.Size(108, 13)
        Me.etq_SpacingRectCirc.TabIndex = 126
        Me.etq_SpacingRectCirc.Text = "etq_SpacingRectCirc"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(336, 185)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(15, 13)
        Me.Label2.TabIndex = 125
        Me.Label2.Text = "w"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(437, 155)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(63, 20)
        Me.Label13.TabIndex = 124
        Me.Label13.Text = "x(a01+a02)"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(336, 159)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(15, 13)
        Me.Label11.TabIndex = 123
        Me.Label11.Text = "w"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(336, 132)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(15, 13)
        Me.Label10.TabIndex = 122
        Me.Label10.Text = "w"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(437, 80)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(100, 20)
        Me.Label9.TabIndex = 121
        Me.Label9.Text = "x a0"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(437, 54)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 20)
        Me.Label8.TabIndex = 120
        Me.Label8.Text = "x a0"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(357, 83)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(13, 13)
        Me.Label6.TabIndex = 119
        Me.Label6.Text = "≤"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(336, 83)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(15, 13)
        Me.Label7.TabIndex = 118
        Me.Label7.Text = "w"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(357, 58)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(13, 13)
        Me.Label3.TabIndex = 117
        Me.Label3.Text = "≤"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(336, 58)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(15, 13)
        Me.Label5.TabIndex = 116
        Me.Label5.Text = "w"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'etq_SpacingCloselyR
        '
        Me.etq_SpacingCloselyR.AutoSize = True
        Me.etq_SpacingCloselyR.Location = New System.Drawing.Point(33, 185)
        Me.etq_SpacingCloselyR.Name = "etq_SpacingCloselyR"
        Me.etq_SpacingCloselyR.Size = New System.Drawing.Size(108, 13)
        Me.etq_SpacingCloselyR.TabIndex = 114
        Me.etq_SpacingCloselyR.Text = "etq_SpacingCloselyR"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(357, 185)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(13, 13)
        Me.Label22.TabIndex = 113
        Me.Label22.Text = "≤"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(438, 185)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(21, 13)
        Me.Label23.TabIndex = 112
        Me.Label23.Text = "x h"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_SpacingCloselyR
        '
        Me.txt_SpacingCloselyR.Location = New System.Drawing.Point(376, 181)
        Me.txt_SpacingCloselyR.Name = "txt_SpacingCloselyR"
        Me.txt_SpacingCloselyR.Size = New System.Drawing.Size(55, 20)
        Me.txt_SpacingCloselyR.TabIndex = 111
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(357, 159)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(13, 13)
        Me.Label20.TabIndex = 109
        Me.Label20.Text = "≤"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_SpacingIsolatedR_A
        '
        Me.txt_SpacingIsolatedR_A.Location = New System.Drawing.Point(376, 155)
        Me.txt_SpacingIsolatedR_A.Name = "txt_SpacingIsolatedR_A"
        Me.txt_SpacingIsolatedR_A.Size = New System.Drawing.Size(55, 20)
        Me.txt_SpacingIsolatedR_A.TabIndex = 106
        '
        'etq_SpacingIsolatedR
        '
        Me.etq_SpacingIsolatedR.AutoSize = True
        Me.etq_SpacingIsolatedR.Location = New System.Drawing.Point(33, 133)
        Me.etq_SpacingIsolatedR.Name = "etq_SpacingIsolatedR"
        Me.etq_SpacingIsolatedR.Size = New System.Drawing.Size(112, 13)
        Me.etq_SpacingIsolatedR.TabIndex = 105
        Me.etq_SpacingIsolatedR.Text = "etq_SpacingIsolatedR"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(357, 133)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(13, 13)
        Me.Label14.TabIndex = 104
        Me.Label14.Text = "≤"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(437, 129)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(43, 20)
        Me.Label16.TabIndex = 102
        Me.Label16.Text = "x heq"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_SpacingIsolatedR_H
        '
        Me.txt_SpacingIsolatedR_H.Location = New System.Drawing.Point(376, 129)
        Me.txt_SpacingIsolatedR_H.Name = "txt_SpacingIsolatedR_H"
        Me.txt_SpacingIsolatedR_H.Size = New System.Drawing.Size(55, 20)
        Me.txt_SpacingIsolatedR_H.TabIndex = 101
        '
        'etq_SpacingRectangular
        '
        Me.etq_SpacingRectangular.AutoSize = True
        Me.etq_SpacingRectangular.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.etq_SpacingRectangular.ForeColor = System.Drawing.Color.DarkRed
        Me.etq_SpacingRectangular.Location = New System.Drawing.Point(3, 110)
        Me.etq_SpacingRectangular.Name = "etq_SpacingRectangular"
        Me.etq_SpacingRectangular.Size = New System.Drawing.Size(125, 13)
        Me.etq_SpacingRectangular.TabIndex = 100
        Me.etq_SpacingRectangular.Text = "etq_SpacingRectangular"
        '
        'etq_SpacingCloselyCMixte
        '
        Me.etq_SpacingCloselyCMixte.AutoSize = True
        Me.etq_SpacingCloselyCMixte.Location = New System.Drawing.Point(33, 83)
        Me.etq_SpacingCloselyCMixte.Name = "etq_SpacingCloselyCMixte"
        Me.etq_SpacingCloselyCMixte.Size = New System.Drawing.Size(132, 13)
        Me.etq_SpacingCloselyCMixte.TabIndex = 99
        Me.etq_SpacingCloselyCMixte.Text = "etq_SpacingCloselyCMixte"
        '
        'txt_SpacingCloselyCMixte
        '
        Me.txt_SpacingCloselyCMixte.Location = New System.Drawing.Point(376, 80)
        Me.txt_SpacingCloselyCMixte.Name = "txt_SpacingCloselyCMixte"
        Me.txt_SpacingCloselyCMixte.Size = New System.Drawing.Size(55, 20)
        Me.txt_SpacingCloselyCMixte.TabIndex = 97
        '
        'etq_SpacingCloselyCSteel
        '
        Me.etq_SpacingCloselyCSteel.AutoSize = True
        Me.etq_SpacingCloselyCSteel.Location = New System.Drawing.Point(33, 58)
        Me.etq_SpacingCloselyCSteel.Name = "etq_SpacingCloselyCSteel"
        Me.etq_SpacingCloselyCSteel.Size = New System.Drawing.Size(131, 13)
        Me.etq_SpacingCloselyCSteel.TabIndex = 96
        Me.etq_SpacingCloselyCSteel.Text = "etq_SpacingCloselyCSteel"
        '
        'etq_SpacingIsolatedC
        '
        Me.etq_SpacingIsolatedC.AutoSize = True
        Me.etq_SpacingIsolatedC.Location = New System.Drawing.Point(33, 32)
        Me.etq_SpacingIsolatedC.Name = "etq_SpacingIsolatedC"
        Me.etq_SpacingIsolatedC.Size = New System.Drawing.Size(111, 13)
        Me.etq_SpacingIsolatedC.TabIndex = 94
        Me.etq_SpacingIsolatedC.Text = "etq_SpacingIsolatedC"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(357, 31)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(13, 13)
        Me.Label4.TabIndex = 82
        Me.Label4.Text = "≤"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_SpacingCloselyCSteel
        '
        Me.txt_SpacingCloselyCSteel.Location = New System.Drawing.Point(376, 54)
        Me.txt_SpacingCloselyCSteel.Name = "txt_SpacingCloselyCSteel"
        Me.txt_SpacingCloselyCSteel.Size = New System.Drawing.Size(55, 20)
        Me.txt_SpacingCloselyCSteel.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(336, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(15, 13)
        Me.Label1.TabIndex = 79
        Me.Label1.Text = "w"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'etq_Label
        '
        Me.etq_Label.Location = New System.Drawing.Point(437, 28)
        Me.etq_Label.Name = "etq_Label"
        Me.etq_Label.Size = New System.Drawing.Size(100, 20)
        Me.etq_Label.TabIndex = 77
        Me.etq_Label.Text = "x h0,eq"
        Me.etq_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_SpacingIsolatedC
        '
        Me.txt_SpacingIsolatedC.Location = New System.Drawing.Point(376, 28)
        Me.txt_SpacingIsolatedC.Name = "txt_SpacingIsolatedC"
        Me.txt_SpacingIsolatedC.Size = New System.Drawing.Size(55, 20)
        Me.txt_SpacingIsolatedC.TabIndex = 2
        '
        'cmd_RetablirDefaut
        '
        Me.cmd_RetablirDefaut.Location = New System.Drawing.Point(19, 421)
        Me.cmd_RetablirDefaut.Name = "cmd_RetablirDefaut"
        Me.cmd_RetablirDefaut.Size = New System.Drawing.Size(458, 24)
        Me.cmd_RetablirDefaut.TabIndex = 13
        Me.cmd_RetablirDefaut.Text = "cmd_RetablirDefaut"
        Me.cmd_RetablirDefaut.UseVisualStyleBackColor = True
        '
        'etq_SpacingCirculaire
        '
        Me.etq_SpacingCirculaire.AutoSize = True
        Me.etq_SpacingCirculaire.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.etq_SpacingCirculaire.ForeColor = System.Drawing.Color.DarkRed
        Me.etq_SpacingCirculaire.Location = New System.Drawing.Point(3, 10)
        Me.etq_SpacingCirculaire.Name = "etq_SpacingCirculaire"
        Me.etq_SpacingCirculaire.Size = New System.Drawing.Size(110, 13)
        Me.etq_SpacingCirculaire.TabIndex = 2
        Me.etq_SpacingCirculaire.Text = "etq_SpacingCirculaire"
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
        'Frm_OptionsCAL_ScopeLWO2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(995, 544)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Frm_OptionsCAL_ScopeLWO2"
        Me.Text = "Frm_OptionsCAL_ScopeLWO2"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.img_Expert, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents etq_SpacingCloselyR As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txt_SpacingCloselyR As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txt_SpacingIsolatedR_A As System.Windows.Forms.TextBox
    Friend WithEvents etq_SpacingIsolatedR As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txt_SpacingIsolatedR_H As System.Windows.Forms.TextBox
    Friend WithEvents etq_SpacingRectangular As System.Windows.Forms.Label
    Friend WithEvents etq_SpacingCloselyCMixte As System.Windows.Forms.Label
    Friend WithEvents txt_SpacingCloselyCMixte As System.Windows.Forms.TextBox
    Friend WithEvents etq_SpacingCloselyCSteel As System.Windows.Forms.Label
    Friend WithEvents etq_SpacingIsolatedC As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt_SpacingCloselyCSteel As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents etq_Label As System.Windows.Forms.Label
    Friend WithEvents txt_SpacingIsolatedC As System.Windows.Forms.TextBox
    Friend WithEvents cmd_RetablirDefaut As System.Windows.Forms.Button
    Friend WithEvents etq_SpacingCirculaire As System.Windows.Forms.Label
    Friend WithEvents img_Expert As System.Windows.Forms.PictureBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents etq_SpacingRectCirc As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txt_SpacingRC_A As System.Windows.Forms.TextBox
    Friend WithEvents etq_SpacingRC As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txt_SpacingRC_H As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents etq_OuverturesC As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txt_WEndOuvC As System.Windows.Forms.TextBox
    Friend WithEvents etq_DimensionMontantExtremites As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txt_WEndOuvRHauteur As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents etq_OuverturesR As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txt_WEndOuvRLongueur As System.Windows.Forms.TextBox
End Class
