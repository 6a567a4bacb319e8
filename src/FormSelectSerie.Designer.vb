Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSelectSerie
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
    Private components As IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.RadioButtonSerieA = New System.Windows.Forms.RadioButton()
        Me.RadioButtonSerieB = New System.Windows.Forms.RadioButton()
        Me.RadioButtonSerieC = New System.Windows.Forms.RadioButton()
        Me.RadioButtonSerieD = New System.Windows.Forms.RadioButton()
        Me.RadioButtonSerieE = New System.Windows.Forms.RadioButton()
        Me.RadioButtonVide = New System.Windows.Forms.RadioButton()
        Me.SuspendLayout()
        '
        'RadioButtonSerieA
        '
        Me.RadioButtonSerieA.AutoSize = True
        Me.RadioButtonSerieA.Location = New System.Drawing.Point(31, 13)
        Me.RadioButtonSerieA.Name = "RadioButtonSerieA"
        Me.RadioButtonSerieA.Size = New System.Drawing.Size(59, 17)
        Me.RadioButtonSerieA.TabIndex = 0
        Me.RadioButtonSerieA.Text = "Serie A"
        Me.RadioButtonSerieA.UseVisualStyleBackColor = True
        '
        'RadioButtonSerieB
        '
        Me.RadioButtonSerieB.AutoSize = True
        Me.RadioButtonSerieB.Location = New System.Drawing.Point(31, 36)
        Me.RadioButtonSerieB.Name = "RadioButtonSerieB"
        Me.RadioButtonSerieB.Size = New System.Drawing.Size(59, 17)
        Me.RadioButtonSerieB.TabIndex = 1
        Me.RadioButtonSerieB.Text = "Serie B"
        Me.RadioButtonSerieB.UseVisualStyleBackColor = True
        Me.RadioButtonSerieB.Visible = False
        '
        'RadioButtonSerieC
        '
        Me.RadioButtonSerieC.AutoSize = True
        Me.RadioButtonSerieC.Location = New System.Drawing.Point(31, 59)
        Me.RadioButtonSerieC.Name = "RadioButtonSerieC"
        Me.RadioButtonSerieC.Size = New System.Drawing.Size(59, 17)
        Me.RadioButtonSerieC.TabIndex = 2
        Me.RadioButtonSerieC.Text = "Serie C"
        Me.RadioButtonSerieC.UseVisualStyleBackColor = True
        Me.RadioButtonSerieC.Visible = False
        '
        'RadioButtonSerieD
        '
        Me.RadioButtonSerieD.AutoSize = True
        Me.RadioButtonSerieD.Location = New System.Drawing.Point(31, 82)
        Me.RadioButtonSerieD.Name = "RadioButtonSerieD"
        Me.RadioButtonSerieD.Size = New System.Drawing.Size(60, 17)
        Me.RadioButtonSerieD.TabIndex = 3
        Me.RadioButtonSerieD.Text = "Serie D"
        Me.RadioButtonSerieD.UseVisualStyleBackColor = True
        Me.RadioButtonSerieD.Visible = False
        '
        'RadioButtonSerieE
        '
        Me.RadioButtonSerieE.AutoSize = True
        Me.RadioButtonSerieE.Location = New System.Drawing.Point(31, 105)
        Me.RadioButtonSerieE.Name = "RadioButtonSerieE"
        Me.RadioButtonSerieE.Size = New System.Drawing.Size(59, 17)
        Me.RadioButtonSerieE.TabIndex = 4
        Me.RadioButtonSerieE.Text = "Serie E"
        Me.RadioButtonSerieE.UseVisualStyleBackColor = True
        Me.RadioButtonSerieE.Visible = False
        '
        'RadioButtonVide
        '
        Me.RadioButtonVide.AutoSize = True
        Me.RadioButtonVide.Checked = True
        Me.RadioButtonVide.Location = New System.Drawing.Point(31, -10)
        Me.RadioButtonVide.Name = "RadioButtonVide"
        Me.RadioButtonVide.Size = New System.Drawing.Size(59, 17)
        Me.RadioButtonVide.TabIndex = 5
        Me.RadioButtonVide.TabStop = True
        Me.RadioButtonVide.Text = "Serie E"
        Me.RadioButtonVide.UseVisualStyleBackColor = True
        Me.RadioButtonVide.Visible = False
        '
        'FormSelectSerie
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(111, 135)
        Me.ControlBox = False
        Me.Controls.Add(Me.RadioButtonVide)
        Me.Controls.Add(Me.RadioButtonSerieE)
        Me.Controls.Add(Me.RadioButtonSerieD)
        Me.Controls.Add(Me.RadioButtonSerieC)
        Me.Controls.Add(Me.RadioButtonSerieB)
        Me.Controls.Add(Me.RadioButtonSerieA)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "FormSelectSerie"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RadioButtonSerieA As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonSerieB As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonSerieC As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonSerieD As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonSerieE As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonVide As System.Windows.Forms.RadioButton
End Class
