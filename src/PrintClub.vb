' Lists every Club entry of the data folder's LstClubs.xml in a grid, with its runner count for
' each enabled category and optionally its team status, adds a totals row, then opens a print
' preview of that grid and closes itself. The Load handler builds the columns and rows before the
' preview is shown. Showing the preview runs BeginPrint, which reads the finished grid and splits
' it into pages stored in the pages dictionary. PrintPage then draws one page per call, using a
' static index to resume where the previous call stopped, and it treats the grid's last row as the
' totals row. The menu form FormMenuGENE is disabled by the parameterised constructor and
' re-enabled when this form closes.
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Xml


''' <summary>
''' The form's grid is also the source of its printout: the grid's column widths and row heights
''' decide both what the preview shows and how the report is cut into pages.
''' </summary>
Public Class PrintClub

#Region " Plumbing "

    ''' <summary>
    ''' Describes one printed page as a rectangle of grid cells: columns and rows are counts, and
    ''' startCol and startRow are the first grid column and row indexes drawn on it.
    ''' </summary>
    Private Structure pageDetails
        Public columns, rows, startCol, startRow As Integer
    End Structure

    ''' <summary>
    ''' Summed width of the columns on the page being drawn, recomputed for each page and used to
    ''' centre the table horizontally.
    ''' </summary>
    Private iLongueurWith As Integer
    ''' <summary>
    ''' Pages are keyed in print order, key = row band × maxPagesWide + column slice, so one band of
    ''' rows is printed left to right before the next band starts; the dictionary is rebuilt in
    ''' BeginPrint.
    ''' </summary>
    Private pages As Dictionary(Of Integer, pageDetails)
    ''' <summary>
    ''' Number of column slices across and of row bands down, both computed in BeginPrint.
    ''' </summary>
    Private maxPagesWide, maxPagesTall As Integer

