<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrintClassementClubDetail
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
        Dim DataGridViewCellStyle58 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle59 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle60 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle61 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle64 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle65 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle66 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle71 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle72 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle73 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle62 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle63 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle67 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle68 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle69 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle70 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle74 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle75 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle76 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle77 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle78 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle79 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle80 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle81 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.DataGridViewReportHeader = New System.Windows.Forms.DataGridView()
        Me.LIBELLE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LIBPOUSSINS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LIBPUPILLES = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LIBBENJAMINS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LIBMINIMES = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LIBPTSPROVISOIRE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LIBPTSRETENUE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LabelEtat = New System.Windows.Forms.Label()
        Me.DataGridViewReportClub = New System.Windows.Forms.DataGridView()
        Me.Club = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TOTAL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PTSPROV = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PTSRET = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewReportLigne = New System.Windows.Forms.DataGridView()
        Me.COURSES = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PU1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PU2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BE1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BE2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MI = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PTSPROVISOIRE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PTSRETENUE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewReportArbitre = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.DataGridViewReportHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewReportClub, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewReportLigne, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewReportArbitre, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PrintDocument1
        '
        '
        'DataGridViewReportHeader
        '
        Me.DataGridViewReportHeader.AllowUserToAddRows = False
        Me.DataGridViewReportHeader.AllowUserToOrderColumns = True
        Me.DataGridViewReportHeader.AllowUserToResizeColumns = False
        Me.DataGridViewReportHeader.AllowUserToResizeRows = False
        Me.DataGridViewReportHeader.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewReportHeader.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        DataGridViewCellStyle58.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle58.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle58.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle58.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle58.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle58.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle58.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewReportHeader.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle58
        Me.DataGridViewReportHeader.ColumnHeadersHeight = 40
        Me.DataGridViewReportHeader.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridViewReportHeader.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.LIBELLE, Me.LIBPOUSSINS, Me.LIBPUPILLES, Me.LIBBENJAMINS, Me.LIBMINIMES, Me.LIBPTSPROVISOIRE, Me.LIBPTSRETENUE})
        DataGridViewCellStyle59.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle59.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle59.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle59.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle59.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle59.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewReportHeader.DefaultCellStyle = DataGridViewCellStyle59
        Me.DataGridViewReportHeader.Location = New System.Drawing.Point(2, 43)
        Me.DataGridViewReportHeader.Name = "DataGridViewReportHeader"
        Me.DataGridViewReportHeader.ReadOnly = True
        DataGridViewCellStyle60.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle60.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle60.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle60.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle60.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle60.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle60.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewReportHeader.RowHeadersDefaultCellStyle = DataGridViewCellStyle60
        Me.DataGridViewReportHeader.RowHeadersVisible = False
        Me.DataGridViewReportHeader.RowHeadersWidth = 900
        Me.DataGridViewReportHeader.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridViewReportHeader.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DataGridViewReportHeader.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridViewReportHeader.Size = New System.Drawing.Size(900, 40)
        Me.DataGridViewReportHeader.TabIndex = 11
        Me.DataGridViewReportHeader.Visible = False
        '
        'LIBELLE
        '
        Me.LIBELLE.Frozen = True
        Me.LIBELLE.HeaderText = ""
        Me.LIBELLE.Name = "LIBELLE"
        Me.LIBELLE.ReadOnly = True
        Me.LIBELLE.Width = 120
        '
        'LIBPOUSSINS
        '
        Me.LIBPOUSSINS.Frozen = True
        Me.LIBPOUSSINS.HeaderText = "POUSSINS"
        Me.LIBPOUSSINS.Name = "LIBPOUSSINS"
        Me.LIBPOUSSINS.ReadOnly = True
        Me.LIBPOUSSINS.Width = 75
        '
        'LIBPUPILLES
        '
        Me.LIBPUPILLES.Frozen = True
        Me.LIBPUPILLES.HeaderText = "PUPILLES"
        Me.LIBPUPILLES.Name = "LIBPUPILLES"
        Me.LIBPUPILLES.ReadOnly = True
        Me.LIBPUPILLES.Width = 150
        '
        'LIBBENJAMINS
        '
        Me.LIBBENJAMINS.Frozen = True
        Me.LIBBENJAMINS.HeaderText = "BENJAMINS"
        Me.LIBBENJAMINS.Name = "LIBBENJAMINS"
        Me.LIBBENJAMINS.ReadOnly = True
        Me.LIBBENJAMINS.Width = 150
        '
        'LIBMINIMES
        '
        DataGridViewCellStyle61.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.LIBMINIMES.DefaultCellStyle = DataGridViewCellStyle61
        Me.LIBMINIMES.Frozen = True
        Me.LIBMINIMES.HeaderText = "MINIMES"
        Me.LIBMINIMES.Name = "LIBMINIMES"
        Me.LIBMINIMES.ReadOnly = True
        Me.LIBMINIMES.Width = 75
        '
        'LIBPTSPROVISOIRE
        '
        Me.LIBPTSPROVISOIRE.Frozen = True
        Me.LIBPTSPROVISOIRE.HeaderText = "Nb Points Provisoire"
        Me.LIBPTSPROVISOIRE.Name = "LIBPTSPROVISOIRE"
        Me.LIBPTSPROVISOIRE.ReadOnly = True
        Me.LIBPTSPROVISOIRE.Width = 75
        '
        'LIBPTSRETENUE
        '
        Me.LIBPTSRETENUE.Frozen = True
        Me.LIBPTSRETENUE.HeaderText = "Nb Points Retenu"
        Me.LIBPTSRETENUE.Name = "LIBPTSRETENUE"
        Me.LIBPTSRETENUE.ReadOnly = True
        Me.LIBPTSRETENUE.Width = 75
        '
        'LabelEtat
        '
        Me.LabelEtat.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelEtat.Location = New System.Drawing.Point(8, 7)
        Me.LabelEtat.Name = "LabelEtat"
        Me.LabelEtat.Size = New System.Drawing.Size(268, 33)
        Me.LabelEtat.TabIndex = 10
        Me.LabelEtat.Text = "Printing Example"
        Me.LabelEtat.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'DataGridViewReportClub
        '
        Me.DataGridViewReportClub.AllowUserToAddRows = False
        Me.DataGridViewReportClub.AllowUserToOrderColumns = True
        Me.DataGridViewReportClub.AllowUserToResizeColumns = False
        Me.DataGridViewReportClub.AllowUserToResizeRows = False
        DataGridViewCellStyle62.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewReportClub.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle62
        Me.DataGridViewReportClub.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewReportClub.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        DataGridViewCellStyle63.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle63.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle63.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle63.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle63.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle63.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle63.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewReportClub.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle63
        Me.DataGridViewReportClub.ColumnHeadersHeight = 40
        Me.DataGridViewReportClub.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridViewReportClub.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Club, Me.TOTAL, Me.PTSPROV, Me.PTSRET})
        DataGridViewCellStyle64.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle64.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle64.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle64.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle64.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle64.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle64.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewReportClub.DefaultCellStyle = DataGridViewCellStyle64
        Me.DataGridViewReportClub.Location = New System.Drawing.Point(2, 175)
        Me.DataGridViewReportClub.Name = "DataGridViewReportClub"
        Me.DataGridViewReportClub.ReadOnly = True
        DataGridViewCellStyle65.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle65.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle65.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle65.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle65.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle65.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle65.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewReportClub.RowHeadersDefaultCellStyle = DataGridViewCellStyle65
        Me.DataGridViewReportClub.RowHeadersVisible = False
        Me.DataGridViewReportClub.RowHeadersWidth = 900
        Me.DataGridViewReportClub.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle66.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewReportClub.RowsDefaultCellStyle = DataGridViewCellStyle66
        Me.DataGridViewReportClub.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewReportClub.RowTemplate.Height = 40
        Me.DataGridViewReportClub.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DataGridViewReportClub.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridViewReportClub.Size = New System.Drawing.Size(900, 40)
        Me.DataGridViewReportClub.TabIndex = 12
        Me.DataGridViewReportClub.Visible = False
        '
        'Club
        '
        DataGridViewCellStyle71.BackColor = System.Drawing.Color.Yellow
        DataGridViewCellStyle71.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle71.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle71.SelectionBackColor = System.Drawing.Color.Yellow
        DataGridViewCellStyle71.SelectionForeColor = System.Drawing.Color.Black
        Me.Club.DefaultCellStyle = DataGridViewCellStyle71
        Me.Club.Frozen = True
        Me.Club.HeaderText = "Club"
        Me.Club.Name = "Club"
        Me.Club.ReadOnly = True
        Me.Club.Width = 420
        '
        'TOTAL
        '
        DataGridViewCellStyle72.BackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle72.SelectionBackColor = System.Drawing.Color.Silver
        Me.TOTAL.DefaultCellStyle = DataGridViewCellStyle72
        Me.TOTAL.Frozen = True
        Me.TOTAL.HeaderText = "Total"
        Me.TOTAL.Name = "TOTAL"
        Me.TOTAL.ReadOnly = True
        Me.TOTAL.Width = 150
        '
        'PTSPROV
        '
        DataGridViewCellStyle73.BackColor = System.Drawing.Color.Gray
        DataGridViewCellStyle73.SelectionBackColor = System.Drawing.Color.Gray
        Me.PTSPROV.DefaultCellStyle = DataGridViewCellStyle73
        Me.PTSPROV.Frozen = True
        Me.PTSPROV.HeaderText = "Pts Provisoires"
        Me.PTSPROV.Name = "PTSPROV"
        Me.PTSPROV.ReadOnly = True
        Me.PTSPROV.Width = 75
        '
        'PTSRET
        '
        Me.PTSRET.Frozen = True
        Me.PTSRET.HeaderText = "Pts Retenues"
        Me.PTSRET.Name = "PTSRET"
        Me.PTSRET.ReadOnly = True
        Me.PTSRET.Width = 75
        '
        'DataGridViewReportLigne
        '
        Me.DataGridViewReportLigne.AllowUserToAddRows = False
        Me.DataGridViewReportLigne.AllowUserToOrderColumns = True
        Me.DataGridViewReportLigne.AllowUserToResizeColumns = False
        Me.DataGridViewReportLigne.AllowUserToResizeRows = False
        DataGridViewCellStyle78.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewReportLigne.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle78
        Me.DataGridViewReportLigne.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewReportLigne.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        DataGridViewCellStyle67.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle67.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle67.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle67.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle67.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle67.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle67.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewReportLigne.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle67
        Me.DataGridViewReportLigne.ColumnHeadersHeight = 40
        Me.DataGridViewReportLigne.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridViewReportLigne.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.COURSES, Me.PO, Me.PU1, Me.PU2, Me.BE1, Me.BE2, Me.MI, Me.PTSPROVISOIRE, Me.PTSRETENUE})
        DataGridViewCellStyle68.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle68.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle68.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle68.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle68.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle68.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle68.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewReportLigne.DefaultCellStyle = DataGridViewCellStyle68
        Me.DataGridViewReportLigne.Location = New System.Drawing.Point(2, 87)
        Me.DataGridViewReportLigne.Name = "DataGridViewReportLigne"
        Me.DataGridViewReportLigne.ReadOnly = True
        DataGridViewCellStyle69.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle69.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle69.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle69.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle69.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle69.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle69.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewReportLigne.RowHeadersDefaultCellStyle = DataGridViewCellStyle69
        Me.DataGridViewReportLigne.RowHeadersVisible = False
        Me.DataGridViewReportLigne.RowHeadersWidth = 900
        Me.DataGridViewReportLigne.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle70.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewReportLigne.RowsDefaultCellStyle = DataGridViewCellStyle70
        Me.DataGridViewReportLigne.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewReportLigne.RowTemplate.Height = 20
        Me.DataGridViewReportLigne.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DataGridViewReportLigne.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridViewReportLigne.Size = New System.Drawing.Size(900, 40)
        Me.DataGridViewReportLigne.TabIndex = 13
        Me.DataGridViewReportLigne.Visible = False
        '
        'COURSES
        '
        Me.COURSES.Frozen = True
        Me.COURSES.HeaderText = "Courses"
        Me.COURSES.Name = "COURSES"
        Me.COURSES.ReadOnly = True
        Me.COURSES.Width = 120
        '
        'PO
        '
        Me.PO.Frozen = True
        Me.PO.HeaderText = "PO"
        Me.PO.Name = "PO"
        Me.PO.ReadOnly = True
        Me.PO.Width = 75
        '
        'PU1
        '
        Me.PU1.Frozen = True
        Me.PU1.HeaderText = "PU1"
        Me.PU1.Name = "PU1"
        Me.PU1.ReadOnly = True
        Me.PU1.Width = 75
        '
        'PU2
        '
        Me.PU2.Frozen = True
        Me.PU2.HeaderText = "PU2"
        Me.PU2.Name = "PU2"
        Me.PU2.ReadOnly = True
        Me.PU2.Width = 75
        '
        'BE1
        '
        Me.BE1.Frozen = True
        Me.BE1.HeaderText = "BE1"
        Me.BE1.Name = "BE1"
        Me.BE1.ReadOnly = True
        Me.BE1.Width = 75
        '
        'BE2
        '
        Me.BE2.Frozen = True
        Me.BE2.HeaderText = "BE2"
        Me.BE2.Name = "BE2"
        Me.BE2.ReadOnly = True
        Me.BE2.Width = 75
        '
        'MI
        '
        Me.MI.Frozen = True
        Me.MI.HeaderText = "MI"
        Me.MI.Name = "MI"
        Me.MI.ReadOnly = True
        Me.MI.Width = 75
        '
        'PTSPROVISOIRE
        '
        DataGridViewCellStyle74.BackColor = System.Drawing.Color.Gray
        DataGridViewCellStyle74.SelectionBackColor = System.Drawing.Color.Gray
        Me.PTSPROVISOIRE.DefaultCellStyle = DataGridViewCellStyle74
        Me.PTSPROVISOIRE.Frozen = True
        Me.PTSPROVISOIRE.HeaderText = "SUMPROVISOIRE"
        Me.PTSPROVISOIRE.Name = "PTSPROVISOIRE"
        Me.PTSPROVISOIRE.ReadOnly = True
        Me.PTSPROVISOIRE.Width = 75
        '
        'PTSRETENUE
        '
        Me.PTSRETENUE.Frozen = True
        Me.PTSRETENUE.HeaderText = "SUMRETENUE"
        Me.PTSRETENUE.Name = "PTSRETENUE"
        Me.PTSRETENUE.ReadOnly = True
        Me.PTSRETENUE.Width = 75
        '
        'DataGridViewReportArbitre
        '
        Me.DataGridViewReportArbitre.AllowUserToAddRows = False
        Me.DataGridViewReportArbitre.AllowUserToOrderColumns = True
        Me.DataGridViewReportArbitre.AllowUserToResizeColumns = False
        Me.DataGridViewReportArbitre.AllowUserToResizeRows = False
        DataGridViewCellStyle75.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewReportArbitre.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle75
        Me.DataGridViewReportArbitre.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewReportArbitre.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        DataGridViewCellStyle76.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle76.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle76.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle76.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle76.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle76.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle76.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewReportArbitre.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle76
        Me.DataGridViewReportArbitre.ColumnHeadersHeight = 40
        Me.DataGridViewReportArbitre.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridViewReportArbitre.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9})
        DataGridViewCellStyle77.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle77.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle77.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle77.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle77.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle77.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle77.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewReportArbitre.DefaultCellStyle = DataGridViewCellStyle77
        Me.DataGridViewReportArbitre.Location = New System.Drawing.Point(2, 131)
        Me.DataGridViewReportArbitre.Name = "DataGridViewReportArbitre"
        Me.DataGridViewReportArbitre.ReadOnly = True
        DataGridViewCellStyle79.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle79.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle79.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle79.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle79.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle79.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle79.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewReportArbitre.RowHeadersDefaultCellStyle = DataGridViewCellStyle79
        Me.DataGridViewReportArbitre.RowHeadersVisible = False
        Me.DataGridViewReportArbitre.RowHeadersWidth = 900
        Me.DataGridViewReportArbitre.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle80.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewReportArbitre.RowsDefaultCellStyle = DataGridViewCellStyle80
        Me.DataGridViewReportArbitre.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewReportArbitre.RowTemplate.Height = 20
        Me.DataGridViewReportArbitre.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DataGridViewReportArbitre.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridViewReportArbitre.Size = New System.Drawing.Size(900, 40)
        Me.DataGridViewReportArbitre.TabIndex = 14
        Me.DataGridViewReportArbitre.Visible = False
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.Frozen = True
        Me.DataGridViewTextBoxColumn1.HeaderText = "Arbitre"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 120
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.Frozen = True
        Me.DataGridViewTextBoxColumn2.HeaderText = "POINTS"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 450
        '
        'DataGridViewTextBoxColumn8
        '
        DataGridViewCellStyle81.BackColor = System.Drawing.Color.Gray
        DataGridViewCellStyle81.SelectionBackColor = System.Drawing.Color.Gray
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle81
        Me.DataGridViewTextBoxColumn8.Frozen = True
        Me.DataGridViewTextBoxColumn8.HeaderText = "SUMPROVISOIRE"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Width = 75
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.Frozen = True
        Me.DataGridViewTextBoxColumn9.HeaderText = "SUMRETENUE"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.Width = 75
        '
        'PrintClassementClubDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(904, 262)
        Me.Controls.Add(Me.DataGridViewReportArbitre)
        Me.Controls.Add(Me.DataGridViewReportClub)
        Me.Controls.Add(Me.DataGridViewReportHeader)
        Me.Controls.Add(Me.LabelEtat)
        Me.Controls.Add(Me.DataGridViewReportLigne)
        Me.Name = "PrintClassementClubDetail"
        Me.Text = "Form1"
        CType(Me.DataGridViewReportHeader, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewReportClub, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewReportLigne, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewReportArbitre, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents DataGridViewReportHeader As System.Windows.Forms.DataGridView
    Friend WithEvents LabelEtat As System.Windows.Forms.Label
    Friend WithEvents DataGridViewReportClub As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewReportLigne As System.Windows.Forms.DataGridView
    Friend WithEvents LIBELLE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LIBPOUSSINS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LIBPUPILLES As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LIBBENJAMINS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LIBMINIMES As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LIBPTSPROVISOIRE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LIBPTSRETENUE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents COURSES As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PU1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PU2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BE1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BE2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MI As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PTSPROVISOIRE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PTSRETENUE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Club As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TOTAL As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PTSPROV As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PTSRET As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewReportArbitre As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
