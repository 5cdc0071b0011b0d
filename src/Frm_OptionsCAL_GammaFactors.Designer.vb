<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_OptionsCAL_GammaFactors
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_OptionsCAL_GammaFactors))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.img_Sep_2 = New System.Windows.Forms.PictureBox
        Me.img_Sep_1 = New System.Windows.Forms.PictureBox
        Me.etq_Incendie = New System.Windows.Forms.Label
        Me.etq_Beton = New System.Windows.Forms.Label
        Me.etq_Steel = New System.Windows.Forms.Label
        Me.pan_GammaSlab = New System.Windows.Forms.Panel
        Me.etq_619 = New System.Windows.Forms.Label
        Me.etq_618 = New System.Windows.Forms.Label
        Me.img_GammaP = New System.Windows.Forms.PictureBox
        Me.txt_GammaP = New System.Windows.Forms.TextBox
        Me.img_GammaC = New System.Windows.Forms.PictureBox
        Me.txt_GammaC = New System.Windows.Forms.TextBox
        Me.img_GammaS = New System.Windows.Forms.PictureBox
        Me.txt_GammaV = New System.Windows.Forms.TextBox
        Me.txt_GammaS = New System.Windows.Forms.TextBox
        Me.img_GammaV2 = New System.Windows.Forms.PictureBox
        Me.img_GammaV = New System.Windows.Forms.PictureBox
        Me.txt_GammaV2 = New System.Windows.Forms.TextBox
        Me.pan_GammaFire = New System.Windows.Forms.Panel
        Me.img_GammaMFeu = New System.Windows.Forms.PictureBox
        Me.txt_GammaMFeu = New System.Windows.Forms.TextBox
        Me.img_GammaVFeu = New System.Windows.Forms.PictureBox
        Me.txt_GammaCFeu = New System.Windows.Forms.TextBox
        Me.txt_GammaVFeu = New System.Windows.Forms.TextBox
        Me.img_GammaCFeu = New System.Windows.Forms.PictureBox
        Me.pan_DoubleGammaV = New System.Windows.Forms.Panel
        Me.img_Warning = New System.Windows.Forms.PictureBox
        Me.chk_DoubleGammaV = New System.Windows.Forms.CheckBox
        Me.pan_GammaSteel = New System.Windows.Forms.Panel
        Me.txt_GammaM0 = New System.Windows.Forms.TextBox
        Me.txt_GammaM1 = New System.Windows.Forms.TextBox
        Me.txt_GammaM2 = New System.Windows.Forms.TextBox
        Me.img_GammaM0 = New System.Windows.Forms.PictureBox
        Me.img_GammaM1 = New System.Windows.Forms.PictureBox
        Me.img_GammaM2 = New System.Windows.Forms.PictureBox
        Me.etq_GammaM = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.pan_Apply = New System.Windows.Forms.Panel
        Me.etq_Pour = New System.Windows.Forms.Label
        Me.etq_ApplyTable = New System.Windows.Forms.Label
        Me.cmb_Category = New System.Windows.Forms.ComboBox
        Me.btn_Apply = New System.Windows.Forms.Button
        Me.pan_Table = New System.Windows.Forms.Panel
        Me.txt_Q1Psi0 = New System.Windows.Forms.TextBox
        Me.img_Psi0 = New System.Windows.Forms.PictureBox
        Me.txt_Q1Psi2 = New System.Windows.Forms.TextBox
        Me.txt_Q1Psi1 = New System.Windows.Forms.TextBox
        Me.img_Psi2 = New System.Windows.Forms.PictureBox
        Me.img_Psi1 = New System.Windows.Forms.PictureBox
        Me.etq_QWarning = New System.Windows.Forms.Label
        Me.etq_PsiAccompagnement = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.txt_GammaQ = New System.Windows.Forms.TextBox
        Me.txt_GammaGInf = New System.Windows.Forms.TextBox
        Me.txt_GammaGSup = New System.Windows.Forms.TextBox
        Me.img_GammaQ = New System.Windows.Forms.PictureBox
        Me.img_GammaGInf = New System.Windows.Forms.PictureBox
        Me.img_GammaGSup = New System.Windows.Forms.PictureBox
        Me.etq_Loads = New System.Windows.Forms.Label
        Me.Err_GammaGInf = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_GammaGSup = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_GammaQ = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_GammaM0 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_GammaM1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_GammaM2 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_GammaMFeu = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_GammaC = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_GammaV = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_GammaCFeu = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_GammaVFeu = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_GammaV2 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_GammaS = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_GammaP = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_Q1Psi0 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_Q1Psi1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_Q1Psi2 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.pan_Warning = New System.Windows.Forms.Panel
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.etq_WarningMain = New System.Windows.Forms.Label
        Me.etq_Warning = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.img_Sep_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_Sep_1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pan_GammaSlab.SuspendLayout()
        CType(Me.img_GammaP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_GammaC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_GammaS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_GammaV2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_GammaV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pan_GammaFire.SuspendLayout()
        CType(Me.img_GammaMFeu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_GammaVFeu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_GammaCFeu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pan_DoubleGammaV.SuspendLayout()
        CType(Me.img_Warning, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pan_GammaSteel.SuspendLayout()
        CType(Me.img_GammaM0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_GammaM1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_GammaM2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.pan_Apply.SuspendLayout()
        Me.pan_Table.SuspendLayout()
        CType(Me.img_Psi0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_Psi2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_Psi1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.img_GammaQ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_GammaGInf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_GammaGSup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_GammaGInf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_GammaGSup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_GammaQ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_GammaM0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_GammaM1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_GammaM2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_GammaMFeu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_GammaC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_GammaV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_GammaCFeu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_GammaVFeu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_GammaV2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_GammaS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_GammaP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_Q1Psi0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_Q1Psi1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_Q1Psi2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pan_Warning.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.SystemColors.Window
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.pan_Warning)
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Location = New System.Drawing.Point(230, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(547, 491)
        Me.Panel1.TabIndex = 7
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.img_Sep_2)
        Me.Panel4.Controls.Add(Me.img_Sep_1)
        Me.Panel4.Controls.Add(Me.etq_Incendie)
        Me.Panel4.Controls.Add(Me.etq_Beton)
        Me.Panel4.Controls.Add(Me.etq_Steel)
        Me.Panel4.Controls.Add(Me.pan_GammaSlab)
        Me.Panel4.Controls.Add(Me.pan_GammaFire)
        Me.Panel4.Controls.Add(Me.pan_DoubleGammaV)
        Me.Panel4.Controls.Add(Me.pan_GammaSteel)
        Me.Panel4.Controls.Add(Me.etq_GammaM)
        Me.Panel4.Location = New System.Drawing.Point(10, 231)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(532, 222)
        Me.Panel4.TabIndex = 33
        '
        'img_Sep_2
        '
        Me.img_Sep_2.Location = New System.Drawing.Point(335, 45)
        Me.img_Sep_2.Name = "img_Sep_2"
        Me.img_Sep_2.Size = New System.Drawing.Size(12, 168)
        Me.img_Sep_2.TabIndex = 48
        Me.img_Sep_2.TabStop = False
        '
        'img_Sep_1
        '
        Me.img_Sep_1.Location = New System.Drawing.Point(148, 45)
        Me.img_Sep_1.Name = "img_Sep_1"
        Me.img_Sep_1.Size = New System.Drawing.Size(12, 168)
        Me.img_Sep_1.TabIndex = 47
        Me.img_Sep_1.TabStop = False
        '
        'etq_Incendie
        '
        Me.etq_Incendie.Location = New System.Drawing.Point(352, 22)
        Me.etq_Incendie.Name = "etq_Incendie"
        Me.etq_Incendie.Size = New System.Drawing.Size(141, 20)
        Me.etq_Incendie.TabIndex = 46
        Me.etq_Incendie.Text = "etq_Incendie"
        Me.etq_Incendie.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'etq_Beton
        '
        Me.etq_Beton.Location = New System.Drawing.Point(166, 22)
        Me.etq_Beton.Name = "etq_Beton"
        Me.etq_Beton.Size = New System.Drawing.Size(162, 20)
        Me.etq_Beton.TabIndex = 45
        Me.etq_Beton.Text = "etq_Beton"
        Me.etq_Beton.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'etq_Steel
        '
        Me.etq_Steel.Location = New System.Drawing.Point(9, 22)
        Me.etq_Steel.Name = "etq_Steel"
        Me.etq_Steel.Size = New System.Drawing.Size(133, 20)
        Me.etq_Steel.TabIndex = 44
        Me.etq_Steel.Text = "etq_Steel"
        Me.etq_Steel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pan_GammaSlab
        '
        Me.pan_GammaSlab.Controls.Add(Me.etq_619)
        Me.pan_GammaSlab.Controls.Add(Me.etq_618)
        Me.pan_GammaSlab.Controls.Add(Me.img_GammaP)
        Me.pan_GammaSlab.Controls.Add(Me.txt_GammaP)
        Me.pan_GammaSlab.Controls.Add(Me.img_GammaC)
        Me.pan_GammaSlab.Controls.Add(Me.txt_GammaC)
        Me.pan_GammaSlab.Controls.Add(Me.img_GammaS)
        Me.pan_GammaSlab.Controls.Add(Me.txt_GammaV)
        Me.pan_GammaSlab.Controls.Add(Me.txt_GammaS)
        Me.pan_GammaSlab.Controls.Add(Me.img_GammaV2)
        Me.pan_GammaSlab.Controls.Add(Me.img_GammaV)
        Me.pan_GammaSlab.Controls.Add(Me.txt_GammaV2)
        Me.pan_GammaSlab.Location = New System.Drawing.Point(179, 42)
        Me.pan_GammaSlab.Name = "pan_GammaSlab"
        Me.pan_GammaSlab.Size = New System.Drawing.Size(148, 110)
        Me.pan_GammaSlab.TabIndex = 43
        '
        'etq_619
        '
        Me.etq_619.AutoSize = True
        Me.etq_619.Location = New System.Drawing.Point(106, 48)
        Me.etq_619.Name = "etq_619"
        Me.etq_619.Size = New System.Drawing.Size(34, 13)
        Me.etq_619.TabIndex = 43
        Me.etq_619.Text = "(6.19)"
        '
        'etq_618
        '
        Me.etq_618.AutoSize = True
        Me.etq_618.Location = New System.Drawing.Point(106, 27)
        Me.etq_618.Name = "etq_618"
        Me.etq_618.Size = New System.Drawing.Size(34, 13)
        Me.etq_618.TabIndex = 42
        Me.etq_618.Text = "(6.18)"
        '
        'img_GammaP
        '
        Me.img_GammaP.Location = New System.Drawing.Point(3, 87)
        Me.img_GammaP.Name = "img_GammaP"
        Me.img_GammaP.Size = New System.Drawing.Size(45, 20)
        Me.img_GammaP.TabIndex = 41
        Me.img_GammaP.TabStop = False
        '
        'txt_GammaP
        '
        Me.txt_GammaP.Location = New System.Drawing.Point(48, 87)
        Me.txt_GammaP.Name = "txt_GammaP"
        Me.txt_GammaP.Size = New System.Drawing.Size(56, 20)
        Me.txt_GammaP.TabIndex = 14
        '
        'img_GammaC
        '
        Me.img_GammaC.Location = New System.Drawing.Point(3, 3)
        Me.img_GammaC.Name = "img_GammaC"
        Me.img_GammaC.Size = New System.Drawing.Size(45, 20)
        Me.img_GammaC.TabIndex = 20
        Me.img_GammaC.TabStop = False
        '
        'txt_GammaC
        '
        Me.txt_GammaC.Location = New System.Drawing.Point(48, 3)
        Me.txt_GammaC.Name = "txt_GammaC"
        Me.txt_GammaC.Size = New System.Drawing.Size(56, 20)
        Me.txt_GammaC.TabIndex = 10
        '
        'img_GammaS
        '
        Me.img_GammaS.Location = New System.Drawing.Point(3, 66)
        Me.img_GammaS.Name = "img_GammaS"
        Me.img_GammaS.Size = New System.Drawing.Size(45, 20)
        Me.img_GammaS.TabIndex = 38
        Me.img_GammaS.TabStop = False
        '
        'txt_GammaV
        '
        Me.txt_GammaV.Location = New System.Drawing.Point(48, 24)
        Me.txt_GammaV.Name = "txt_GammaV"
        Me.txt_GammaV.Size = New System.Drawing.Size(56, 20)
        Me.txt_GammaV.TabIndex = 11
        '
        'txt_GammaS
        '
        Me.txt_GammaS.Location = New System.Drawing.Point(48, 66)
        Me.txt_GammaS.Name = "txt_GammaS"
        Me.txt_GammaS.Size = New System.Drawing.Size(56, 20)
        Me.txt_GammaS.TabIndex = 13
        '
        'img_GammaV2
        '
        Me.img_GammaV2.Location = New System.Drawing.Point(3, 45)
        Me.img_GammaV2.Name = "img_GammaV2"
        Me.img_GammaV2.Size = New System.Drawing.Size(45, 20)
        Me.img_GammaV2.TabIndex = 35
        Me.img_GammaV2.TabStop = False
        '
        'img_GammaV
        '
        Me.img_GammaV.Location = New System.Drawing.Point(3, 24)
        Me.img_GammaV.Name = "img_GammaV"
        Me.img_GammaV.Size = New System.Drawing.Size(45, 20)
        Me.img_GammaV.TabIndex = 23
        Me.img_GammaV.TabStop = False
        '
        'txt_GammaV2
        '
        Me.txt_GammaV2.Location = New System.Drawing.Point(48, 45)
        Me.txt_GammaV2.Name = "txt_GammaV2"
        Me.txt_GammaV2.Size = New System.Drawing.Size(56, 20)
        Me.txt_GammaV2.TabIndex = 12
        '
        'pan_GammaFire
        '
        Me.pan_GammaFire.Controls.Add(Me.img_GammaMFeu)
        Me.pan_GammaFire.Controls.Add(Me.txt_GammaMFeu)
        Me.pan_GammaFire.Controls.Add(Me.img_GammaVFeu)
        Me.pan_GammaFire.Controls.Add(Me.txt_GammaCFeu)
        Me.pan_GammaFire.Controls.Add(Me.txt_GammaVFeu)
        Me.pan_GammaFire.Controls.Add(Me.img_GammaCFeu)
        Me.pan_GammaFire.Location = New System.Drawing.Point(373, 45)
        Me.pan_GammaFire.Name = "pan_GammaFire"
        Me.pan_GammaFire.Size = New System.Drawing.Size(127, 70)
        Me.pan_GammaFire.TabIndex = 42
        '
        'img_GammaMFeu
        '
        Me.img_GammaMFeu.Location = New System.Drawing.Point(3, 3)
        Me.img_GammaMFeu.Name = "img_GammaMFeu"
        Me.img_GammaMFeu.Size = New System.Drawing.Size(45, 20)
        Me.img_GammaMFeu.TabIndex = 26
        Me.img_GammaMFeu.TabStop = False
        '
        'txt_GammaMFeu
        '
        Me.txt_GammaMFeu.Location = New System.Drawing.Point(48, 3)
        Me.txt_GammaMFeu.Name = "txt_GammaMFeu"
        Me.txt_GammaMFeu.Size = New System.Drawing.Size(56, 20)
        Me.txt_GammaMFeu.TabIndex = 15
        '
        'img_GammaVFeu
        '
        Me.img_GammaVFeu.Location = New System.Drawing.Point(3, 45)
        Me.img_GammaVFeu.Name = "img_GammaVFeu"
        Me.img_GammaVFeu.Size = New System.Drawing.Size(45, 20)
        Me.img_GammaVFeu.TabIndex = 32
        Me.img_GammaVFeu.TabStop = False
        '
        'txt_GammaCFeu
        '
        Me.txt_GammaCFeu.Location = New System.Drawing.Point(48, 24)
        Me.txt_GammaCFeu.Name = "txt_GammaCFeu"
        Me.txt_GammaCFeu.Size = New System.Drawing.Size(56, 20)
        Me.txt_GammaCFeu.TabIndex = 16
        '
        'txt_GammaVFeu
        '
        Me.txt_GammaVFeu.Location = New System.Drawing.Point(48, 45)
        Me.txt_GammaVFeu.Name = "txt_GammaVFeu"
        Me.txt_GammaVFeu.Size = New System.Drawing.Size(56, 20)
        Me.txt_GammaVFeu.TabIndex = 17
        '
        'img_GammaCFeu
        '
        Me.img_GammaCFeu.Location = New System.Drawing.Point(3, 24)
        Me.img_GammaCFeu.Name = "img_GammaCFeu"
        Me.img_GammaCFeu.Size = New System.Drawing.Size(45, 20)
        Me.img_GammaCFeu.TabIndex = 29
        Me.img_GammaCFeu.TabStop = False
        '
        'pan_DoubleGammaV
        '
        Me.pan_DoubleGammaV.Controls.Add(Me.img_Warning)
        Me.pan_DoubleGammaV.Controls.Add(Me.chk_DoubleGammaV)
        Me.pan_DoubleGammaV.Location = New System.Drawing.Point(166, 158)
        Me.pan_DoubleGammaV.Name = "pan_DoubleGammaV"
        Me.pan_DoubleGammaV.Size = New System.Drawing.Size(168, 55)
        Me.pan_DoubleGammaV.TabIndex = 20
        '
        'img_Warning
        '
        Me.img_Warning.Image = CType(resources.GetObject("img_Warning.Image"), System.Drawing.Image)
        Me.img_Warning.Location = New System.Drawing.Point(3, 27)
        Me.img_Warning.Name = "img_Warning"
        Me.img_Warning.Size = New System.Drawing.Size(25, 26)
        Me.img_Warning.TabIndex = 23
        Me.img_Warning.TabStop = False
        '
        'chk_DoubleGammaV
        '
        Me.chk_DoubleGammaV.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chk_DoubleGammaV.Location = New System.Drawing.Point(13, 5)
        Me.chk_DoubleGammaV.Name = "chk_DoubleGammaV"
        Me.chk_DoubleGammaV.Size = New System.Drawing.Size(152, 48)
        Me.chk_DoubleGammaV.TabIndex = 16
        Me.chk_DoubleGammaV.Text = "chk_DoubleGammaV"
        Me.chk_DoubleGammaV.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chk_DoubleGammaV.UseVisualStyleBackColor = True
        '
        'pan_GammaSteel
        '
        Me.pan_GammaSteel.Controls.Add(Me.txt_GammaM0)
        Me.pan_GammaSteel.Controls.Add(Me.txt_GammaM1)
        Me.pan_GammaSteel.Controls.Add(Me.txt_GammaM2)
        Me.pan_GammaSteel.Controls.Add(Me.img_GammaM0)
        Me.pan_GammaSteel.Controls.Add(Me.img_GammaM1)
        Me.pan_GammaSteel.Controls.Add(Me.img_GammaM2)
        Me.pan_GammaSteel.Location = New System.Drawing.Point(20, 45)
        Me.pan_GammaSteel.Name = "pan_GammaSteel"
        Me.pan_GammaSteel.Size = New System.Drawing.Size(122, 70)
        Me.pan_GammaSteel.TabIndex = 40
        '
        'txt_GammaM0
        '
        Me.txt_GammaM0.Location = New System.Drawing.Point(48, 3)
        Me.txt_GammaM0.Name = "txt_GammaM0"
        Me.txt_GammaM0.Size = New System.Drawing.Size(56, 20)
        Me.txt_GammaM0.TabIndex = 7
        '
        'txt_GammaM1
        '
        Me.txt_GammaM1.Location = New System.Drawing.Point(48, 24)
        Me.txt_GammaM1.Name = "txt_GammaM1"
        Me.txt_GammaM1.Size = New System.Drawing.Size(56, 20)
        Me.txt_GammaM1.TabIndex = 8
        '
        'txt_GammaM2
        '
        Me.txt_GammaM2.Location = New System.Drawing.Point(48, 45)
        Me.txt_GammaM2.Name = "txt_GammaM2"
        Me.txt_GammaM2.Size = New System.Drawing.Size(56, 20)
        Me.txt_GammaM2.TabIndex = 9
        '
        'img_GammaM0
        '
        Me.img_GammaM0.Location = New System.Drawing.Point(3, 3)
        Me.img_GammaM0.Name = "img_GammaM0"
        Me.img_GammaM0.Size = New System.Drawing.Size(45, 20)
        Me.img_GammaM0.TabIndex = 13
        Me.img_GammaM0.TabStop = False
        '
        'img_GammaM1
        '
        Me.img_GammaM1.Location = New System.Drawing.Point(3, 24)
        Me.img_GammaM1.Name = "img_GammaM1"
        Me.img_GammaM1.Size = New System.Drawing.Size(45, 20)
        Me.img_GammaM1.TabIndex = 14
        Me.img_GammaM1.TabStop = False
        '
        'img_GammaM2
        '
        Me.img_GammaM2.Location = New System.Drawing.Point(3, 45)
        Me.img_GammaM2.Name = "img_GammaM2"
        Me.img_GammaM2.Size = New System.Drawing.Size(45, 20)
        Me.img_GammaM2.TabIndex = 17
        Me.img_GammaM2.TabStop = False
        '
        'etq_GammaM
        '
        Me.etq_GammaM.AutoSize = True
        Me.etq_GammaM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.etq_GammaM.ForeColor = System.Drawing.Color.DarkRed
        Me.etq_GammaM.Location = New System.Drawing.Point(3, 4)
        Me.etq_GammaM.Name = "etq_GammaM"
        Me.etq_GammaM.Size = New System.Drawing.Size(73, 13)
        Me.etq_GammaM.TabIndex = 4
        Me.etq_GammaM.Text = "etq_GammaM"
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.Controls.Add(Me.pan_Apply)
        Me.Panel3.Controls.Add(Me.pan_Table)
        Me.Panel3.Controls.Add(Me.etq_QWarning)
        Me.Panel3.Controls.Add(Me.etq_PsiAccompagnement)
        Me.Panel3.Location = New System.Drawing.Point(10, 97)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(532, 131)
        Me.Panel3.TabIndex = 32
        '
        'pan_Apply
        '
        Me.pan_Apply.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pan_Apply.Controls.Add(Me.etq_Pour)
        Me.pan_Apply.Controls.Add(Me.etq_ApplyTable)
        Me.pan_Apply.Controls.Add(Me.cmb_Category)
        Me.pan_Apply.Controls.Add(Me.btn_Apply)
        Me.pan_Apply.Location = New System.Drawing.Point(210, 15)
        Me.pan_Apply.Name = "pan_Apply"
        Me.pan_Apply.Size = New System.Drawing.Size(190, 102)
        Me.pan_Apply.TabIndex = 23
        '
        'etq_Pour
        '
        Me.etq_Pour.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_Pour.Location = New System.Drawing.Point(8, 52)
        Me.etq_Pour.Name = "etq_Pour"
        Me.etq_Pour.Size = New System.Drawing.Size(44, 16)
        Me.etq_Pour.TabIndex = 23
        Me.etq_Pour.Text = "etq_Pour"
        Me.etq_Pour.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_ApplyTable
        '
        Me.etq_ApplyTable.Location = New System.Drawing.Point(4, 6)
        Me.etq_ApplyTable.Name = "etq_ApplyTable"
        Me.etq_ApplyTable.Size = New System.Drawing.Size(183, 42)
        Me.etq_ApplyTable.TabIndex = 22
        Me.etq_ApplyTable.Text = "Import recommanded values of Table A1.1 in EN 1990"
        '
        'cmb_Category
        '
        Me.cmb_Category.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmb_Category.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Category.FormattingEnabled = True
        Me.cmb_Category.Location = New System.Drawing.Point(60, 49)
        Me.cmb_Category.Name = "cmb_Category"
        Me.cmb_Category.Size = New System.Drawing.Size(94, 21)
        Me.cmb_Category.TabIndex = 18
        '
        'btn_Apply
        '
        Me.btn_Apply.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Apply.Location = New System.Drawing.Point(3, 73)
        Me.btn_Apply.Name = "btn_Apply"
        Me.btn_Apply.Size = New System.Drawing.Size(182, 23)
        Me.btn_Apply.TabIndex = 19
        Me.btn_Apply.Text = "btn_Apply"
        Me.btn_Apply.UseVisualStyleBackColor = True
        '
        'pan_Table
        '
        Me.pan_Table.Controls.Add(Me.txt_Q1Psi0)
        Me.pan_Table.Controls.Add(Me.img_Psi0)
        Me.pan_Table.Controls.Add(Me.txt_Q1Psi2)
        Me.pan_Table.Controls.Add(Me.txt_Q1Psi1)
        Me.pan_Table.Controls.Add(Me.img_Psi2)
        Me.pan_Table.Controls.Add(Me.img_Psi1)
        Me.pan_Table.Location = New System.Drawing.Point(46, 55)
        Me.pan_Table.Name = "pan_Table"
        Me.pan_Table.Size = New System.Drawing.Size(129, 68)
        Me.pan_Table.TabIndex = 22
        '
        'txt_Q1Psi0
        '
        Me.txt_Q1Psi0.Location = New System.Drawing.Point(51, 2)
        Me.txt_Q1Psi0.Name = "txt_Q1Psi0"
        Me.txt_Q1Psi0.Size = New System.Drawing.Size(56, 20)
        Me.txt_Q1Psi0.TabIndex = 4
        Me.txt_Q1Psi0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'img_Psi0
        '
        Me.img_Psi0.Location = New System.Drawing.Point(7, 2)
        Me.img_Psi0.Name = "img_Psi0"
        Me.img_Psi0.Size = New System.Drawing.Size(45, 20)
        Me.img_Psi0.TabIndex = 0
        Me.img_Psi0.TabStop = False
        '
        'txt_Q1Psi2
        '
        Me.txt_Q1Psi2.Location = New System.Drawing.Point(51, 44)
        Me.txt_Q1Psi2.Name = "txt_Q1Psi2"
        Me.txt_Q1Psi2.Size = New System.Drawing.Size(56, 20)
        Me.txt_Q1Psi2.TabIndex = 6
        Me.txt_Q1Psi2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_Q1Psi1
        '
        Me.txt_Q1Psi1.Location = New System.Drawing.Point(51, 23)
        Me.txt_Q1Psi1.Name = "txt_Q1Psi1"
        Me.txt_Q1Psi1.Size = New System.Drawing.Size(56, 20)
        Me.txt_Q1Psi1.TabIndex = 5
        Me.txt_Q1Psi1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'img_Psi2
        '
        Me.img_Psi2.Location = New System.Drawing.Point(7, 44)
        Me.img_Psi2.Name = "img_Psi2"
        Me.img_Psi2.Size = New System.Drawing.Size(45, 20)
        Me.img_Psi2.TabIndex = 17
        Me.img_Psi2.TabStop = False
        '
        'img_Psi1
        '
        Me.img_Psi1.Location = New System.Drawing.Point(7, 23)
        Me.img_Psi1.Name = "img_Psi1"
        Me.img_Psi1.Size = New System.Drawing.Size(45, 20)
        Me.img_Psi1.TabIndex = 16
        Me.img_Psi1.TabStop = False
        '
        'etq_QWarning
        '
        Me.etq_QWarning.Location = New System.Drawing.Point(28, 20)
        Me.etq_QWarning.Name = "etq_QWarning"
        Me.etq_QWarning.Size = New System.Drawing.Size(176, 32)
        Me.etq_QWarning.TabIndex = 20
        Me.etq_QWarning.Text = "etq_QWarning"
        '
        'etq_PsiAccompagnement
        '
        Me.etq_PsiAccompagnement.AutoSize = True
        Me.etq_PsiAccompagnement.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.etq_PsiAccompagnement.ForeColor = System.Drawing.Color.DarkRed
        Me.etq_PsiAccompagnement.Location = New System.Drawing.Point(3, 4)
        Me.etq_PsiAccompagnement.Name = "etq_PsiAccompagnement"
        Me.etq_PsiAccompagnement.Size = New System.Drawing.Size(128, 13)
        Me.etq_PsiAccompagnement.TabIndex = 3
        Me.etq_PsiAccompagnement.Text = "etq_PsiAccompagnement"
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.Controls.Add(Me.txt_GammaQ)
        Me.Panel2.Controls.Add(Me.txt_GammaGInf)
        Me.Panel2.Controls.Add(Me.txt_GammaGSup)
        Me.Panel2.Controls.Add(Me.img_GammaQ)
        Me.Panel2.Controls.Add(Me.img_GammaGInf)
        Me.Panel2.Controls.Add(Me.img_GammaGSup)
        Me.Panel2.Controls.Add(Me.etq_Loads)
        Me.Panel2.Location = New System.Drawing.Point(10, 8)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(532, 88)
        Me.Panel2.TabIndex = 31
        '
        'txt_GammaQ
        '
        Me.txt_GammaQ.Location = New System.Drawing.Point(95, 66)
        Me.txt_GammaQ.Name = "txt_GammaQ"
        Me.txt_GammaQ.Size = New System.Drawing.Size(56, 20)
        Me.txt_GammaQ.TabIndex = 3
        '
        'txt_GammaGInf
        '
        Me.txt_GammaGInf.Location = New System.Drawing.Point(95, 45)
        Me.txt_GammaGInf.Name = "txt_GammaGInf"
        Me.txt_GammaGInf.Size = New System.Drawing.Size(56, 20)
        Me.txt_GammaGInf.TabIndex = 2
        '
        'txt_GammaGSup
        '
        Me.txt_GammaGSup.Location = New System.Drawing.Point(95, 24)
        Me.txt_GammaGSup.Name = "txt_GammaGSup"
        Me.txt_GammaGSup.Size = New System.Drawing.Size(56, 20)
        Me.txt_GammaGSup.TabIndex = 1
        '
        'img_GammaQ
        '
        Me.img_GammaQ.Location = New System.Drawing.Point(51, 66)
        Me.img_GammaQ.Name = "img_GammaQ"
        Me.img_GammaQ.Size = New System.Drawing.Size(45, 20)
        Me.img_GammaQ.TabIndex = 25
        Me.img_GammaQ.TabStop = False
        '
        'img_GammaGInf
        '
        Me.img_GammaGInf.Location = New System.Drawing.Point(51, 45)
        Me.img_GammaGInf.Name = "img_GammaGInf"
        Me.img_GammaGInf.Size = New System.Drawing.Size(45, 20)
        Me.img_GammaGInf.TabIndex = 24
        Me.img_GammaGInf.TabStop = False
        '
        'img_GammaGSup
        '
        Me.img_GammaGSup.Location = New System.Drawing.Point(51, 24)
        Me.img_GammaGSup.Name = "img_GammaGSup"
        Me.img_GammaGSup.Size = New System.Drawing.Size(45, 20)
        Me.img_GammaGSup.TabIndex = 23
        Me.img_GammaGSup.TabStop = False
        '
        'etq_Loads
        '
        Me.etq_Loads.AutoSize = True
        Me.etq_Loads.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.etq_Loads.ForeColor = System.Drawing.Color.DarkRed
        Me.etq_Loads.Location = New System.Drawing.Point(3, 4)
        Me.etq_Loads.Name = "etq_Loads"
        Me.etq_Loads.Size = New System.Drawing.Size(57, 13)
        Me.etq_Loads.TabIndex = 2
        Me.etq_Loads.Text = "etq_Loads"
        '
        'Err_GammaGInf
        '
        Me.Err_GammaGInf.ContainerControl = Me
        '
        'Err_GammaGSup
        '
        Me.Err_GammaGSup.ContainerControl = Me
        '
        'Err_GammaQ
        '
        Me.Err_GammaQ.ContainerControl = Me
        '
        'Err_GammaM0
        '
        Me.Err_GammaM0.ContainerControl = Me
        '
        'Err_GammaM1
        '
        Me.Err_GammaM1.ContainerControl = Me
        '
        'Err_GammaM2
        '
        Me.Err_GammaM2.ContainerControl = Me
        '
        'Err_GammaMFeu
        '
        Me.Err_GammaMFeu.ContainerControl = Me
        '
        'Err_GammaC
        '
        Me.Err_GammaC.ContainerControl = Me
        '
        'Err_GammaV
        '
        Me.Err_GammaV.ContainerControl = Me
        '
        'Err_GammaCFeu
        '
        Me.Err_GammaCFeu.ContainerControl = Me
        '
        'Err_GammaVFeu
        '
        Me.Err_GammaVFeu.ContainerControl = Me
        '
        'Err_GammaV2
        '
        Me.Err_GammaV2.ContainerControl = Me
        '
        'Err_GammaS
        '
        Me.Err_GammaS.ContainerControl = Me
        '
        'Err_GammaP
        '
        Me.Err_GammaP.ContainerControl = Me
        '
        'Err_Q1Psi0
        '
        Me.Err_Q1Psi0.ContainerControl = Me
        '
        'Err_Q1Psi1
        '
        Me.Err_Q1Psi1.ContainerControl = Me
        '
        'Err_Q1Psi2
        '
        Me.Err_Q1Psi2.ContainerControl = Me
        '
        'pan_Warning
        '
        Me.pan_Warning.BackColor = System.Drawing.Color.Gold
        Me.pan_Warning.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pan_Warning.Controls.Add(Me.PictureBox2)
        Me.pan_Warning.Controls.Add(Me.PictureBox1)
        Me.pan_Warning.Controls.Add(Me.etq_WarningMain)
        Me.pan_Warning.Controls.Add(Me.etq_Warning)
        Me.pan_Warning.Location = New System.Drawing.Point(324, 228)
        Me.pan_Warning.Name = "pan_Warning"
        Me.pan_Warning.Size = New System.Drawing.Size(206, 213)
        Me.pan_Warning.TabIndex = 34
        Me.pan_Warning.Visible = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.Equation_6_191
        Me.PictureBox2.Location = New System.Drawing.Point(3, 155)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(197, 52)
        Me.PictureBox2.TabIndex = 3
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Equation_6_183
        Me.PictureBox1.Location = New System.Drawing.Point(3, 98)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(197, 48)
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'etq_WarningMain
        '
        Me.etq_WarningMain.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_WarningMain.ForeColor = System.Drawing.Color.MediumBlue
        Me.etq_WarningMain.Location = New System.Drawing.Point(3, 33)
        Me.etq_WarningMain.Name = "etq_WarningMain"
        Me.etq_WarningMain.Size = New System.Drawing.Size(198, 61)
        Me.etq_WarningMain.TabIndex = 1
        Me.etq_WarningMain.Text = "etq_WarningMain"
        Me.etq_WarningMain.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'etq_Warning
        '
        Me.etq_Warning.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_Warning.ForeColor = System.Drawing.Color.Red
        Me.etq_Warning.Location = New System.Drawing.Point(2, 7)
        Me.etq_Warning.Name = "etq_Warning"
        Me.etq_Warning.Size = New System.Drawing.Size(198, 22)
        Me.etq_Warning.TabIndex = 0
        Me.etq_Warning.Text = "etq_Warning"
        Me.etq_Warning.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Frm_OptionsCAL_GammaFactors
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1006, 526)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Frm_OptionsCAL_GammaFactors"
        Me.Text = "Frm_OptionsCAL_GammaFactors"
        Me.Panel1.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.img_Sep_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_Sep_1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pan_GammaSlab.ResumeLayout(False)
        Me.pan_GammaSlab.PerformLayout()
        CType(Me.img_GammaP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_GammaC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_GammaS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_GammaV2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_GammaV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pan_GammaFire.ResumeLayout(False)
        Me.pan_GammaFire.PerformLayout()
        CType(Me.img_GammaMFeu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_GammaVFeu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_GammaCFeu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pan_DoubleGammaV.ResumeLayout(False)
        CType(Me.img_Warning, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pan_GammaSteel.ResumeLayout(False)
        Me.pan_GammaSteel.PerformLayout()
        CType(Me.img_GammaM0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_GammaM1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_GammaM2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.pan_Apply.ResumeLayout(False)
        Me.pan_Table.ResumeLayout(False)
        Me.pan_Table.PerformLayout()
        CType(Me.img_Psi0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_Psi2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_Psi1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.img_GammaQ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_GammaGInf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_GammaGSup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_GammaGInf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_GammaGSup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_GammaQ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_GammaM0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_GammaM1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_GammaM2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_GammaMFeu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_GammaC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_GammaV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_GammaCFeu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_GammaVFeu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_GammaV2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_GammaS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_GammaP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_Q1Psi0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_Q1Psi1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_Q1Psi2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pan_Warning.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents etq_Loads As System.Windows.Forms.Label
    Friend WithEvents img_GammaQ As System.Windows.Forms.PictureBox
    Friend WithEvents img_GammaGInf As System.Windows.Forms.PictureBox
    Friend WithEvents img_GammaGSup As System.Windows.Forms.PictureBox
    Friend WithEvents txt_GammaQ As System.Windows.Forms.TextBox
    Friend WithEvents txt_GammaGInf As System.Windows.Forms.TextBox
    Friend WithEvents txt_GammaGSup As System.Windows.Forms.TextBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents etq_PsiAccompagnement As System.Windows.Forms.Label
    Friend WithEvents pan_Table As System.Windows.Forms.Panel
    Friend WithEvents txt_Q1Psi0 As System.Windows.Forms.TextBox
    Friend WithEvents img_Psi0 As System.Windows.Forms.PictureBox
    Friend WithEvents txt_Q1Psi2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_Q1Psi1 As System.Windows.Forms.TextBox
    Friend WithEvents img_Psi2 As System.Windows.Forms.PictureBox
    Friend WithEvents img_Psi1 As System.Windows.Forms.PictureBox
    Friend WithEvents etq_QWarning As System.Windows.Forms.Label
    Friend WithEvents pan_Apply As System.Windows.Forms.Panel
    Friend WithEvents etq_Pour As System.Windows.Forms.Label
    Friend WithEvents etq_ApplyTable As System.Windows.Forms.Label
    Friend WithEvents cmb_Category As System.Windows.Forms.ComboBox
    Friend WithEvents btn_Apply As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents etq_GammaM As System.Windows.Forms.Label
    Friend WithEvents pan_GammaSteel As System.Windows.Forms.Panel
    Friend WithEvents txt_GammaM0 As System.Windows.Forms.TextBox
    Friend WithEvents txt_GammaM1 As System.Windows.Forms.TextBox
    Friend WithEvents img_GammaM0 As System.Windows.Forms.PictureBox
    Friend WithEvents img_GammaM1 As System.Windows.Forms.PictureBox
    Friend WithEvents txt_GammaM2 As System.Windows.Forms.TextBox
    Friend WithEvents img_GammaM2 As System.Windows.Forms.PictureBox
    Friend WithEvents pan_DoubleGammaV As System.Windows.Forms.Panel
    Friend WithEvents img_Warning As System.Windows.Forms.PictureBox
    Friend WithEvents chk_DoubleGammaV As System.Windows.Forms.CheckBox
    Friend WithEvents pan_GammaFire As System.Windows.Forms.Panel
    Friend WithEvents img_GammaMFeu As System.Windows.Forms.PictureBox
    Friend WithEvents txt_GammaMFeu As System.Windows.Forms.TextBox
    Friend WithEvents img_GammaVFeu As System.Windows.Forms.PictureBox
    Friend WithEvents txt_GammaCFeu As System.Windows.Forms.TextBox
    Friend WithEvents txt_GammaVFeu As System.Windows.Forms.TextBox
    Friend WithEvents img_GammaCFeu As System.Windows.Forms.PictureBox
    Friend WithEvents pan_GammaSlab As System.Windows.Forms.Panel
    Friend WithEvents etq_619 As System.Windows.Forms.Label
    Friend WithEvents etq_618 As System.Windows.Forms.Label
    Friend WithEvents img_GammaP As System.Windows.Forms.PictureBox
    Friend WithEvents txt_GammaP As System.Windows.Forms.TextBox
    Friend WithEvents img_GammaC As System.Windows.Forms.PictureBox
    Friend WithEvents txt_GammaC As System.Windows.Forms.TextBox
    Friend WithEvents img_GammaS As System.Windows.Forms.PictureBox
    Friend WithEvents txt_GammaV As System.Windows.Forms.TextBox
    Friend WithEvents txt_GammaS As System.Windows.Forms.TextBox
    Friend WithEvents img_GammaV2 As System.Windows.Forms.PictureBox
    Friend WithEvents img_GammaV As System.Windows.Forms.PictureBox
    Friend WithEvents txt_GammaV2 As System.Windows.Forms.TextBox
    Friend WithEvents img_Sep_2 As System.Windows.Forms.PictureBox
    Friend WithEvents img_Sep_1 As System.Windows.Forms.PictureBox
    Friend WithEvents etq_Incendie As System.Windows.Forms.Label
    Friend WithEvents etq_Beton As System.Windows.Forms.Label
    Friend WithEvents etq_Steel As System.Windows.Forms.Label
    Friend WithEvents Err_GammaGInf As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_GammaGSup As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_GammaQ As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_GammaM0 As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_GammaM1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_GammaM2 As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_GammaMFeu As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_GammaC As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_GammaV As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_GammaCFeu As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_GammaVFeu As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_GammaV2 As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_GammaS As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_GammaP As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_Q1Psi0 As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_Q1Psi1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_Q1Psi2 As System.Windows.Forms.ErrorProvider
    Friend WithEvents pan_Warning As System.Windows.Forms.Panel
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents etq_WarningMain As System.Windows.Forms.Label
    Friend WithEvents etq_Warning As System.Windows.Forms.Label
End Class