#End Region

    ''' <summary>
    ''' Sets only the report title and leaves the menu form's state alone, yet closing this form
    ''' still enables and activates that menu form.
    ''' </summary>
    Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        LabelEtat.Text = "Liste des Clubs"
    End Sub

    ''' <summary>
    ''' Builds the same form but also locks the menu form while this one is alive and keeps this
    ''' form hidden, so only the preview opened during Load is seen.
    ''' </summary>
    Sub New(ByRef pVariable As String)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        LabelEtat.Text = "Liste des Clubs"

        ' The FormClosing handler re-enables the menu form; this pairing keeps the menu from
        ' staying locked after the report closes.
        FormMenuGENE.Enabled = False
        Me.Visible = False
    End Sub


    Private Sub PrintClub_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Runs after the Close posted at the end of the Load handler, restoring the menu form that the
    ''' second constructor disabled.
    ''' </summary>
    Private Sub PrintClub_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        FormMenuGENE.Enabled = True
        FormMenuGENE.Activate()
    End Sub


    ''' <summary>
    ''' Builds the grid, fills it from the XML file, adds the totals row, then shows the preview
    ''' modally; the form closes once the preview is dismissed.
    ''' </summary>
    Private Sub DataGridViewReport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Specifies that the cursor is to display the state the application is busy.
        Cursor.Current = Cursors.WaitCursor
        ' BeginPrint uses the 25 pixel row height and the 40 pixel header height to fit rows on a
        ' page, so changing either changes the pagination.
        Me.DataGridViewReport.RowTemplate.Height = 25
        Me.DataGridViewReport.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        Me.DataGridViewReport.ColumnHeadersHeight = 40

        Me.DataGridViewReport.ReadOnly = False

        DataGridViewReport.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewReport.AllowUserToResizeColumns = False
        DataGridViewReport.AllowUserToResizeRows = False
        DataGridViewReport.AllowUserToAddRows = False
        DataGridViewReport.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 14, FontStyle.Bold, GraphicsUnit.Pixel)
        DataGridViewReport.RowsDefaultCellStyle.Font = New Font("Arial", 12, FontStyle.Regular, GraphicsUnit.Pixel)

        ' The Name column is always created first, so it is grid column 0 and is leftmost on the
        ' first slice of pages.
        DataGridViewReport.ColumnCount = 1
        DataGridViewReport.Columns(0).Name = "Name"
        DataGridViewReport.Columns("Name").HeaderText = "Nom Club"
        DataGridViewReport.Columns("Name").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewReport.Columns("Name").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewReport.Columns("Name").ReadOnly = True

        ' A category column exists only when FormMenuGENE's dictionaryCategories1 holds a non-zero
        ' value for its key. Each such column is fixed at 60 pixels so its printed width is
        ' predictable, and the order of these blocks is the column order on paper.
        If FormMenuGENE.dictionaryCategories1("PRE-LICENCIES") <> 0 Then
            DataGridViewReport.ColumnCount = DataGridViewReport.ColumnCount + 1
            DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).Name = "PL"
            DataGridViewReport.Columns("PL").HeaderText = "Pré-Licencié"
            DataGridViewReport.Columns("PL").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridViewReport.Columns("PL").AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            DataGridViewReport.Columns("PL").ReadOnly = True
            DataGridViewReport.Columns("PL").Width = 60
        End If
        If FormMenuGENE.dictionaryCategories1("POUSSINS") <> 0 Then
            DataGridViewReport.ColumnCount = DataGridViewReport.ColumnCount + 1
            DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).Name = "PO"
            DataGridViewReport.Columns("PO").HeaderText = "Poussins"
            DataGridViewReport.Columns("PO").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridViewReport.Columns("PO").AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            DataGridViewReport.Columns("PO").ReadOnly = True
            DataGridViewReport.Columns("PO").Width = 60
        End If
        If FormMenuGENE.dictionaryCategories1("PUPILLES") <> 0 Then
            DataGridViewReport.ColumnCount = DataGridViewReport.ColumnCount + 1
            DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).Name = "PU"
            DataGridViewReport.Columns("PU").HeaderText = "Pupilles"
            DataGridViewReport.Columns("PU").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridViewReport.Columns("PU").AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            DataGridViewReport.Columns("PU").ReadOnly = True
            DataGridViewReport.Columns("PU").Width = 60
        End If
        If FormMenuGENE.dictionaryCategories1("BENJAMINS") <> 0 Then
            DataGridViewReport.ColumnCount = DataGridViewReport.ColumnCount + 1
            DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).Name = "BE"
            DataGridViewReport.Columns("BE").HeaderText = "Benjamins"
            DataGridViewReport.Columns("BE").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridViewReport.Columns("BE").AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            DataGridViewReport.Columns("BE").ReadOnly = True
            DataGridViewReport.Columns("BE").Width = 60
        End If
        If FormMenuGENE.dictionaryCategories1("BENJAMINS-G") <> 0 Then
            DataGridViewReport.ColumnCount = DataGridViewReport.ColumnCount + 1
            DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).Name = "BE-G"
            DataGridViewReport.Columns("BE-G").HeaderText = "Benjamins Garcons"
            DataGridViewReport.Columns("BE-G").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridViewReport.Columns("BE-G").AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            DataGridViewReport.Columns("BE-G").ReadOnly = True
            DataGridViewReport.Columns("BE-G").Width = 60
        End If
        If FormMenuGENE.dictionaryCategories1("BENJAMINS-F") <> 0 Then
            DataGridViewReport.ColumnCount = DataGridViewReport.ColumnCount + 1
            DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).Name = "BE-F"
            DataGridViewReport.Columns("BE-F").HeaderText = "Benjamins Filles"
            DataGridViewReport.Columns("BE-F").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridViewReport.Columns("BE-F").AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            DataGridViewReport.Columns("BE-F").ReadOnly = True
            DataGridViewReport.Columns("BE-F").Width = 60
        End If
        If FormMenuGENE.dictionaryCategories1("MINIMES") <> 0 Then
            DataGridViewReport.ColumnCount = DataGridViewReport.ColumnCount + 1
            DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).Name = "MI"
            DataGridViewReport.Columns("MI").HeaderText = "Minimes"
            DataGridViewReport.Columns("MI").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridViewReport.Columns("MI").AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            DataGridViewReport.Columns("MI").ReadOnly = True
            DataGridViewReport.Columns("MI").Width = 60
        End If
        If FormMenuGENE.dictionaryCategories1("MINIMES-G") <> 0 Then
            DataGridViewReport.ColumnCount = DataGridViewReport.ColumnCount + 1
            DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).Name = "MI-G"
            DataGridViewReport.Columns("MI-G").HeaderText = "Minimes Garcons"
            DataGridViewReport.Columns("MI-G").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridViewReport.Columns("MI-G").AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            DataGridViewReport.Columns("MI-G").ReadOnly = True
            DataGridViewReport.Columns("MI-G").Width = 60
        End If
        If FormMenuGENE.dictionaryCategories1("MINIMES-F") <> 0 Then
            DataGridViewReport.ColumnCount = DataGridViewReport.ColumnCount + 1
            DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).Name = "MI-F"
            DataGridViewReport.Columns("MI-F").HeaderText = "Minimes Filles"
            DataGridViewReport.Columns("MI-F").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridViewReport.Columns("MI-F").AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            DataGridViewReport.Columns("MI-F").ReadOnly = True
            DataGridViewReport.Columns("MI-F").Width = 60
        End If
        ' The team column is added last, at 65 pixels, and only when the team option on the menu
        ' form is checked; the row loop and the sort below test the same radio button, so they
        ' match this column's presence.
        If (FormMenuGENE.RadioButtonEquipeOUI.Checked) Then
            DataGridViewReport.ColumnCount = DataGridViewReport.ColumnCount + 1
            DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).Name = "EQUIPE"
            DataGridViewReport.Columns("EQUIPE").Width = 65
            DataGridViewReport.Columns("EQUIPE").HeaderText = "Equipe"
            DataGridViewReport.Columns("EQUIPE").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridViewReport.Columns("EQUIPE").AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            DataGridViewReport.Columns("EQUIPE").ReadOnly = True
        End If

        Dim xDom As New XmlDocument
        ' Clearing the resolver keeps the loader from fetching external entities or DTDs
        ' referenced by the file.
        xDom.XmlResolver = Nothing
        ' The file is read from the directory held by FormMenuGENE; a missing or malformed file
        ' raises an exception out of Load.
        xDom.Load(FormMenuGENE.sGlobalDirectoryPathDATA + "\LstClubs.xml")
        Dim xNode As XmlNode
        Dim rowNum As Integer
        ' Running totals per category, built while reading the clubs and written into the final
        ' totals row.
        Dim gTotalPL, gTotalPO, gTotalPU, gTotalBE, gTotalBE_G, gTotalBE_F, gTotalMI, gTotalMI_G, gTotalMI_F As Integer
        gTotalPL = 0
        gTotalPO = 0
        gTotalPU = 0
        gTotalBE = 0
        gTotalBE_G = 0
        gTotalBE_F = 0
        gTotalMI = 0
        gTotalMI_G = 0
        gTotalMI_F = 0

        ' Each Club element under CLUBS becomes one grid row, kept in file order until the sort
        ' below.
        For Each xNode In xDom.SelectNodes("//CLUBS/Club")
            rowNum = DataGridViewReport.Rows.Add()
            DataGridViewReport.Rows(rowNum).Cells("Name").Value = xNode.Attributes.ItemOf("Name").Value
            ' A missing attribute leaves its cell empty and adds nothing to the total. A value of
            ' 0 is counted but shown blank: PL="0" gives an empty cell, while PL="3" shows 3 and
            ' raises gTotalPL by 3.
            If Not xNode.Attributes.ItemOf("PL") Is Nothing Then
                gTotalPL += CInt(xNode.Attributes.ItemOf("PL").Value)
                If xNode.Attributes.ItemOf("PL").Value = 0 Then
                    DataGridViewReport.Rows(rowNum).Cells("PL").Value = ""
                Else
                    DataGridViewReport.Rows(rowNum).Cells("PL").Value = xNode.Attributes.ItemOf("PL").Value
                End If
            End If
            If Not xNode.Attributes.ItemOf("PO") Is Nothing Then
                gTotalPO += CInt(xNode.Attributes.ItemOf("PO").Value)
                If xNode.Attributes.ItemOf("PO").Value = 0 Then
                    DataGridViewReport.Rows(rowNum).Cells("PO").Value = ""
                Else
                    DataGridViewReport.Rows(rowNum).Cells("PO").Value = xNode.Attributes.ItemOf("PO").Value
                End If
            End If
            If Not xNode.Attributes.ItemOf("PU") Is Nothing Then
                gTotalPU += CInt(xNode.Attributes.ItemOf("PU").Value)
                If xNode.Attributes.ItemOf("PU").Value = 0 Then
                    DataGridViewReport.Rows(rowNum).Cells("PU").Value = ""
                Else
                    DataGridViewReport.Rows(rowNum).Cells("PU").Value = xNode.Attributes.ItemOf("PU").Value
                End If
            End If
            If Not xNode.Attributes.ItemOf("BE") Is Nothing Then
                gTotalBE += CInt(xNode.Attributes.ItemOf("BE").Value)
                If xNode.Attributes.ItemOf("BE").Value = 0 Then
                    DataGridViewReport.Rows(rowNum).Cells("BE").Value = ""
                Else
                    DataGridViewReport.Rows(rowNum).Cells("BE").Value = xNode.Attributes.ItemOf("BE").Value
                End If
            End If
            If Not xNode.Attributes.ItemOf("BE-G") Is Nothing Then
                gTotalBE_G += CInt(xNode.Attributes.ItemOf("BE-G").Value)
                If xNode.Attributes.ItemOf("BE-G").Value = 0 Then
                    DataGridViewReport.Rows(rowNum).Cells("BE-G").Value = ""
                Else
                    DataGridViewReport.Rows(rowNum).Cells("BE-G").Value = xNode.Attributes.ItemOf("BE-G").Value
                End If
            End If
            If Not xNode.Attributes.ItemOf("BE-F") Is Nothing Then
                gTotalBE_F += CInt(xNode.Attributes.ItemOf("BE-F").Value)
                If xNode.Attributes.ItemOf("BE-F").Value = 0 Then
                    DataGridViewReport.Rows(rowNum).Cells("BE-F").Value = ""
                Else
                    DataGridViewReport.Rows(rowNum).Cells("BE-F").Value = xNode.Attributes.ItemOf("BE-F").Value
                End If
            End If
            If Not xNode.Attributes.ItemOf("MI") Is Nothing Then
                gTotalMI += CInt(xNode.Attributes.ItemOf("MI").Value)
                If xNode.Attributes.ItemOf("MI").Value = 0 Then
                    DataGridViewReport.Rows(rowNum).Cells("MI").Value = ""
                Else
                    DataGridViewReport.Rows(rowNum).Cells("MI").Value = xNode.Attributes.ItemOf("MI").Value
                End If
            End If
            If Not xNode.Attributes.ItemOf("MI-G") Is Nothing Then
                gTotalMI_G += CInt(xNode.Attributes.ItemOf("MI-G").Value)
                If xNode.Attributes.ItemOf("MI-G").Value = 0 Then
                    DataGridViewReport.Rows(rowNum).Cells("MI-G").Value = ""
                Else
                    DataGridViewReport.Rows(rowNum).Cells("MI-G").Value = xNode.Attributes.ItemOf("MI-G").Value
                End If
            End If
            If Not xNode.Attributes.ItemOf("MI-F") Is Nothing Then
                gTotalMI_F += CInt(xNode.Attributes.ItemOf("MI-F").Value)
                If xNode.Attributes.ItemOf("MI-F").Value = 0 Then
                    DataGridViewReport.Rows(rowNum).Cells("MI-F").Value = ""
                Else
                    DataGridViewReport.Rows(rowNum).Cells("MI-F").Value = xNode.Attributes.ItemOf("MI-F").Value
                End If
            End If
            If (FormMenuGENE.RadioButtonEquipeOUI.Checked) Then
                ' A club whose EquipeComplete is 5 or more shows COMPLET; below that the raw
                ' number is shown, so 3 shows "3".
                If CInt(xNode.Attributes.ItemOf("EquipeComplete").Value) >= 5 Then
                    DataGridViewReport.Rows(rowNum).Cells("EQUIPE").Value = "COMPLET"
                Else
                    DataGridViewReport.Rows(rowNum).Cells("EQUIPE").Value = xNode.Attributes.ItemOf("EquipeComplete").Value
                End If
            End If
        Next xNode

        ' Desactive Trier par colonne
        Dim column As Object
        ' Column is typed Object, so SortMode is set through late binding. NotSortable stops
        ' header clicks from reordering rows, while the programmatic Sort below still applies.
        For Each column In Me.DataGridViewReport.Columns
            column.SortMode = DataGridViewColumnSortMode.NotSortable
        Next column

        ' Sorting happens before the totals row is added, so that row stays last, which is how
        ' PrintPage finds it. With the team column, rows are ordered by its cell values
        ' descending; otherwise they are ordered by club name ascending.
        If (FormMenuGENE.RadioButtonEquipeOUI.Checked) Then
            DataGridViewReport.Sort(DataGridViewReport.Columns("EQUIPE"), ListSortDirection.Descending)
        Else
            DataGridViewReport.Sort(DataGridViewReport.Columns("NAME"), ListSortDirection.Ascending)
        End If

        ' The totals row uses the same blank-for-zero rule as the club rows and is filled only for
        ' category columns that exist.
        rowNum = DataGridViewReport.Rows.Add()
        If (DataGridViewReport.Columns.Contains("PL")) Then
            If gTotalPL = 0 Then
                DataGridViewReport.Rows(rowNum).Cells("PL").Value = ""
            Else
                DataGridViewReport.Rows(rowNum).Cells("PL").Value = gTotalPL
            End If
        End If
        If (DataGridViewReport.Columns.Contains("PO")) Then
            If gTotalPO = 0 Then
                DataGridViewReport.Rows(rowNum).Cells("PO").Value = ""
            Else
                DataGridViewReport.Rows(rowNum).Cells("PO").Value = gTotalPO
            End If
        End If
        If (DataGridViewReport.Columns.Contains("PU")) Then
            If gTotalPU = 0 Then
                DataGridViewReport.Rows(rowNum).Cells("PU").Value = ""
            Else
                DataGridViewReport.Rows(rowNum).Cells("PU").Value = gTotalPU
            End If
        End If
        If (DataGridViewReport.Columns.Contains("BE")) Then
            If gTotalBE = 0 Then
                DataGridViewReport.Rows(rowNum).Cells("BE").Value = ""
            Else
                DataGridViewReport.Rows(rowNum).Cells("BE").Value = gTotalBE
            End If
        End If
        If (DataGridViewReport.Columns.Contains("BE-G")) Then
            If gTotalBE_G = 0 Then
                DataGridViewReport.Rows(rowNum).Cells("BE-G").Value = ""
            Else
                DataGridViewReport.Rows(rowNum).Cells("BE-G").Value = gTotalBE_G
            End If
        End If
        If (DataGridViewReport.Columns.Contains("BE-F")) Then
            If gTotalBE_F = 0 Then
                DataGridViewReport.Rows(rowNum).Cells("BE-F").Value = ""
            Else
                DataGridViewReport.Rows(rowNum).Cells("BE-F").Value = gTotalBE_F
            End If
        End If
        If (DataGridViewReport.Columns.Contains("MI")) Then
            If gTotalMI = 0 Then
                DataGridViewReport.Rows(rowNum).Cells("MI").Value = ""
            Else
                DataGridViewReport.Rows(rowNum).Cells("MI").Value = gTotalMI
            End If
        End If
        If (DataGridViewReport.Columns.Contains("MI-G")) Then
            If gTotalMI_G = 0 Then
                DataGridViewReport.Rows(rowNum).Cells("MI-G").Value = ""
            Else
                DataGridViewReport.Rows(rowNum).Cells("MI-G").Value = gTotalMI_G
            End If
        End If
        If (DataGridViewReport.Columns.Contains("MI-F")) Then
            If gTotalMI_F = 0 Then
                DataGridViewReport.Rows(rowNum).Cells("MI-F").Value = ""
            Else
                DataGridViewReport.Rows(rowNum).Cells("MI-F").Value = gTotalMI_F
            End If
        End If
        ' The totals row's Name cell shows the sum of all nine category counters followed by "
        ' Coureurs"; totals of 4, 10 and 6 give "20 Coureurs".
        DataGridViewReport.Rows(rowNum).Cells("Name").Value = CStr(gTotalPL + gTotalPO + gTotalPU + gTotalBE + gTotalBE_G + gTotalBE_F + gTotalMI + gTotalMI_G + gTotalMI_F) + " Coureurs"

        Cursor.Current = Cursors.Default
        ' The preview is bound to PrintDocument1, so showing it raises BeginPrint once and then
        ' PrintPage repeatedly to render every page.
        Dim ppd As New PrintPreviewDialog()
        ppd.Document = PrintDocument1
        ppd.WindowState = FormWindowState.Normal
        ppd.StartPosition = FormStartPosition.CenterScreen
        ppd.ClientSize = New Size(800, 600)
        ppd.PrintPreviewControl.Zoom = 1.0
        ' ShowDialog blocks until the user closes the preview; the dialog is then disposed and the
        ' form is closed.
        ppd.ShowDialog()
        ppd.Dispose()
        ' Posting Close through BeginInvoke lets it run from the message queue after Load has
        ' returned.
        BeginInvoke(New MethodInvoker(AddressOf Close))          ' Mono : Close pendant Load est sans effet
    End Sub


    ''' <summary>
    ''' Splits the grid into pages before any page is drawn. It first slices the columns to fit the
    ''' page width, then cuts the rows into bands, giving each band a copy of every column slice.
    ''' </summary>
    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        ' Rebuilt on every print run, so a second print from the preview starts from a fresh
        ' layout.
        pages = New Dictionary(Of Integer, pageDetails)

        Dim totalWidth As Integer = 0
        Dim totalHeight As Integer = 0
        With Me.PrintDocument1
            ' Zero margins with OriginAtMargins make drawing coordinates start at the page corner;
            ' the fixed 830 width and the height below bound the table on each portrait page.
            .OriginAtMargins = True
            .DefaultPageSettings.Margins = New Margins(0, 0, 0, 0)
            .DefaultPageSettings.Landscape = False
        End With
        ' 1. Compute Pages
        'This tells us the width of the report. The print preview display uses the original margins,
        'because the real print uses the actual margins of the printer hard sheetX
        totalWidth = 830
        'This tells us the height of the report
        totalHeight = 1100 + 70 - LabelEtat.Height - 50

        ' Usable height is 1100 + 70 − 50 minus the title label's height. With a 23 pixel label
        ' that is 1097, which fits 42 rows under the 40 pixel header at 25 pixels each (40 + 42×25
        ' = 1090; one more row would reach 1115).
        Dim pageCounter As Integer = 0
        ' Page 0 starts as an all-zero pageDetails, meaning startCol 0 and no columns yet.
        pages.Add(pageCounter, Nothing)
        Dim currentWidth = 0
        Dim currentColumn = 0
        For col As Integer = 0 To Me.DataGridViewReport.Columns.Count - 1
            ' A column joins the current slice only while the running width stays strictly under
            ' 830. A 300 pixel Name column plus eight 60 pixel columns reaches 780; a ninth would
            ' make 840, so it opens a new slice.
            If currentWidth + Me.DataGridViewReport.Columns(col).Width < totalWidth Then
                currentWidth += Me.DataGridViewReport.Columns(col).Width
                currentColumn += 1
            Else
                ' Closes the current slice with its column count and keeps its start column, then
                ' starts the next slice at this column with this column as its only member.
                pages(pageCounter) = New pageDetails With {.columns = currentColumn, .rows = 0, .startCol = pages(pageCounter).startCol}
                currentWidth = Me.DataGridViewReport.Columns(col).Width
                currentColumn = 1
                pageCounter += 1
                pages.Add(pageCounter, New pageDetails With {.startCol = col})
            End If
            'Reached max columns? Then we're done on this row.
            If col = Me.DataGridViewReport.Columns.Count - 1 Then
                'Page could be empty if underflow added to next page.
                If pages(pageCounter).columns = 0 Then
                    ' A slice still holding zero columns when the last column is reached is the
                    ' one opened last, so it receives the running count here; slices closed
                    ' earlier already have theirs.
                    pages(pageCounter) = New pageDetails With {.columns = currentColumn, .rows = 0, .startCol = pages(pageCounter).startCol}
                End If
            End If
        Next col
        ' Keys are 0..n−1 at this point, so the largest key + 1 is the number of column slices.
        Me.maxPagesWide = pages.Keys.Max + 1

        pageCounter = 0
        Dim currentRow = 0
        ' Every page reprints the column headers, so each band's height starts at the header
        ' height.
        Dim currentHeight = 0 + Me.DataGridViewReport.ColumnHeadersHeight
        For row As Integer = 0 To Me.DataGridViewReport.Rows.Count - 1
            ' Uses the same strict test as the width loop; a row that would overflow begins the
            ' next band.
            If currentHeight + Me.DataGridViewReport.Rows(row).Height < totalHeight Then
                currentHeight += Me.DataGridViewReport.Rows(row).Height
                currentRow += 1
            Else
                ' Finishes the current band. The first slice gets the row count, and the loop
                ' below copies that count and start row to the other slices of the band, since
                ' they all show the same rows.
                pages(pageCounter) = New pageDetails With {.columns = pages(pageCounter).columns, .rows = currentRow, .startCol = pages(pageCounter).startCol, .startRow = pages(pageCounter).startRow}

                For underflow As Integer = 1 To Me.maxPagesWide - 1
                    pages(pageCounter + underflow) = New pageDetails With {.columns = pages(pageCounter + underflow).columns, .rows = currentRow, .startCol = pages(pageCounter + underflow).startCol, .startRow = pages(pageCounter).startRow}
                Next underflow
                ' Moves pageCounter to the first key of the new band; with 2 slices, band 1 uses
                ' keys 2 and 3.
                pageCounter += Me.maxPagesWide
                'Start a new row of pages below.
                For underflow As Integer = 0 To Me.maxPagesWide - 1
                    ' Pages in the new band copy their column count and start column from band 0's
                    ' slices and start at the overflowing row.
                    pages.Add(pageCounter + underflow, New pageDetails With {.columns = pages(underflow).columns, .rows = 0, .startCol = pages(underflow).startCol, .startRow = row})
                Next underflow

                ' The overflowing row is the first row of the new band, so the count restarts at 1
                ' and the height at the header plus that row.
                currentHeight = Me.DataGridViewReport.Rows(row).Height + Me.DataGridViewReport.ColumnHeadersHeight
                currentRow = 1
            End If
            'Reached the last row? Then it's last column on every page.
            If row = Me.DataGridViewReport.Rows.Count - 1 Then
                ' The last band is never closed by an overflow, so its pages still hold zero rows
                ' and receive the final count here; the totals row means this branch is reached.
                For underflow As Integer = 0 To Me.maxPagesWide - 1
                    If pages(pageCounter + underflow).rows = 0 Then
                        pages(pageCounter + underflow) = New pageDetails With {.columns = pages(pageCounter + underflow).columns, .rows = currentRow, .startCol = pages(pageCounter + underflow).startCol, .startRow = pages(pageCounter + underflow).startRow}
                    End If
                Next underflow
            End If
        Next row
        ' Pages are added in full bands, so this division is exact and gives the number of bands.
        Me.maxPagesTall = pages.Count \ Me.maxPagesWide
    End Sub


    ''' <summary>
    ''' Draws one page per call. It renders pages(startPage), then either asks for more pages and
    ''' returns, or resets the counter after the last page.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim printableArea As Rectangle
        Dim totalWidth As Integer = 0
        Dim totalHeight As Integer = 0
        totalWidth = 830

        ' The title is drawn at the top of every page, 20 units in and 20 down, across the full
        ' 830 width; the table starts just below it.
        Dim titleRect As New Rectangle(20, 20, totalWidth, LabelEtat.Height)
        Dim format As New StringFormat
        format.Alignment = StringAlignment.Center
        format.LineAlignment = StringAlignment.Center
        e.Graphics.DrawString(LabelEtat.Text, LabelEtat.Font, Brushes.Black, titleRect, format)

        'Draw the row header and column headers.
        Dim currentX As Integer = 0
        Dim currentY As Integer = 0
        printableArea = New Rectangle(currentX, currentY, Me.DataGridViewReport.RowHeadersWidth, Me.DataGridViewReport.ColumnHeadersHeight)

        ' Static keeps the next page index between the PrintPage calls of one print run. Resetting
        ' it to 0 after the last page lets the next run, such as printing from the preview, start
        ' again at page 0.
        Static startPage As Integer = 0

        'Beyond page one, page two..
        For i As Integer = startPage To pages.Count - 1
            ' The table is centred within 830 − 5: columns summing 600 give (825 − 600) / 2 =
            ' 112.5, which CInt rounds to 112.
            Me.iLongueurWith = Enumerable.Range(pages(i).startCol, pages(i).columns).Sum(Function(c) Me.DataGridViewReport.Columns(c).Width)
            'First determine the x coordinate, this is offset (centering) 
            currentX = CInt((totalWidth - 5 - Me.iLongueurWith) / 2) 'Acts as a resetter to line up the columns.
            ' The headers sit directly under the title rectangle.
            currentY = titleRect.Bottom
            'Print the columns of this page, reset, print the rows.
            For column As Integer = pages(i).startCol To pages(i).startCol + pages(i).columns - 1
                printableArea = New Rectangle(currentX, currentY, Me.DataGridViewReport.Columns(column).Width, Me.DataGridViewReport.ColumnHeadersHeight)
                'fill the backcolor
                e.Graphics.FillRectangle(SystemBrushes.ControlLight, printableArea)
                'draw the borders
                e.Graphics.DrawRectangle(Pens.Black, printableArea)
                'Draw the text.
                e.Graphics.DrawString(Me.DataGridViewReport.Columns(column).HeaderCell.Value.ToString(), Me.DataGridViewReport.Font, Brushes.Black, printableArea, format)
                currentX += Me.DataGridViewReport.Columns(column).Width
            Next

            currentY = titleRect.Bottom + Me.DataGridViewReport.ColumnHeadersHeight
            ' The grid's font is saved here because the totals row below swaps in a bold font; the
            ' saved font is restored after the page's rows are drawn.
            Dim normalFont As Font = Me.DataGridViewReport.Font
            'Print each visible row.
            For row As Integer = pages(i).startRow To pages(i).startRow + pages(i).rows - 1
                currentX = CInt((totalWidth - 5 - Me.iLongueurWith) / 2) 'Reset the X coordinate to the print margin.
                'Print each visible column.
                If row = Me.DataGridViewReport.RowCount - 1 Then
                    ' The grid's last row is the totals row added after sorting. It is set 4 units
                    ' lower and printed bold by replacing the grid's own Font, which also changes
                    ' the on-screen grid until the font is restored below.
                    currentY += 4
                    Me.DataGridViewReport.Font = New Font("Arial", 12, FontStyle.Bold, GraphicsUnit.Pixel)
                End If

                For column As Integer = pages(i).startCol To pages(i).startCol + pages(i).columns - 1
                    printableArea = New Rectangle(currentX, currentY, Me.DataGridViewReport.Columns(column).Width, Me.DataGridViewReport.Rows(row).Height)
                    'fillthe BackColor
                    If Me.DataGridViewReport.Rows(row).DefaultCellStyle.BackColor = Color.Pink Then
                        e.Graphics.FillRectangle(Brushes.Pink, printableArea)
                    End If
                    'Draw the borders.
                    e.Graphics.DrawRectangle(Pens.Black, printableArea)

                    ' CStr turns an empty cell's Nothing into an empty string, so blank and
                    ' missing values both draw no text while the border is still drawn.
                    If String.IsNullOrEmpty(CStr(Me.DataGridViewReport(column, row).Value)) Then
                        e.Graphics.DrawString("", Me.DataGridViewReport.Font, Brushes.Black, printableArea, format)
                    Else
                        e.Graphics.DrawString(Me.DataGridViewReport(column, row).Value.ToString(), Me.DataGridViewReport.Font, Brushes.Black, printableArea, format)
                    End If
                    currentX += Me.DataGridViewReport.Columns(column).Width
                Next
                currentY += Me.DataGridViewReport.Rows(row).Height
            Next
            ' Restores the font before the early Return, so the next page starts with the regular
            ' font.
            Me.DataGridViewReport.Font = normalFont
            ' Returning after one page limits each call to a single page; HasMorePages makes the
            ' print system call again for the page at startPage.
            If i <> Me.pages.Count - 1 Then
                startPage = i + 1
                e.HasMorePages = True
                Return
            Else
                ' After the last page the loop also ends here, and the reset leaves the counter
                ' ready for the next print run.
                startPage = 0
            End If
        Next
    End Sub
  
End Class
