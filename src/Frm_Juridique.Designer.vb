<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Juridique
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
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPageUK = New System.Windows.Forms.TabPage()
        Me.rtb_EnglishW = New System.Windows.Forms.RichTextBox()
        Me.TabPageF = New System.Windows.Forms.TabPage()
        Me.rtb_FrancaisW = New System.Windows.Forms.RichTextBox()
        Me.TabPageD = New System.Windows.Forms.TabPage()
        Me.rtb_DeutschW = New System.Windows.Forms.RichTextBox()
        Me.Btn_Accepter = New System.Windows.Forms.Button()
        Me.Btn_Quitter = New System.Windows.Forms.Button()
        Me.TabPageE = New System.Windows.Forms.TabPage()
        Me.TabPageI = New System.Windows.Forms.TabPage()
        Me.rtb_EspanolW = New System.Windows.Forms.RichTextBox()
        Me.rtb_ItalianoW = New System.Windows.Forms.RichTextBox()
        Me.TabControl1.SuspendLayout()
        Me.TabPageUK.SuspendLayout()
        Me.TabPageF.SuspendLayout()
        Me.TabPageD.SuspendLayout()
        Me.TabPageE.SuspendLayout()
        Me.TabPageI.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPageUK)
        Me.TabControl1.Controls.Add(Me.TabPageF)
        Me.TabControl1.Controls.Add(Me.TabPageD)
        Me.TabControl1.Controls.Add(Me.TabPageE)
        Me.TabControl1.Controls.Add(Me.TabPageI)
        Me.TabControl1.Cursor = System.Windows.Forms.Cursors.Default
        Me.TabControl1.ItemSize = New System.Drawing.Size(105, 18)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(534, 431)
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabControl1.TabIndex = 0
        '
        'TabPageUK
        '
        Me.TabPageUK.Controls.Add(Me.rtb_EnglishW)
        Me.TabPageUK.Location = New System.Drawing.Point(4, 22)
        Me.TabPageUK.Name = "TabPageUK"
        Me.TabPageUK.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageUK.Size = New System.Drawing.Size(526, 405)
        Me.TabPageUK.TabIndex = 0
        Me.TabPageUK.Text = "TabPageUK"
        Me.TabPageUK.UseVisualStyleBackColor = True
        '
        'rtb_EnglishW
        '
        Me.rtb_EnglishW.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtb_EnglishW.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtb_EnglishW.Location = New System.Drawing.Point(3, 20)
        Me.rtb_EnglishW.Name = "rtb_EnglishW"
        Me.rtb_EnglishW.Size = New System.Drawing.Size(520, 382)
        Me.rtb_EnglishW.TabIndex = 0
        Me.rtb_EnglishW.Text = ""
        '
        'TabPageF
        '
        Me.TabPageF.Controls.Add(Me.rtb_FrancaisW)
        Me.TabPageF.Location = New System.Drawing.Point(4, 22)
        Me.TabPageF.Name = "TabPageF"
        Me.TabPageF.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageF.Size = New System.Drawing.Size(526, 405)
        Me.TabPageF.TabIndex = 1
        Me.TabPageF.Text = "TabPageF"
        Me.TabPageF.UseVisualStyleBackColor = True
        '
        'rtb_FrancaisW
        '
        Me.rtb_FrancaisW.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtb_FrancaisW.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtb_FrancaisW.Location = New System.Drawing.Point(3, 16)
        Me.rtb_FrancaisW.Name = "rtb_FrancaisW"
        Me.rtb_FrancaisW.Size = New System.Drawing.Size(520, 386)
        Me.rtb_FrancaisW.TabIndex = 1
        Me.rtb_FrancaisW.Text = ""
        '
        'TabPageD
        '
        Me.TabPageD.Controls.Add(Me.rtb_DeutschW)
        Me.TabPageD.Location = New System.Drawing.Point(4, 22)
        Me.TabPageD.Name = "TabPageD"
        Me.TabPageD.Size = New System.Drawing.Size(526, 405)
        Me.TabPageD.TabIndex = 2
        Me.TabPageD.Text = "TabPageD"
        Me.TabPageD.UseVisualStyleBackColor = True
        '
        'rtb_DeutschW
        '
        Me.rtb_DeutschW.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtb_DeutschW.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtb_DeutschW.Location = New System.Drawing.Point(3, 11)
        Me.rtb_DeutschW.Name = "rtb_DeutschW"
        Me.rtb_DeutschW.Size = New System.Drawing.Size(520, 382)
        Me.rtb_DeutschW.TabIndex = 1
        Me.rtb_DeutschW.Text = ""
        '
        'Btn_Accepter
        '
        Me.Btn_Accepter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Btn_Accepter.Location = New System.Drawing.Point(98, 449)
        Me.Btn_Accepter.Name = "Btn_Accepter"
        Me.Btn_Accepter.Size = New System.Drawing.Size(122, 34)
        Me.Btn_Accepter.TabIndex = 1
        Me.Btn_Accepter.Text = "Btn_Accepter"
        Me.Btn_Accepter.UseVisualStyleBackColor = True
        '
        'Btn_Quitter
        '
        Me.Btn_Quitter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Quitter.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btn_Quitter.Location = New System.Drawing.Point(355, 449)
        Me.Btn_Quitter.Name = "Btn_Quitter"
        Me.Btn_Quitter.Size = New System.Drawing.Size(122, 34)
        Me.Btn_Quitter.TabIndex = 2
        Me.Btn_Quitter.Text = "Btn_Quitter"
        Me.Btn_Quitter.UseVisualStyleBackColor = True
        '
        'TabPageE
        '
        Me.TabPageE.Controls.Add(Me.rtb_EspanolW)
        Me.TabPageE.Location = New System.Drawing.Point(4, 22)
        Me.TabPageE.Name = "TabPageE"
        Me.TabPageE.Size = New System.Drawing.Size(526, 405)
        Me.TabPageE.TabIndex = 3
        Me.TabPageE.Text = "TabPageE"
        Me.TabPageE.UseVisualStyleBackColor = True
        '
        'TabPageI
        '
        Me.TabPageI.Controls.Add(Me.rtb_ItalianoW)
        Me.TabPageI.Location = New System.Drawing.Point(4, 22)
        Me.TabPageI.Name = "TabPageI"
        Me.TabPageI.Size = New System.Drawing.Size(526, 405)
        Me.TabPageI.TabIndex = 4
        Me.TabPageI.Text = "TabPageI"
        Me.TabPageI.UseVisualStyleBackColor = True
        '
        'rtb_EspanolW
        '
        Me.rtb_EspanolW.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtb_EspanolW.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtb_EspanolW.Location = New System.Drawing.Point(3, 11)
        Me.rtb_EspanolW.Name = "rtb_EspanolW"
        Me.rtb_EspanolW.Size = New System.Drawing.Size(520, 382)
        Me.rtb_EspanolW.TabIndex = 2
        Me.rtb_EspanolW.Text = ""
        '
        'rtb_ItalianoW
        '
        Me.rtb_ItalianoW.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtb_ItalianoW.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtb_ItalianoW.Location = New System.Drawing.Point(3, 11)
        Me.rtb_ItalianoW.Name = "rtb_ItalianoW"
        Me.rtb_ItalianoW.Size = New System.Drawing.Size(520, 382)
        Me.rtb_ItalianoW.TabIndex = 2
        Me.rtb_ItalianoW.Text = ""
        '
        'Frm_Juridique
        '
        Me.AcceptButton = Me.Btn_Accepter
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Btn_Quitter
        Me.ClientSize = New System.Drawing.Size(558, 495)
        Me.Controls.Add(Me.Btn_Quitter)
        Me.Controls.Add(Me.Btn_Accepter)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_Juridique"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Frm_Juridique"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageUK.ResumeLayout(False)
        Me.TabPageF.ResumeLayout(False)
        Me.TabPageD.ResumeLayout(False)
        Me.TabPageE.ResumeLayout(False)
        Me.TabPageI.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPageUK As System.Windows.Forms.TabPage
    Friend WithEvents TabPageF As System.Windows.Forms.TabPage
    Friend WithEvents rtb_EnglishW As System.Windows.Forms.RichTextBox
    Friend WithEvents Btn_Accepter As System.Windows.Forms.Button
    Friend WithEvents Btn_Quitter As System.Windows.Forms.Button
    Friend WithEvents rtb_FrancaisW As System.Windows.Forms.RichTextBox
    Friend WithEvents TabPageD As System.Windows.Forms.TabPage
    Friend WithEvents rtb_DeutschW As System.Windows.Forms.RichTextBox
    Friend WithEvents TabPageE As System.Windows.Forms.TabPage
    Friend WithEvents rtb_EspanolW As System.Windows.Forms.RichTextBox
    Friend WithEvents TabPageI As System.Windows.Forms.TabPage
    Friend WithEvents rtb_ItalianoW As System.Windows.Forms.RichTextBox
End Class
