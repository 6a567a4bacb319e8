<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormQCM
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
        Me.ButtonExit = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RichTextBox = New System.Windows.Forms.RichTextBox()
        Me.ButtonSuivant = New System.Windows.Forms.Button()
        Me.ButtonPrecedant = New System.Windows.Forms.Button()
        Me.LabelCoureur = New System.Windows.Forms.Label()
        Me.RichTextBoxCoureur = New System.Windows.Forms.RichTextBox()
        Me.LabelDossard = New System.Windows.Forms.Label()
        Me.RichTextBoxDossard = New System.Windows.Forms.RichTextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip3 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonExit
        '
        Me.ButtonExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonExit.Location = New System.Drawing.Point(402, 44)
        Me.ButtonExit.Name = "ButtonExit"
        Me.ButtonExit.Size = New System.Drawing.Size(40, 40)
        Me.ButtonExit.TabIndex = 17
        Me.ButtonExit.TabStop = False
        Me.ButtonExit.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RichTextBox)
        Me.GroupBox1.Location = New System.Drawing.Point(135, 50)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(135, 54)
        Me.GroupBox1.TabIndex = 23
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Nb d'erreur(s)"
        '
        'RichTextBox
        '
        Me.RichTextBox.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox.Location = New System.Drawing.Point(49, 26)
        Me.RichTextBox.Multiline = False
        Me.RichTextBox.Name = "RichTextBox"
        Me.RichTextBox.Size = New System.Drawing.Size(39, 19)
        Me.RichTextBox.TabIndex = 1
        Me.RichTextBox.Text = ""
        '
        'ButtonSuivant
        '
        Me.ButtonSuivant.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonSuivant.Location = New System.Drawing.Point(402, 86)
        Me.ButtonSuivant.Name = "ButtonSuivant"
        Me.ButtonSuivant.Size = New System.Drawing.Size(40, 40)
        Me.ButtonSuivant.TabIndex = 16
        Me.ButtonSuivant.TabStop = False
        Me.ButtonSuivant.UseVisualStyleBackColor = True
        '
        'ButtonPrecedant
        '
        Me.ButtonPrecedant.Location = New System.Drawing.Point(402, 3)
        Me.ButtonPrecedant.Name = "ButtonPrecedant"
        Me.ButtonPrecedant.Size = New System.Drawing.Size(40, 40)
        Me.ButtonPrecedant.TabIndex = 18
        Me.ButtonPrecedant.TabStop = False
        Me.ButtonPrecedant.UseVisualStyleBackColor = True
        '
        'LabelCoureur
        '
        Me.LabelCoureur.AutoSize = True
        Me.LabelCoureur.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCoureur.Location = New System.Drawing.Point(117, 19)
        Me.LabelCoureur.Name = "LabelCoureur"
        Me.LabelCoureur.Size = New System.Drawing.Size(56, 13)
        Me.LabelCoureur.TabIndex = 22
        Me.LabelCoureur.Text = "Coureur : "
        '
        'RichTextBoxCoureur
        '
        Me.RichTextBoxCoureur.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBoxCoureur.Location = New System.Drawing.Point(173, 16)
        Me.RichTextBoxCoureur.Multiline = False
        Me.RichTextBoxCoureur.Name = "RichTextBoxCoureur"
        Me.RichTextBoxCoureur.ReadOnly = True
        Me.RichTextBoxCoureur.Size = New System.Drawing.Size(208, 19)
        Me.RichTextBoxCoureur.TabIndex = 21
        Me.RichTextBoxCoureur.TabStop = False
        Me.RichTextBoxCoureur.Text = ""
        '
        'LabelDossard
        '
        Me.LabelDossard.AutoSize = True
        Me.LabelDossard.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDossard.Location = New System.Drawing.Point(9, 19)
        Me.LabelDossard.Name = "LabelDossard"
        Me.LabelDossard.Size = New System.Drawing.Size(56, 13)
        Me.LabelDossard.TabIndex = 19
        Me.LabelDossard.Text = "Dossard : "
        '
        'RichTextBoxDossard
        '
        Me.RichTextBoxDossard.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBoxDossard.Location = New System.Drawing.Point(66, 16)
        Me.RichTextBoxDossard.Multiline = False
        Me.RichTextBoxDossard.Name = "RichTextBoxDossard"
        Me.RichTextBoxDossard.ReadOnly = True
        Me.RichTextBoxDossard.Size = New System.Drawing.Size(39, 19)
        Me.RichTextBoxDossard.TabIndex = 20
        Me.RichTextBoxDossard.TabStop = False
        Me.RichTextBoxDossard.Text = ""
        '
        'FormQCM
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
        Me.Name = "FormQCM"
        Me.Text = "QCM"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonExit As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RichTextBox As System.Windows.Forms.RichTextBox
    Friend WithEvents ButtonSuivant As System.Windows.Forms.Button
    Friend WithEvents ButtonPrecedant As System.Windows.Forms.Button
    Friend WithEvents LabelCoureur As System.Windows.Forms.Label
    Friend WithEvents RichTextBoxCoureur As System.Windows.Forms.RichTextBox
    Friend WithEvents LabelDossard As System.Windows.Forms.Label
    Friend WithEvents RichTextBoxDossard As System.Windows.Forms.RichTextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolTip3 As System.Windows.Forms.ToolTip
End Class
