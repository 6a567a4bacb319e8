<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrintReport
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

    'REMARQUE : la procĂ©dure suivante est requise par le Concepteur Windows Form
    'Elle peut ÍŽtre modifiĂ©e Ă  l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.DataGridViewReport = New System.Windows.Forms.DataGridView()
        Me.ComboBoxCategories = New System.Windows.Forms.ComboBox()
        Me.ButtonPrinter = New System.Windows.Forms.Button()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.LabelEtat = New System.Windows.Forms.Label()
        Me.ComboBoxCourses = New System.Windows.Forms.ComboBox()
        CType(Me.DataGridViewReport, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridViewReport
        '
        Me.DataGridViewReport.AllowUserToOrderColumns = True
        Me.DataGridViewReport.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewReport.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewReport.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewReport.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewReport.Location = New System.Drawing.Point(144, 12)
        Me.DataGridViewReport.Name = "DataGridViewReport"
        Me.DataGridViewReport.ReadOnly = True
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewReport.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewReport.RowHeadersVisible = False
        Me.DataGridViewReport.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        Me.DataGridViewReport.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridViewReport.Size = New System.Drawing.Size(833, 538)
        Me.DataGridViewReport.TabIndex = 0
        '
        'ComboBoxCategories
        '
        Me.ComboBoxCategories.FormattingEnabled = True
        Me.ComboBoxCategories.Location = New System.Drawing.Point(12, 12)
        Me.ComboBoxCategories.Name = "ComboBoxCategories"
        Me.ComboBoxCategories.Size = New System.Drawing.Size(121, 21)
        Me.ComboBoxCategories.TabIndex = 1
        '
        'ButtonPrinter
        '
        Me.ButtonPrinter.Location = New System.Drawing.Point(12, 81)
        Me.ButtonPrinter.Name = "ButtonPrinter"
        Me.ButtonPrinter.Size = New System.Drawing.Size(120, 37)
        Me.ButtonPrinter.TabIndex = 2
        Me.ButtonPrinter.UseVisualStyleBackColor = True
        '
        'LabelEtat
        '
        Me.LabelEtat.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelEtat.Location = New System.Drawing.Point(144, 12)
        Me.LabelEtat.Name = "LabelEtat"
        Me.LabelEtat.Size = New System.Drawing.Size(633, 46)
        Me.LabelEtat.TabIndex = 3
        Me.LabelEtat.Text = "Printing Example"
        Me.LabelEtat.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ComboBoxCourses
        '
        Me.ComboBoxCourses.FormattingEnabled = True
        Me.ComboBoxCourses.Location = New System.Drawing.Point(12, 39)
        Me.ComboBoxCourses.Name = "ComboBoxCourses"
        Me.ComboBoxCourses.Size = New System.Drawing.Size(121, 21)
        Me.ComboBoxCourses.TabIndex = 4
        '
        'PrintReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 562)
        Me.Controls.Add(Me.ComboBoxCourses)
        Me.Controls.Add(Me.LabelEtat)
        Me.Controls.Add(Me.ButtonPrinter)
        Me.Controls.Add(Me.ComboBoxCategories)
        Me.Controls.Add(Me.DataGridViewReport)
        Me.Name = "PrintReport"
        Me.Text = "Feuille Emargement"
        CType(Me.DataGridViewReport, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridViewReport As System.Windows.Forms.DataGridView
    Friend WithEvents ComboBoxCategories As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonPrinter As System.Windows.Forms.Button
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents LabelEtat As System.Windows.Forms.Label
    Friend WithEvents ComboBoxCourses As System.Windows.Forms.ComboBox
End Class
