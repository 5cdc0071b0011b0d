<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_About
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_About))
        Me.cmd_Valider = New System.Windows.Forms.Button
        Me.img_Main = New System.Windows.Forms.PictureBox
        Me.etq_Copyright = New System.Windows.Forms.Label
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
        Me.etq_email = New System.Windows.Forms.Label
        CType(Me.img_Main, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmd_Valider
        '
        Me.cmd_Valider.Location = New System.Drawing.Point(546, 480)
        Me.cmd_Valider.Name = "cmd_Valider"
        Me.cmd_Valider.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Valider.TabIndex = 4
        Me.cmd_Valider.Text = "OK"
        Me.cmd_Valider.UseVisualStyleBackColor = True
        '
        'img_Main
        '
        Me.img_Main.Image = CType(resources.GetObject("img_Main.Image"), System.Drawing.Image)
        Me.img_Main.Location = New System.Drawing.Point(12, 12)
        Me.img_Main.Name = "img_Main"
        Me.img_Main.Size = New System.Drawing.Size(616, 454)
        Me.img_Main.TabIndex = 5
        Me.img_Main.TabStop = False
        '
        'etq_Copyright
        '
        Me.etq_Copyright.AutoSize = True
        Me.etq_Copyright.Location = New System.Drawing.Point(12, 493)
        Me.etq_Copyright.Name = "etq_Copyright"
        Me.etq_Copyright.Size = New System.Drawing.Size(112, 13)
        Me.etq_Copyright.TabIndex = 6
        Me.etq_Copyright.Text = "Copyright PriroNor"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LinkLabel1.Location = New System.Drawing.Point(130, 493)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(128, 13)
        Me.LinkLabel1.TabIndex = 7
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "www.beams.example"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LinkLabel2.Location = New System.Drawing.Point(130, 473)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(203, 13)
        Me.LinkLabel2.TabIndex = 9
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "contact@beams.example"
        '
        'etq_email
        '
        Me.etq_email.AutoSize = True
        Me.etq_email.Location = New System.Drawing.Point(12, 473)
        Me.etq_email.Name = "etq_email"
        Me.etq_email.Size = New System.Drawing.Size(52, 13)
        Me.etq_email.TabIndex = 8
        Me.etq_email.Text = "etq_email"
        '
        'Frm_About
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(638, 515)
        Me.Controls.Add(Me.LinkLabel2)
        Me.Controls.Add(Me.etq_email)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.etq_Copyright)
        Me.Controls.Add(Me.img_Main)
        Me.Controls.Add(Me.cmd_Valider)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Frm_About"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Frm_About"
        CType(Me.img_Main, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmd_Valider As System.Windows.Forms.Button
    Friend WithEvents img_Main As System.Windows.Forms.PictureBox
    Friend WithEvents etq_Copyright As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents etq_email As System.Windows.Forms.Label
End Class
