<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_ConfigNEW_General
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
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.cmd_CheckUpdates = New System.Windows.Forms.Button
        Me.chk_ControlFichier = New System.Windows.Forms.CheckBox
        Me.chk_ControlVersion = New System.Windows.Forms.CheckBox
        Me.etq_Web = New System.Windows.Forms.Label
        Me.etq_UserName = New System.Windows.Forms.Label
        Me.txt_UserName = New System.Windows.Forms.TextBox
        Me.etq_Firm = New System.Windows.Forms.Label
        Me.txt_Firm = New System.Windows.Forms.TextBox
        Me.etq_Identification = New System.Windows.Forms.Label
        Me.etq_LangueNdC = New System.Windows.Forms.Label
        Me.lst_LangueNdC = New System.Windows.Forms.ListBox
        Me.etq_LangueGUI = New System.Windows.Forms.Label
        Me.etq_Langues = New System.Windows.Forms.Label
        Me.lst_LangueGUI = New System.Windows.Forms.ListBox
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.SystemColors.Window
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.cmd_CheckUpdates)
        Me.Panel1.Controls.Add(Me.chk_ControlFichier)
        Me.Panel1.Controls.Add(Me.chk_ControlVersion)
        Me.Panel1.Controls.Add(Me.etq_Web)
        Me.Panel1.Controls.Add(Me.etq_UserName)
        Me.Panel1.Controls.Add(Me.txt_UserName)
        Me.Panel1.Controls.Add(Me.etq_Firm)
        Me.Panel1.Controls.Add(Me.txt_Firm)
        Me.Panel1.Controls.Add(Me.etq_Identification)
        Me.Panel1.Controls.Add(Me.etq_LangueNdC)
        Me.Panel1.Controls.Add(Me.lst_LangueNdC)
        Me.Panel1.Controls.Add(Me.etq_LangueGUI)
        Me.Panel1.Controls.Add(Me.etq_Langues)
        Me.Panel1.Controls.Add(Me.lst_LangueGUI)
        Me.Panel1.Location = New System.Drawing.Point(267, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(547, 422)
        Me.Panel1.TabIndex = 3
        '
        'cmd_CheckUpdates
        '
        Me.cmd_CheckUpdates.Location = New System.Drawing.Point(38, 297)
        Me.cmd_CheckUpdates.Name = "cmd_CheckUpdates"
        Me.cmd_CheckUpdates.Size = New System.Drawing.Size(351, 24)
        Me.cmd_CheckUpdates.TabIndex = 14
        Me.cmd_CheckUpdates.Text = "cmd_CheckUpdates"
        Me.cmd_CheckUpdates.UseVisualStyleBackColor = True
        '
        'chk_ControlFichier
        '
        Me.chk_ControlFichier.Location = New System.Drawing.Point(38, 270)
        Me.chk_ControlFichier.Name = "chk_ControlFichier"
        Me.chk_ControlFichier.Size = New System.Drawing.Size(351, 24)
        Me.chk_ControlFichier.TabIndex = 13
        Me.chk_ControlFichier.Text = "chk_ControleFichier"
        Me.chk_ControlFichier.UseVisualStyleBackColor = True
        '
        'chk_ControlVersion
        '
        Me.chk_ControlVersion.Location = New System.Drawing.Point(38, 246)
        Me.chk_ControlVersion.Name = "chk_ControlVersion"
        Me.chk_ControlVersion.Size = New System.Drawing.Size(351, 24)
        Me.chk_ControlVersion.TabIndex = 12
        Me.chk_ControlVersion.Text = "chk_ControlVersion"
        Me.chk_ControlVersion.UseVisualStyleBackColor = True
        '
        'etq_Web
        '
        Me.etq_Web.AutoSize = True
        Me.etq_Web.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.etq_Web.ForeColor = System.Drawing.Color.DarkRed
        Me.etq_Web.Location = New System.Drawing.Point(14, 230)
        Me.etq_Web.Name = "etq_Web"
        Me.etq_Web.Size = New System.Drawing.Size(51, 13)
        Me.etq_Web.TabIndex = 11
        Me.etq_Web.Text = "etq_Web"
        '
        'etq_UserName
        '
        Me.etq_UserName.Location = New System.Drawing.Point(35, 193)
        Me.etq_UserName.Name = "etq_UserName"
        Me.etq_UserName.Size = New System.Drawing.Size(67, 20)
        Me.etq_UserName.TabIndex = 10
        Me.etq_UserName.Text = "etq_Us.."
        Me.etq_UserName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_UserName
        '
        Me.txt_UserName.Location = New System.Drawing.Point(108, 194)
        Me.txt_UserName.Name = "txt_UserName"
        Me.txt_UserName.Size = New System.Drawing.Size(189, 20)
        Me.txt_UserName.TabIndex = 9
        '
        'etq_Firm
        '
        Me.etq_Firm.Location = New System.Drawing.Point(35, 167)
        Me.etq_Firm.Name = "etq_Firm"
        Me.etq_Firm.Size = New System.Drawing.Size(67, 20)
        Me.etq_Firm.TabIndex = 8
        Me.etq_Firm.Text = "etq_Firm"
        Me.etq_Firm.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Firm
        '
        Me.txt_Firm.Location = New System.Drawing.Point(108, 168)
        Me.txt_Firm.Name = "txt_Firm"
        Me.txt_Firm.Size = New System.Drawing.Size(189, 20)
        Me.txt_Firm.TabIndex = 7
        '
        'etq_Identification
        '
        Me.etq_Identification.AutoSize = True
        Me.etq_Identification.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.etq_Identification.ForeColor = System.Drawing.Color.DarkRed
        Me.etq_Identification.Location = New System.Drawing.Point(14, 144)
        Me.etq_Identification.Name = "etq_Identification"
        Me.etq_Identification.Size = New System.Drawing.Size(88, 13)
        Me.etq_Identification.TabIndex = 6
        Me.etq_Identification.Text = "etq_Identification"
        '
        'etq_LangueNdC
        '
        Me.etq_LangueNdC.AutoSize = True
        Me.etq_LangueNdC.Location = New System.Drawing.Point(169, 34)
        Me.etq_LangueNdC.Name = "etq_LangueNdC"
        Me.etq_LangueNdC.Size = New System.Drawing.Size(85, 13)
        Me.etq_LangueNdC.TabIndex = 5
        Me.etq_LangueNdC.Text = "etq_LangueNdC"
        '
        'lst_LangueNdC
        '
        Me.lst_LangueNdC.FormattingEnabled = True
        Me.lst_LangueNdC.HorizontalScrollbar = True
        Me.lst_LangueNdC.Location = New System.Drawing.Point(169, 52)
        Me.lst_LangueNdC.Name = "lst_LangueNdC"
        Me.lst_LangueNdC.Size = New System.Drawing.Size(128, 82)
        Me.lst_LangueNdC.TabIndex = 4
        '
        'etq_LangueGUI
        '
        Me.etq_LangueGUI.AutoSize = True
        Me.etq_LangueGUI.Location = New System.Drawing.Point(35, 34)
        Me.etq_LangueGUI.Name = "etq_LangueGUI"
        Me.etq_LangueGUI.Size = New System.Drawing.Size(83, 13)
        Me.etq_LangueGUI.TabIndex = 3
        Me.etq_LangueGUI.Text = "etq_LangueGUI"
        '
        'etq_Langues
        '
        Me.etq_Langues.AutoSize = True
        Me.etq_Langues.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.etq_Langues.ForeColor = System.Drawing.Color.DarkRed
        Me.etq_Langues.Location = New System.Drawing.Point(14, 12)
        Me.etq_Langues.Name = "etq_Langues"
        Me.etq_Langues.Size = New System.Drawing.Size(69, 13)
        Me.etq_Langues.TabIndex = 2
        Me.etq_Langues.Text = "etq_Langues"
        '
        'lst_LangueGUI
        '
        Me.lst_LangueGUI.FormattingEnabled = True
        Me.lst_LangueGUI.HorizontalScrollbar = True
        Me.lst_LangueGUI.Location = New System.Drawing.Point(35, 52)
        Me.lst_LangueGUI.Name = "lst_LangueGUI"
        Me.lst_LangueGUI.Size = New System.Drawing.Size(128, 82)
        Me.lst_LangueGUI.TabIndex = 1
        '
        'Frm_ConfigNEW_General
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(826, 446)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Frm_ConfigNEW_General"
        Me.Text = "Frm_OptionsNEW_General"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents etq_UserName As System.Windows.Forms.Label
    Friend WithEvents txt_UserName As System.Windows.Forms.TextBox
    Friend WithEvents etq_Firm As System.Windows.Forms.Label
    Friend WithEvents txt_Firm As System.Windows.Forms.TextBox
    Friend WithEvents etq_Identification As System.Windows.Forms.Label
    Friend WithEvents etq_LangueNdC As System.Windows.Forms.Label
    Friend WithEvents lst_LangueNdC As System.Windows.Forms.ListBox
    Friend WithEvents etq_LangueGUI As System.Windows.Forms.Label
    Friend WithEvents etq_Langues As System.Windows.Forms.Label
    Friend WithEvents lst_LangueGUI As System.Windows.Forms.ListBox
    Friend WithEvents etq_Web As System.Windows.Forms.Label
    Friend WithEvents cmd_CheckUpdates As System.Windows.Forms.Button
    Friend WithEvents chk_ControlFichier As System.Windows.Forms.CheckBox
    Friend WithEvents chk_ControlVersion As System.Windows.Forms.CheckBox
End Class
