<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMECA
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
			Me.ButtonSuivant = New System.Windows.Forms.Button()
			Me.ButtonPrecedant = New System.Windows.Forms.Button()
			Me.RichTextBoxMM = New System.Windows.Forms.RichTextBox()
			Me.LabelCCC = New System.Windows.Forms.Label()
			Me.LabelSS = New System.Windows.Forms.Label()
			Me.RichTextBoxCCC = New System.Windows.Forms.RichTextBox()
			Me.RichTextBoxSS = New System.Windows.Forms.RichTextBox()
			Me.Label15sRNS = New System.Windows.Forms.Label()
			Me.Label15sBMS = New System.Windows.Forms.Label()
			Me.LabelMM = New System.Windows.Forms.Label()
			Me.ButtonExit = New System.Windows.Forms.Button()
			Me.GroupBox2 = New System.Windows.Forms.GroupBox()
			Me.CheckBox60sRNM = New System.Windows.Forms.CheckBox()
			Me.CheckBox15sRMMS = New System.Windows.Forms.CheckBox()
			Me.CheckBox15sRNS = New System.Windows.Forms.CheckBox()
			Me.CheckBox15sBMS = New System.Windows.Forms.CheckBox()
			Me.CheckBox15sBMP = New System.Windows.Forms.CheckBox()
			Me.Label60sRNM = New System.Windows.Forms.Label()
			Me.Label15sRMMS = New System.Windows.Forms.Label()
			Me.Label15sBMP = New System.Windows.Forms.Label()
			Me.GroupBox1 = New System.Windows.Forms.GroupBox()
			Me.LabelCoureur = New System.Windows.Forms.Label()
			Me.RichTextBoxCoureur = New System.Windows.Forms.RichTextBox()
			Me.RichTextBoxDossard = New System.Windows.Forms.RichTextBox()
			Me.LabelDossard = New System.Windows.Forms.Label()
			Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
			Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
			Me.ToolTip3 = New System.Windows.Forms.ToolTip(Me.components)
			Me.ToolTip4 = New System.Windows.Forms.ToolTip(Me.components)
			Me.ToolTip5 = New System.Windows.Forms.ToolTip(Me.components)
			Me.ToolTip6 = New System.Windows.Forms.ToolTip(Me.components)
			Me.ToolTip7 = New System.Windows.Forms.ToolTip(Me.components)
			Me.ToolTip8 = New System.Windows.Forms.ToolTip(Me.components)
			Me.GroupBox2.SuspendLayout()
			Me.GroupBox1.SuspendLayout()
			Me.SuspendLayout()
			'
			'ButtonSuivant
			'
			Me.ButtonSuivant.ForeColor = System.Drawing.SystemColors.ControlText
			Me.ButtonSuivant.Location = New System.Drawing.Point(499, 85)
			Me.ButtonSuivant.Name = "ButtonSuivant"
			Me.ButtonSuivant.Size = New System.Drawing.Size(40, 40)
			Me.ButtonSuivant.TabIndex = 15
			Me.ButtonSuivant.TabStop = False
			Me.ButtonSuivant.UseVisualStyleBackColor = True
			'
			'ButtonPrecedant
			'
			Me.ButtonPrecedant.Location = New System.Drawing.Point(499, 2)
			Me.ButtonPrecedant.Name = "ButtonPrecedant"
			Me.ButtonPrecedant.Size = New System.Drawing.Size(40, 40)
			Me.ButtonPrecedant.TabIndex = 17
			Me.ButtonPrecedant.TabStop = False
			Me.ButtonPrecedant.UseVisualStyleBackColor = True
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
			'Label15sRNS
			'
			Me.Label15sRNS.AutoSize = True
			Me.Label15sRNS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.Label15sRNS.Location = New System.Drawing.Point(123, 17)
			Me.Label15sRNS.Name = "Label15sRNS"
			Me.Label15sRNS.Size = New System.Drawing.Size(27, 13)
			Me.Label15sRNS.TabIndex = 10
			Me.Label15sRNS.Text = "RNS"
			Me.Label15sRNS.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
			'
			'Label15sBMS
			'
			Me.Label15sBMS.AutoSize = True
			Me.Label15sBMS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.Label15sBMS.Location = New System.Drawing.Point(72, 17)
			Me.Label15sBMS.Name = "Label15sBMS"
			Me.Label15sBMS.Size = New System.Drawing.Size(27, 13)
			Me.Label15sBMS.TabIndex = 9
			Me.Label15sBMS.Text = "BMS"
			Me.Label15sBMS.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
			'ButtonExit
			'
			Me.ButtonExit.ForeColor = System.Drawing.SystemColors.ControlText
			Me.ButtonExit.Location = New System.Drawing.Point(499, 43)
			Me.ButtonExit.Name = "ButtonExit"
			Me.ButtonExit.Size = New System.Drawing.Size(40, 40)
			Me.ButtonExit.TabIndex = 16
			Me.ButtonExit.TabStop = False
			Me.ButtonExit.UseVisualStyleBackColor = True
			'
			'GroupBox2
			'
			Me.GroupBox2.Controls.Add(Me.CheckBox60sRNM)
			Me.GroupBox2.Controls.Add(Me.CheckBox15sRMMS)
			Me.GroupBox2.Controls.Add(Me.CheckBox15sRNS)
			Me.GroupBox2.Controls.Add(Me.CheckBox15sBMS)
			Me.GroupBox2.Controls.Add(Me.CheckBox15sBMP)
			Me.GroupBox2.Controls.Add(Me.Label60sRNM)
			Me.GroupBox2.Controls.Add(Me.Label15sRMMS)
			Me.GroupBox2.Controls.Add(Me.Label15sRNS)
			Me.GroupBox2.Controls.Add(Me.Label15sBMS)
			Me.GroupBox2.Controls.Add(Me.Label15sBMP)
			Me.GroupBox2.Location = New System.Drawing.Point(210, 54)
			Me.GroupBox2.Name = "GroupBox2"
			Me.GroupBox2.Size = New System.Drawing.Size(275, 64)
			Me.GroupBox2.TabIndex = 19
			Me.GroupBox2.TabStop = False
			Me.GroupBox2.Text = "Pénalités"
			'
			'CheckBox60sRNM
			'
			Me.CheckBox60sRNM.AutoSize = True
			Me.CheckBox60sRNM.Location = New System.Drawing.Point(237, 37)
			Me.CheckBox60sRNM.Name = "CheckBox60sRNM"
			Me.CheckBox60sRNM.Size = New System.Drawing.Size(15, 14)
			Me.CheckBox60sRNM.TabIndex = 25
			Me.CheckBox60sRNM.UseVisualStyleBackColor = True
			'
			'CheckBox15sRMMS
			'
			Me.CheckBox15sRMMS.AutoSize = True
			Me.CheckBox15sRMMS.Location = New System.Drawing.Point(186, 37)
			Me.CheckBox15sRMMS.Name = "CheckBox15sRMMS"
			Me.CheckBox15sRMMS.Size = New System.Drawing.Size(15, 14)
			Me.CheckBox15sRMMS.TabIndex = 24
			Me.CheckBox15sRMMS.UseVisualStyleBackColor = True
			'
			'CheckBox15sRNS
			'
			Me.CheckBox15sRNS.AutoSize = True
			Me.CheckBox15sRNS.Location = New System.Drawing.Point(129, 37)
			Me.CheckBox15sRNS.Name = "CheckBox15sRNS"
			Me.CheckBox15sRNS.Size = New System.Drawing.Size(15, 14)
			Me.CheckBox15sRNS.TabIndex = 23
			Me.CheckBox15sRNS.UseVisualStyleBackColor = True
			'
			'CheckBox15sBMS
			'
			Me.CheckBox15sBMS.AutoSize = True
			Me.CheckBox15sBMS.Location = New System.Drawing.Point(78, 37)
			Me.CheckBox15sBMS.Name = "CheckBox15sBMS"
			Me.CheckBox15sBMS.Size = New System.Drawing.Size(15, 14)
			Me.CheckBox15sBMS.TabIndex = 22
			Me.CheckBox15sBMS.UseVisualStyleBackColor = True
			'
			'CheckBox15sBMP
			'
			Me.CheckBox15sBMP.AutoSize = True
			Me.CheckBox15sBMP.Location = New System.Drawing.Point(24, 37)
			Me.CheckBox15sBMP.Name = "CheckBox15sBMP"
			Me.CheckBox15sBMP.Size = New System.Drawing.Size(15, 14)
			Me.CheckBox15sBMP.TabIndex = 21
			Me.CheckBox15sBMP.UseVisualStyleBackColor = True
			'
			'Label60sRNM
			'
			Me.Label60sRNM.AutoSize = True
			Me.Label60sRNM.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.Label60sRNM.Location = New System.Drawing.Point(230, 17)
			Me.Label60sRNM.Name = "Label60sRNM"
			Me.Label60sRNM.Size = New System.Drawing.Size(29, 13)
			Me.Label60sRNM.TabIndex = 14
			Me.Label60sRNM.Text = "RNM"
			Me.Label60sRNM.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
			'
			'Label15sRMMS
			'
			Me.Label15sRMMS.AutoSize = True
			Me.Label15sRMMS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.Label15sRMMS.Location = New System.Drawing.Point(176, 17)
			Me.Label15sRMMS.Name = "Label15sRMMS"
			Me.Label15sRMMS.Size = New System.Drawing.Size(36, 13)
			Me.Label15sRMMS.TabIndex = 12
			Me.Label15sRMMS.Text = "RMMS"
			Me.Label15sRMMS.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
			'
			'Label15sBMP
			'
			Me.Label15sBMP.AutoSize = True
			Me.Label15sBMP.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.Label15sBMP.Location = New System.Drawing.Point(19, 17)
			Me.Label15sBMP.Name = "Label15sBMP"
			Me.Label15sBMP.Size = New System.Drawing.Size(27, 13)
			Me.Label15sBMP.TabIndex = 6
			Me.Label15sBMP.Text = "BMP"
			Me.Label15sBMP.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
			'
			'GroupBox1
			'
			Me.GroupBox1.Controls.Add(Me.LabelCCC)
			Me.GroupBox1.Controls.Add(Me.LabelSS)
			Me.GroupBox1.Controls.Add(Me.RichTextBoxCCC)
			Me.GroupBox1.Controls.Add(Me.RichTextBoxSS)
			Me.GroupBox1.Controls.Add(Me.RichTextBoxMM)
			Me.GroupBox1.Controls.Add(Me.LabelMM)
			Me.GroupBox1.Location = New System.Drawing.Point(11, 54)
			Me.GroupBox1.Name = "GroupBox1"
			Me.GroupBox1.Size = New System.Drawing.Size(170, 64)
			Me.GroupBox1.TabIndex = 14
			Me.GroupBox1.TabStop = False
			Me.GroupBox1.Text = "Temps"
			'
			'LabelCoureur
			'
			Me.LabelCoureur.AutoSize = True
			Me.LabelCoureur.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.LabelCoureur.Location = New System.Drawing.Point(123, 18)
			Me.LabelCoureur.Name = "LabelCoureur"
			Me.LabelCoureur.Size = New System.Drawing.Size(56, 13)
			Me.LabelCoureur.TabIndex = 13
			Me.LabelCoureur.Text = "Coureur : "
			'
			'RichTextBoxCoureur
			'
			Me.RichTextBoxCoureur.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.RichTextBoxCoureur.Location = New System.Drawing.Point(179, 15)
			Me.RichTextBoxCoureur.Multiline = False
			Me.RichTextBoxCoureur.Name = "RichTextBoxCoureur"
			Me.RichTextBoxCoureur.ReadOnly = True
			Me.RichTextBoxCoureur.Size = New System.Drawing.Size(301, 19)
			Me.RichTextBoxCoureur.TabIndex = 20
			Me.RichTextBoxCoureur.TabStop = False
			Me.RichTextBoxCoureur.Text = ""
			'
			'RichTextBoxDossard
			'
			Me.RichTextBoxDossard.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.RichTextBoxDossard.Location = New System.Drawing.Point(72, 15)
			Me.RichTextBoxDossard.Multiline = False
			Me.RichTextBoxDossard.Name = "RichTextBoxDossard"
			Me.RichTextBoxDossard.ReadOnly = True
			Me.RichTextBoxDossard.Size = New System.Drawing.Size(39, 19)
			Me.RichTextBoxDossard.TabIndex = 18
			Me.RichTextBoxDossard.TabStop = False
			Me.RichTextBoxDossard.Text = ""
			'
			'LabelDossard
			'
			Me.LabelDossard.AutoSize = True
			Me.LabelDossard.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.LabelDossard.Location = New System.Drawing.Point(15, 21)
			Me.LabelDossard.Name = "LabelDossard"
			Me.LabelDossard.Size = New System.Drawing.Size(56, 13)
			Me.LabelDossard.TabIndex = 12
			Me.LabelDossard.Text = "Dossard : "
			'
			'FormMECA
			'
			Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
			Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
			Me.ClientSize = New System.Drawing.Size(548, 129)
			Me.ControlBox = False
			Me.Controls.Add(Me.ButtonSuivant)
			Me.Controls.Add(Me.ButtonPrecedant)
			Me.Controls.Add(Me.ButtonExit)
			Me.Controls.Add(Me.GroupBox2)
			Me.Controls.Add(Me.GroupBox1)
			Me.Controls.Add(Me.LabelCoureur)
			Me.Controls.Add(Me.RichTextBoxCoureur)
			Me.Controls.Add(Me.RichTextBoxDossard)
			Me.Controls.Add(Me.LabelDossard)
			Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
			Me.Name = "FormMECA"
			Me.Text = "MECANIQUE"
			Me.GroupBox2.ResumeLayout(False)
			Me.GroupBox2.PerformLayout()
			Me.GroupBox1.ResumeLayout(False)
			Me.GroupBox1.PerformLayout()
			Me.ResumeLayout(False)
			Me.PerformLayout()

		End Sub
	Friend WithEvents ButtonSuivant As System.Windows.Forms.Button
	Friend WithEvents ButtonPrecedant As System.Windows.Forms.Button
	Friend WithEvents RichTextBoxMM As System.Windows.Forms.RichTextBox
	Friend WithEvents LabelCCC As System.Windows.Forms.Label
	Friend WithEvents LabelSS As System.Windows.Forms.Label
	Friend WithEvents RichTextBoxCCC As System.Windows.Forms.RichTextBox
	Friend WithEvents RichTextBoxSS As System.Windows.Forms.RichTextBox
	Friend WithEvents Label15sRNS As System.Windows.Forms.Label
	Friend WithEvents Label15sBMS As System.Windows.Forms.Label
	Friend WithEvents LabelMM As System.Windows.Forms.Label
	Friend WithEvents ButtonExit As System.Windows.Forms.Button
	Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
	Friend WithEvents Label15sBMP As System.Windows.Forms.Label
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents LabelCoureur As System.Windows.Forms.Label
	Friend WithEvents RichTextBoxCoureur As System.Windows.Forms.RichTextBox
	Friend WithEvents RichTextBoxDossard As System.Windows.Forms.RichTextBox
	Friend WithEvents LabelDossard As System.Windows.Forms.Label
	Friend WithEvents Label60sRNM As System.Windows.Forms.Label
	Friend WithEvents Label15sRMMS As System.Windows.Forms.Label
	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
	Friend WithEvents ToolTip3 As System.Windows.Forms.ToolTip
	Friend WithEvents CheckBox60sRNM As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBox15sRMMS As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBox15sRNS As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBox15sBMS As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBox15sBMP As System.Windows.Forms.CheckBox
	Friend WithEvents ToolTip4 As System.Windows.Forms.ToolTip
	Friend WithEvents ToolTip5 As System.Windows.Forms.ToolTip
	Friend WithEvents ToolTip6 As System.Windows.Forms.ToolTip
	Friend WithEvents ToolTip7 As System.Windows.Forms.ToolTip
	Friend WithEvents ToolTip8 As System.Windows.Forms.ToolTip
End Class
