Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.Windows.Forms.DataGridView
Imports System.Xml

Public Class PrintEmargement

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        locVariable = ""
    End Sub

    Public Sub New(ByRef pVariable As String)
        ' This call is required by the designer.
        InitializeComponent()

        ' Throws if pVariable is not a key of dictionaryCategories3.
        locVariable = FormMenuGENE.dictionaryCategories3(pVariable)

        LabelEtat.Text = "Feuille Emargement : " & locVariable
        ' The menu stays disabled while this form exists. FormClosing re-enables it.
        FormMenuGENE.Enabled = False

        ' The form is never shown. Load builds the grid, runs the preview and then closes the
        ' form.
        Visible = False
    End Sub

#Region "VARIABLES"
    Private locVariable As String
    Private iLongueurWith As Integer

    'See private structure at end.
    Private pages As Dictionary(Of Integer, pageDetails)
    Private maxPagesWide As Integer
    Private maxPagesTall As Integer
#End Region
#Region "LOAD and CLOSING"
    Private Sub PrintEmargement_Load(sender As Object, e As EventArgs) Handles Me.Load
    End Sub

    Private Sub PrintEmargement_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        FormMenuGENE.Enabled = True
        FormMenuGENE.Activate()
    End Sub
#End Region

#Region "Controls"
    Private Sub DataGridViewReport_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

        'Set font sizes, row heights, multine text and column headers 
        'here rather than designer so as not to get confused.
        Cursor.Current = Cursors.WaitCursor
        DataGridViewReport.RowTemplate.Height = 40
        DataGridViewReport.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        DataGridViewReport.ColumnHeadersHeight = 40
        ' Editing stays impossible because every column is set read-only below.
        DataGridViewReport.ReadOnly = False
        DataGridViewReport.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DataGridViewReport.AllowUserToResizeColumns = False
        DataGridViewReport.AllowUserToResizeRows = False
        DataGridViewReport.AllowUserToAddRows = False

        DataGridViewReport.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 14, FontStyle.Bold, GraphicsUnit.Pixel)
        DataGridViewReport.RowsDefaultCellStyle.Font = New Font("Arial", 12, FontStyle.Regular, GraphicsUnit.Pixel)

        DataGridViewReport.ColumnCount = 6

        DataGridViewReport.Columns(0).Name = "Dossard"
        DataGridViewReport.Columns(0).HeaderText = "DOSS"
        DataGridViewReport.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        DataGridViewReport.Columns(0).ReadOnly = True

        DataGridViewReport.Columns(1).Name = "Coureur"
        DataGridViewReport.Columns(1).HeaderText = "COUREUR"
        DataGridViewReport.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewReport.Columns(1).ReadOnly = True

        DataGridViewReport.Columns(2).Name = "Licence"
        DataGridViewReport.Columns(2).HeaderText = "LICENCE"
        DataGridViewReport.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        DataGridViewReport.Columns(2).ReadOnly = True

        DataGridViewReport.Columns(3).Name = "Club"
        DataGridViewReport.Columns(3).HeaderText = "CLUB"
        DataGridViewReport.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        DataGridViewReport.Columns(3).ReadOnly = True

        DataGridViewReport.Columns(4).Name = "Categorie"
        DataGridViewReport.Columns(4).HeaderText = "CATEG"
        DataGridViewReport.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        DataGridViewReport.Columns(4).ReadOnly = True

        DataGridViewReport.Columns(5).Name = "Signature"
        DataGridViewReport.Columns(5).HeaderText = "SIGNATURE"
        DataGridViewReport.Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        DataGridViewReport.Columns(5).ReadOnly = True

        'Add data
        DataGridViewReport.AutoResizeColumns()

        Dim xdoc As New Xml.XmlDocument
        ' The loader does not fetch external resources referenced by the file.
        xdoc.XmlResolver = Nothing
        xdoc.Load(FormMenuGENE.sGlobalDirectoryPathDATA & "\LstCoureurs.xml")
        ' locVariable is inserted as an element name, so it must be a valid XML name. With the
        ' parameterless constructor it is empty, the path becomes //COUREURS//Coureur, and riders
        ' of every category are selected.
        Dim myList As XmlNodeList = xdoc.SelectNodes("//COUREURS/" & locVariable & "/Coureur")
        For Each e1 As XmlNode In myList
            ' Every Coureur needs all six attributes. A missing one gives Nothing and the row add
            ' fails. Dossard must convert to an integer so the sort below orders bibs numerically.
            ' The first name is recased, for example "jEAN" becomes "Jean".
            DataGridViewReport.Rows.Add(CInt(e1.Attributes("Dossard").Value),
                                        e1.Attributes("Nom").Value & " " &
                                        Strings.Left(e1.Attributes("Prenom").Value, 1).ToUpper & Mid(e1.Attributes("Prenom").Value, 2).ToLower,
                                        FormatLicence(e1.Attributes("Licence").Value),
                                        e1.Attributes("Club").Value,
                                        e1.Attributes("Categorie").Value)
        Next

        'Colours for sexe
        For i As Integer = 0 To DataGridViewReport.Rows.Count - 1
            If DataGridViewReport.Rows(i).Cells("Categorie").Value IsNot Nothing Then
                If DataGridViewReport.Rows(i).Cells("Categorie").Value.Contains("-F") Then DataGridViewReport.Rows(i).DefaultCellStyle.BackColor = Color.Pink
            End If
        Next i

        'All cells non sortable
        For Each isort In DataGridViewReport.Columns
            isort.SortMode = DataGridViewColumnSortMode.NotSortable
        Next isort

        'Set default order number
        DataGridViewReport.Sort(DataGridViewReport.Columns("Dossard"), ListSortDirection.Ascending)

        ' These fixed widths are applied after auto sizing. Both the page breaks and the drawing
        ' use them; only Coureur keeps its automatic width.
        DataGridViewReport.Columns("Dossard").Width = 40
        DataGridViewReport.Columns("Club").Width = 80
        DataGridViewReport.Columns("Categorie").Width = 50
        DataGridViewReport.Columns("Signature").Width = 140

        Cursor.Current = Cursors.Default

        ' *****************************

        Dim pd As New PrintPreviewDialog

        pd.Document = PrintDocument1

        pd.WindowState = FormWindowState.Normal
        pd.StartPosition = FormStartPosition.CenterScreen
        pd.ClientSize = New System.Drawing.Size(800, 600)

        pd.PrintPreviewControl.Zoom = 1

        pd.ShowDialog()
        pd.Dispose()

        ' ShowDialog blocks until the preview is closed. Closing the form then re-enables the
        ' menu.
        BeginInvoke(New MethodInvoker(AddressOf Close))          ' Mono : Close pendant Load est sans effet
    End Sub

    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles PrintDocument1.BeginPrint
        ' this code is run once on beginprint
        ' after settings are enacted and before printpage()
        ' called before printpage() is called

        ' set up dictionary knowing column width and printer settings
        pages = New Dictionary(Of Integer, pageDetails)

        ' counter vars
        Dim nbColumns As Integer    ' counts columns of the current page
        Dim colWidth As Integer     ' accumulates column widths
        Dim y As Integer = 0        ' height available for the rows

        ' printable width
        Dim marg As Integer = 0

        ' now we have to specifically define the page size and margins
        ' because GDI+ does not use specified settings. It has it's own
        ' print driver
        PrintDocument1.OriginAtMargins = True
        ' With OriginAtMargins and zero margins, drawing coordinates start at the page corner.
        PrintDocument1.DefaultPageSettings.Margins = New Margins(0, 0, 0, 0)
        PrintDocument1.DefaultPageSettings.Landscape = False

        marg = 830
        ' Height left for headers and rows below the title. With the designer's 33 px label: 1170
        ' - 33 - 20 = 1117.
        y = 1170 - LabelEtat.Height - 20

        ' start building linked list of column breaks depending on the
        ' column widths and their auto-defined widths.
        ' possible to have a page with no columns iff last column fits exactly
        ' no point in worrying about it though because we won't know the
        ' dimensions of the pages until we've made them anyway

        Dim pageIndex As Integer = 0
        pages.Add(pageIndex, New pageDetails())

        nbColumns = 0
        colWidth = 0
        For i As Integer = 0 To DataGridViewReport.Columns.Count - 1
            ' add the current column, does it fit?
            If colWidth + DataGridViewReport.Columns(i).Width < marg Then
                ' yes, add column to page
                colWidth = colWidth + DataGridViewReport.Columns(i).Width
                nbColumns = nbColumns + 1
            Else
                ' no it doesn't fit, close the current page
                pages(pageIndex) = New pageDetails With _
                    {.columns = nbColumns, _
                     .rows = 0, _
                     .startCol = pages(pageIndex).startCol}

                'reinit for each loop
                colWidth = DataGridViewReport.Columns(i).Width
                nbColumns = 1
                ' move to next page
                pageIndex += 1

                pages.Add(pageIndex, New pageDetails With _
                    {.startCol = i})
            End If

            ' last column: store the column count of the last page
            If (i = (DataGridViewReport.Columns.Count - 1)) Then
                ' Pages closed on overflow already have their column count. Only the page opened
                ' last still has 0 and must be filled here.
                If (pages(pageIndex).columns = 0) Then
                    pages(pageIndex) = New pageDetails With _
                        {.columns = nbColumns,
                         .rows = 0,
                         .startCol = pages(pageIndex).startCol}
                End If
            End If
        Next

        ' colWidth now holds only the columns of the last page. The print pass uses it to centre
        ' every page.
        iLongueurWith = colWidth
        ' Keys run from 0 without gaps, so the highest key + 1 is the number of column pages.
        maxPagesWide = pages.Keys.Max + 1

        ' repeat, building row breaks for column overflows
        ' one column and lots of rows => rows get broken
        ' twice... but that calculation is ugly so avoid it

        'Facteur of page
        pageIndex = 0

        Dim printAreaHeight As Integer = 0

        Dim rowHeight As Integer = 0

        printAreaHeight = 0 + DataGridViewReport.ColumnHeadersHeight

        For i As Integer = 0 To DataGridViewReport.Rows.Count - 1
            ' The header height is counted first (see above) and again when a band restarts,
            ' because headers are redrawn on every page. The test is strict, so a row that exactly
            ' fills the remaining height moves to the next page.
            If printAreaHeight + DataGridViewReport.Rows(i).Height < y Then
                printAreaHeight = printAreaHeight + DataGridViewReport.Rows(i).Height
                rowHeight = rowHeight + 1
            Else
                ' does not fit, new row collection
                pages(pageIndex) = New pageDetails With _
                    {.columns = pages(pageIndex).columns, _
                     .rows = rowHeight, _
                     .startCol = pages(pageIndex).startCol, _
                     .startRow = pages(pageIndex).startRow}

                ' When a row band is closed, every column page of that band gets the same row
                ' count and start row. Page keys are therefore band * maxPagesWide + column page,
                ' and pages.Count stays a multiple of maxPagesWide.
                For n As Integer = 1 To maxPagesWide - 1
                    pages(pageIndex + n) = New pageDetails With _
                        {.columns = pages(pageIndex + n).columns, _
                         .rows = rowHeight, _
                         .startCol = pages(pageIndex + n).startCol, _
                         .startRow = pages(pageIndex).startRow}
                Next n
                ' Moves to the first page of the next band.
                pageIndex += maxPagesWide

                For n As Integer = 0 To maxPagesWide - 1
                    ' The new band copies its column split from band 0 (pages(n)), so every band
                    ' breaks the columns at the same places. Its rows stay 0 until the band is
                    ' closed or reaches the last row.
                    pages.Add(pageIndex + n, New pageDetails With _
                        {.columns = pages(n).columns, _
                         .rows = 0, _
                         .startCol = pages(n).startCol, _
                         .startRow = i})
                Next n

                printAreaHeight = DataGridViewReport.Rows(i).Height + DataGridViewReport.ColumnHeadersHeight
                rowHeight = 1
            End If

            ' to add last page
            If i = DataGridViewReport.Rows.Count - 1 Then
                For n As Integer = 0 To maxPagesWide - 1
                    ' Only pages of the final band still have rows = 0 here. With no riders at all
                    ' this loop never runs, so the single page prints headers only.
                    If pages(pageIndex + n).rows = 0 Then
                        pages(pageIndex + n) = New pageDetails With _
                            {.columns = pages(pageIndex + n).columns, _
                             .rows = rowHeight, _
                             .startCol = pages(pageIndex + n).startCol, _
                             .startRow = pages(pageIndex + n).startRow}
                    End If
                Next n
            End If
        Next i

        ' set base value incremented by pageprint
        ' number of pages tall
        maxPagesTall = pages.Count \ maxPagesWide

    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim rowCollection As Rectangle
        Dim xinterval As Integer
        Dim yinterval As Integer

        Dim marg As Integer = 0

        marg = 830

        'Titre
        ' So it'll print in middle with margin
        Dim rMargins As New Rectangle(20, 20, marg, LabelEtat.Height)
        Dim format As New StringFormat
        format.Alignment = StringAlignment.Center
        format.LineAlignment = StringAlignment.Center
        e.Graphics.DrawString(LabelEtat.Text, LabelEtat.Font, Brushes.Black, rMargins, format)

        ' the column header rectangle
        rowCollection = New Rectangle(0, 0, _
            DataGridViewReport.RowHeadersWidth, _
            DataGridViewReport.ColumnHeadersHeight)

        ' Static keeps the next page index across PrintPage calls, because each call draws one
        ' page and then exits with HasMorePages set. It is reset to 0 after the last page, so the
        ' preview can render the document again (for example when printing from the preview)
        ' starting from page 0.
        Static page As Integer = 0
        For pageCounter As Integer = page To pages.Count - 1
            ' Centres the table across 850 units. With a table 550 wide: (850 - 550) / 2 = 150.
            ' iLongueurWith is the width of the last column page only; when all six columns fit on
            ' one page, that is the full width.
            xinterval = ((marg + 20) - iLongueurWith) / 2
            ' rMargins.Bottom is 20 plus the label height, just below the title.
            yinterval = rMargins.Bottom

            'See DrawString doc for best config
            ' draw column headers thus:
            For x As Integer = pages(pageCounter).startCol To _
              pages(pageCounter).startCol + _
              pages(pageCounter).columns - 1

                rowCollection = New Rectangle(xinterval, yinterval, _
                    DataGridViewReport.Columns(x).Width, _
                    DataGridViewReport.ColumnHeadersHeight)

                e.Graphics.FillRectangle(System.Drawing.SystemBrushes.ControlLight, rowCollection)
                e.Graphics.DrawRectangle(Pens.Black, rowCollection)

                'See DrawString doc for best config
                e.Graphics.DrawString(DataGridViewReport.Columns(x).HeaderCell.Value.ToString, _
                    DataGridViewReport.Font, Brushes.Black, rowCollection, format)

                xinterval = xinterval + DataGridViewReport.Columns(x).Width

            Next x

            ' update vertical for row output
            yinterval = rMargins.Bottom + DataGridViewReport.ColumnHeadersHeight

            ' draw each row
            For y As Integer = pages(pageCounter).startRow To _
              pages(pageCounter).startRow + _
              pages(pageCounter).rows - 1

                xinterval = ((marg + 20) - iLongueurWith) / 2

                ' draw cells
                For x As Integer = pages(pageCounter).startCol To _
                  pages(pageCounter).startCol + _
                  pages(pageCounter).columns - 1

                    rowCollection = New Rectangle(xinterval, yinterval, _
                        DataGridViewReport.Columns(x).Width, _
                        DataGridViewReport.Rows(y).Height)

                    ' Shading follows the row style set while loading, not the category text.
                    If DataGridViewReport.Rows(y).DefaultCellStyle.BackColor = Color.Pink Then
                        e.Graphics.FillRectangle(Brushes.Pink, rowCollection)
                    End If

                    e.Graphics.DrawRectangle(Pens.Black, rowCollection)

                    'See DrawString doc for best config
                    If String.IsNullOrEmpty(DataGridViewReport.Item(x, y).Value) Then
                        e.Graphics.DrawString("", DataGridViewReport.Font, Brushes.Black, rowCollection, format)
                    Else
                        e.Graphics.DrawString(DataGridViewReport.Item(x, y).Value.ToString, DataGridViewReport.Font, Brushes.Black, rowCollection, format)
                    End If

                    xinterval = xinterval + DataGridViewReport.Columns(x).Width

                Next x

                yinterval = yinterval + DataGridViewReport.Rows(y).Height
            Next y

            ' setup for next page
            If Not (pageCounter = pages.Count - 1) Then
                page = pageCounter + 1
                e.HasMorePages = True
                Exit Sub
            Else
                page = 0
            End If
        Next pageCounter
    End Sub

    ' store page details - a collection of records - for each page
    Private Structure pageDetails
        ''' <summary>
        ''' Per page: number of columns and rows drawn, and the grid indices of the first column and
        ''' first row.
        ''' </summary>
        Public columns As Integer
        Public rows As Integer
        Public startCol As Integer
        Public startRow As Integer
    End Structure
#End Region

End Class
