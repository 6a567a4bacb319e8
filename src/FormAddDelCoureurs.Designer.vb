<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAddDelCoureurs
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
        Me.ComboBoxCategories = New System.Windows.Forms.ComboBox()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.DataGridViewADD = New System.Windows.Forms.DataGridView()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.DataGridViewDEL = New System.Windows.Forms.DataGridView()
        Me.GroupBoxTri = New System.Windows.Forms.GroupBox()
        Me.RadioButtonTriDOSSARD = New System.Windows.Forms.RadioButton()
        Me.RadioButtonTriCLUB = New System.Windows.Forms.RadioButton()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.DataGridViewADD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.DataGridViewDEL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxTri.SuspendLayout()
        Me.SuspendLayout()
        '
        'ComboBoxCategories
        '
        Me.ComboBoxCategories.FormattingEnabled = True
        Me.ComboBoxCategories.Location = New System.Drawing.Point(12, 13)
        Me.ComboBoxCategories.Name = "ComboBoxCategories"
        Me.ComboBoxCategories.Size = New System.Drawing.Size(121, 21)
        Me.ComboBoxCategories.TabIndex = 2
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabPage1)
        Me.TabControl.Controls.Add(Me.TabPage2)
        Me.TabControl.Location = New System.Drawing.Point(12, 49)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(787, 437)
        Me.TabControl.TabIndex = 3
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.DataGridViewADD)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(779, 411)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'DataGridViewADD
        '
        Me.DataGridViewADD.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewADD.Location = New System.Drawing.Point(6, 6)
        Me.DataGridViewADD.Name = "DataGridViewADD"
        Me.DataGridViewADD.RowHeadersVisible = False
        Me.DataGridViewADD.Size = New System.Drawing.Size(767, 397)
        Me.DataGridViewADD.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.DataGridViewDEL)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(779, 411)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'DataGridViewDEL
        '
        Me.DataGridViewDEL.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewDEL.Location = New System.Drawing.Point(6, 6)
        Me.DataGridViewDEL.Name = "DataGridViewDEL"
        Me.DataGridViewDEL.RowHeadersVisible = False
        Me.DataGridViewDEL.Size = New System.Drawing.Size(767, 399)
        Me.DataGridViewDEL.TabIndex = 0
        '
        'GroupBoxTri
        '
        Me.GroupBoxTri.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GroupBoxTri.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.GroupBoxTri.Controls.Add(Me.RadioButtonTriDOSSARD)
        Me.GroupBoxTri.Controls.Add(Me.RadioButtonTriCLUB)
        Me.GroupBoxTri.Location = New System.Drawing.Point(643, 13)
        Me.GroupBoxTri.Name = "GroupBoxTri"
        Me.GroupBoxTri.Size = New System.Drawing.Size(151, 43)
        Me.GroupBoxTri.TabIndex = 22
        Me.GroupBoxTri.TabStop = False
        Me.GroupBoxTri.Text = "TRI"
        '
        'RadioButtonTriDOSSARD
        '
        Me.RadioButtonTriDOSSARD.AutoSize = True
        Me.RadioButtonTriDOSSARD.Checked = True
        Me.RadioButtonTriDOSSARD.Location = New System.Drawing.Point(10, 19)
        Me.RadioButtonTriDOSSARD.Name = "RadioButtonTriDOSSARD"
        Me.RadioButtonTriDOSSARD.Size = New System.Drawing.Size(78, 17)
        Me.RadioButtonTriDOSSARD.TabIndex = 19
        Me.RadioButtonTriDOSSARD.TabStop = True
        Me.RadioButtonTriDOSSARD.Text = "DOSSARD"
        Me.RadioButtonTriDOSSARD.UseVisualStyleBackColor = True
        '
        'RadioButtonTriCLUB
        '
        Me.RadioButtonTriCLUB.AutoSize = True
        Me.RadioButtonTriCLUB.Location = New System.Drawing.Point(88, 19)
        Me.RadioButtonTriCLUB.Name = "RadioButtonTriCLUB"
        Me.RadioButtonTriCLUB.Size = New System.Drawing.Size(53, 17)
        Me.RadioButtonTriCLUB.TabIndex = 20
        Me.RadioButtonTriCLUB.Text = "CLUB"
        Me.RadioButtonTriCLUB.UseVisualStyleBackColor = True
        '
        'FormAddDelCoureurs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(811, 486)
        Me.Controls.Add(Me.GroupBoxTri)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.ComboBoxCategories)
        Me.Name = "FormAddDelCoureurs"
        Me.Text = "Ajout/Supression de Coureur"
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.DataGridViewADD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.DataGridViewDEL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxTri.ResumeLayout(False)
        Me.GroupBoxTri.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ComboBoxCategories As System.Windows.Forms.ComboBox
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents DataGridViewADD As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewDEL As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBoxTri As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonTriDOSSARD As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonTriCLUB As System.Windows.Forms.RadioButton
End Class
