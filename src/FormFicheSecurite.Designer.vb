<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormFicheSecurite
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.DataGridViewReport = New System.Windows.Forms.DataGridView()
        Me.LabelEtat = New System.Windows.Forms.Label()
        Me.ButtonPrinter = New System.Windows.Forms.Button()
        CType(Me.DataGridViewReport, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridViewReport
        '
        Me.DataGridViewReport.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewReport.Location = New System.Drawing.Point(1, 100)
        Me.DataGridViewReport.Name = "DataGridViewReport"
        Me.DataGridViewReport.ReadOnly = True
        Me.DataGridViewReport.RowHeadersVisible = False
        Me.DataGridViewReport.Size = New System.Drawing.Size(782, 500)
        Me.DataGridViewReport.TabIndex = 1
        '
        'LabelEtat
        '
        Me.LabelEtat.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelEtat.Location = New System.Drawing.Point(6, 4)
        Me.LabelEtat.Name = "LabelEtat"
        Me.LabelEtat.Size = New System.Drawing.Size(650, 90)
        Me.LabelEtat.TabIndex = 2
        Me.LabelEtat.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ButtonPrinter
        '
        Me.ButtonPrinter.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonPrinter.Location = New System.Drawing.Point(662, 4)
        Me.ButtonPrinter.Name = "ButtonPrinter"
        Me.ButtonPrinter.Size = New System.Drawing.Size(120, 50)
        Me.ButtonPrinter.TabIndex = 3
        Me.ButtonPrinter.Text = "IMPRIMER"
        Me.ButtonPrinter.UseVisualStyleBackColor = True
        '
        'FormFicheSecurite
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 601)
        Me.Controls.Add(Me.ButtonPrinter)
        Me.Controls.Add(Me.LabelEtat)
        Me.Controls.Add(Me.DataGridViewReport)
        Me.Name = "FormFicheSecurite"
        Me.Text = "Fiche de Sécurité"
        CType(Me.DataGridViewReport, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents DataGridViewReport As System.Windows.Forms.DataGridView
    Friend WithEvents LabelEtat As System.Windows.Forms.Label
    Friend WithEvents ButtonPrinter As System.Windows.Forms.Button

End Class
