<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCyclo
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
        Me.components = New System.ComponentModel.Container
        Me.ButtonSuivant = New System.Windows.Forms.Button
        Me.ButtonPrecedant = New System.Windows.Forms.Button
        Me.LabelCoureur = New System.Windows.Forms.Label
        Me.RichTextBoxCoureur = New System.Windows.Forms.RichTextBox
        Me.LabelDossard = New System.Windows.Forms.Label
        Me.RichTextBoxDossard = New System.Windows.Forms.RichTextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.LabelCCC = New System.Windows.Forms.Label
        Me.LabelSS = New System.Windows.Forms.Label
        Me.RichTextBoxCCC = New System.Windows.Forms.RichTextBox
        Me.RichTextBoxSS = New System.Windows.Forms.RichTextBox
        Me.RichTextBoxMM = New System.Windows.Forms.RichTextBox
        Me.LabelMM = New System.Windows.Forms.Label
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ButtonExit = New System.Windows.Forms.Button
        Me.ToolTip3 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonSuivant
        '
        Me.ButtonSuivant.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonSuivant.Location = New System.Drawing.Point(404, 84)
        Me.ButtonSuivant.Name = "ButtonSuivant"
        Me.ButtonSuivant.Size = New System.Drawing.Size(40, 40)
        Me.ButtonSuivant.TabIndex = 4
        Me.ButtonSuivant.TabStop = False
        Me.ButtonSuivant.UseVisualStyleBackColor = True
        '
        'ButtonPrecedant
        '
        Me.ButtonPrecedant.Location = New System.Drawing.Point(404, 1)
        Me.ButtonPrecedant.Name = "ButtonPrecedant"
        Me.ButtonPrecedant.Size = New System.Drawing.Size(40, 40)
        Me.ButtonPrecedant.TabIndex = 6
        Me.ButtonPrecedant.TabStop = False
        Me.ButtonPrecedant.UseVisualStyleBackColor = True
        '
        'LabelCoureur
        '
        Me.LabelCoureur.AutoSize = True
        Me.LabelCoureur.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCoureur.Location = New System.Drawing.Point(119, 17)
        Me.LabelCoureur.Name = "LabelCoureur"
        Me.LabelCoureur.Size = New System.Drawing.Size(56, 13)
        Me.LabelCoureur.TabIndex = 17
        Me.LabelCoureur.Text = "Coureur : "
        '
        'RichTextBoxCoureur
        '
        Me.RichTextBoxCoureur.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBoxCoureur.Location = New System.Drawing.Point(175, 14)
        Me.RichTextBoxCoureur.Multiline = False
        Me.RichTextBoxCoureur.Name = "RichTextBoxCoureur"
        Me.RichTextBoxCoureur.ReadOnly = True
        Me.RichTextBoxCoureur.Size = New System.Drawing.Size(208, 19)
        Me.RichTextBoxCoureur.TabIndex = 8
        Me.RichTextBoxCoureur.TabStop = False
        Me.RichTextBoxCoureur.Text = ""
        '
        'LabelDossard
        '
        Me.LabelDossard.AutoSize = True
        Me.LabelDossard.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDossard.Location = New System.Drawing.Point(11, 17)
        Me.LabelDossard.Name = "LabelDossard"
        Me.LabelDossard.Size = New System.Drawing.Size(56, 13)
        Me.LabelDossard.TabIndex = 15
        Me.LabelDossard.Text = "Dossard : "
        '
        'RichTextBoxDossard
        '
        Me.RichTextBoxDossard.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBoxDossard.Location = New System.Drawing.Point(68, 14)
        Me.RichTextBoxDossard.Multiline = False
        Me.RichTextBoxDossard.Name = "RichTextBoxDossard"
        Me.RichTextBoxDossard.ReadOnly = True
        Me.RichTextBoxDossard.Size = New System.Drawing.Size(39, 19)
        Me.RichTextBoxDossard.TabIndex = 7
        Me.RichTextBoxDossard.TabStop = False
        Me.RichTextBoxDossard.Text = ""
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LabelCCC)
        Me.GroupBox1.Controls.Add(Me.LabelSS)
        Me.GroupBox1.Controls.Add(Me.RichTextBoxCCC)
        Me.GroupBox1.Controls.Add(Me.RichTextBoxSS)
        Me.GroupBox1.Controls.Add(Me.RichTextBoxMM)
        Me.GroupBox1.Controls.Add(Me.LabelMM)
        Me.GroupBox1.Location = New System.Drawing.Point(122, 56)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(170, 64)
        Me.GroupBox1.TabIndex = 20
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Temps"
        '
        'LabelCCC
        '
        Me.LabelCCC.AutoSize = True
        Me.LabelCCC.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCCC.Location = New System.Drawing.Point(112, 17)
        Me.LabelCCC.Name = "LabelCCC"
        Me.LabelCCC.Size = New System.Drawing.Size(57, 13)
        Me.LabelCCC.TabIndex = 10
        Me.LabelCCC.Text = "Centièmes"
        Me.LabelCCC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelSS
        '
        Me.LabelSS.AutoSize = True
        Me.LabelSS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSS.Location = New System.Drawing.Point(59, 17)
        Me.LabelSS.Name = "LabelSS"
        Me.LabelSS.Size = New System.Drawing.Size(53, 13)
        Me.LabelSS.TabIndex = 9
        Me.LabelSS.Text = "Secondes"
        Me.LabelSS.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RichTextBoxCCC
        '
        Me.RichTextBoxCCC.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBoxCCC.Location = New System.Drawing.Point(120, 33)
        Me.RichTextBoxCCC.Multiline = False
        Me.RichTextBoxCCC.Name = "RichTextBoxCCC"
        Me.RichTextBoxCCC.Size = New System.Drawing.Size(39, 19)
        Me.RichTextBoxCCC.TabIndex = 3
        Me.RichTextBoxCCC.Text = ""
        '
        'RichTextBoxSS
        '
        Me.RichTextBoxSS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBoxSS.Location = New System.Drawing.Point(65, 33)
        Me.RichTextBoxSS.Multiline = False
        Me.RichTextBoxSS.Name = "RichTextBoxSS"
        Me.RichTextBoxSS.Size = New System.Drawing.Size(39, 19)
        Me.RichTextBoxSS.TabIndex = 2
        Me.RichTextBoxSS.Text = ""
        '
        'RichTextBoxMM
        '
        Me.RichTextBoxMM.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBoxMM.Location = New System.Drawing.Point(12, 33)
        Me.RichTextBoxMM.Multiline = False
        Me.RichTextBoxMM.Name = "RichTextBoxMM"
        Me.RichTextBoxMM.Size = New System.Drawing.Size(39, 19)
        Me.RichTextBoxMM.TabIndex = 1
        Me.RichTextBoxMM.Text = ""
        '
        'LabelMM
        '
        Me.LabelMM.AutoSize = True
        Me.LabelMM.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMM.Location = New System.Drawing.Point(10, 17)
        Me.LabelMM.Name = "LabelMM"
        Me.LabelMM.Size = New System.Drawing.Size(44, 13)
        Me.LabelMM.TabIndex = 6
        Me.LabelMM.Text = "Minutes"
        Me.LabelMM.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ToolTip1
        '
        '
        'ButtonExit
        '
        Me.ButtonExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonExit.Location = New System.Drawing.Point(404, 42)
        Me.ButtonExit.Name = "ButtonExit"
        Me.ButtonExit.Size = New System.Drawing.Size(40, 40)
        Me.ButtonExit.TabIndex = 5
        Me.ButtonExit.TabStop = False
        Me.ButtonExit.UseVisualStyleBackColor = True
        '
        'FormCyclo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(450, 129)
        Me.ControlBox = False
        Me.Controls.Add(Me.ButtonExit)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ButtonSuivant)
        Me.Controls.Add(Me.ButtonPrecedant)
        Me.Controls.Add(Me.LabelCoureur)
        Me.Controls.Add(Me.RichTextBoxCoureur)
        Me.Controls.Add(Me.LabelDossard)
        Me.Controls.Add(Me.RichTextBoxDossard)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FormCyclo"
        Me.Text = "CYCLO-CROSS"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonSuivant As System.Windows.Forms.Button
    Friend WithEvents ButtonPrecedant As System.Windows.Forms.Button
    Friend WithEvents LabelCoureur As System.Windows.Forms.Label
    Friend WithEvents RichTextBoxCoureur As System.Windows.Forms.RichTextBox
    Friend WithEvents LabelDossard As System.Windows.Forms.Label
    Friend WithEvents RichTextBoxDossard As System.Windows.Forms.RichTextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelCCC As System.Windows.Forms.Label
    Friend WithEvents LabelSS As System.Windows.Forms.Label
    Friend WithEvents RichTextBoxCCC As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBoxSS As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBoxMM As System.Windows.Forms.RichTextBox
    Friend WithEvents LabelMM As System.Windows.Forms.Label
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ButtonExit As System.Windows.Forms.Button
    Friend WithEvents ToolTip3 As System.Windows.Forms.ToolTip
End Class
