Imports System.Drawing.Printing

''' <summary>
''' On Load, fills a grid with the club standings, opens a print preview, then closes itself.
''' </summary>
Public Class PrintClassementClub
    ' Structure for pages information
    Private Structure pageDetails
        ''' <summary>
        ''' One printed page covers grid columns startCol to startCol + columns - 1 and rows
        ''' startRow to startRow + rows - 1.
        ''' </summary>
        Public columns, rows, startCol, startRow As Integer
    End Structure

    ' Dictionary to store pages
    Private pages As Dictionary(Of Integer, pageDetails)

    ' Store overall pages
    Private maxPagesWide, maxPagesTall As Integer

    Private iLongueurWith As Int32

    Public Sub New()

        ' Cet appel est requis par le concepteur.
        InitializeComponent()
        LabelEtat.Text = "Classement des Clubs"
    End Sub

    Public Sub New(ByRef pVariable As String)

        ' Cet appel est requis par le concepteur.
        InitializeComponent()
        ' Ajoutez une initialisation quelconque après l'appel d'InitializeComponent().
        LabelEtat.Text = "Classement des Clubs"
        ' The menu stays disabled while this form is open. FormClosing enables it again.
        FormMenuGENE.Enabled = False
        Visible = False

    End Sub

    Private Sub PrintClassementClub_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
    Private Sub PrintClassementClub_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        FormMenuGENE.Enabled = True
        FormMenuGENE.Activate()
    End Sub

    Private Sub DataGridViewReport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim irowadd As Integer
        Dim xmlDoc As Xml.XmlDocument
        Dim xmlnode As Xml.XmlNode
        Dim coltoremove
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor


        'RowHeader() = Height, ColumnHeader() = Width
        'Cells[](String) = Value

        ' Form datagridview
        Me.DataGridViewReport.RowTemplate.Height = 25 'set the height of the rows

        ' Need to set values of following fields on empty datagridview
        Me.DataGridViewReport.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        ' Pagination and printing read this height for the header repeated on each page.
        Me.DataGridViewReport.ColumnHeadersHeight = 40
        Me.DataGridViewReport.ReadOnly = False
        Me.DataGridViewReport.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewReport.AllowUserToResizeColumns = False
        Me.DataGridViewReport.AllowUserToResizeRows = False
        Me.DataGridViewReport.AllowUserToAddRows = False

        ' These fonts size the on-screen cells and thus the autosized Name width. Printing draws
        ' with the grid's own Font.
        Me.DataGridViewReport.ColumnHeadersDefaultCellStyle.Font = New Drawing.Font("Arial", 14, FontStyle.Bold, GraphicsUnit.Pixel)
        Me.DataGridViewReport.RowsDefaultCellStyle.Font = New Drawing.Font("Arial", 12, FontStyle.Regular, GraphicsUnit.Pixel)

        ' Report Column
        Me.DataGridViewReport.ColumnCount = 1

        ' Classement Column    
        Me.DataGridViewReport.Columns(0).Name = "CLASSEMENT"
        Me.DataGridViewReport.Columns("CLASSEMENT").Width = 80
        Me.DataGridViewReport.Columns("CLASSEMENT").HeaderText = "Classement"
        Me.DataGridViewReport.Columns("CLASSEMENT").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewReport.Columns("CLASSEMENT").AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewReport.Columns("CLASSEMENT").ReadOnly = True


        ' Club Column
        Me.DataGridViewReport.ColumnCount = Me.DataGridViewReport.ColumnCount + 1
        Me.DataGridViewReport.Columns(Me.DataGridViewReport.ColumnCount - 1).Name = "Name"
        Me.DataGridViewReport.Columns("Name").HeaderText = "Nom Club"
        Me.DataGridViewReport.Columns("Name").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' Name is sized to its longest value, so page splitting and centering depend on the data.
        Me.DataGridViewReport.Columns("Name").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewReport.Columns("Name").ReadOnly = True

        ' Points Column
        Me.DataGridViewReport.ColumnCount = Me.DataGridViewReport.ColumnCount + 1
        Me.DataGridViewReport.Columns(Me.DataGridViewReport.ColumnCount - 1).Name = "POINTS"
        Me.DataGridViewReport.Columns("POINTS").Width = 80
        Me.DataGridViewReport.Columns("POINTS").HeaderText = "Points"
        Me.DataGridViewReport.Columns("POINTS").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewReport.Columns("POINTS").AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewReport.Columns("POINTS").ReadOnly = True


        ' Equipe Column
        Me.DataGridViewReport.ColumnCount = Me.DataGridViewReport.ColumnCount + 1
        Me.DataGridViewReport.Columns(Me.DataGridViewReport.ColumnCount - 1).Name = "EQUIPE"
        Me.DataGridViewReport.Columns("EQUIPE").Width = 80
        Me.DataGridViewReport.Columns("EQUIPE").HeaderText = "Equipe"
        Me.DataGridViewReport.Columns("EQUIPE").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewReport.Columns("EQUIPE").AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewReport.Columns("EQUIPE").ReadOnly = True

        If FormMenuGENE.bArbitrage = True Then
            ' Arbitre Column
            Me.DataGridViewReport.ColumnCount = Me.DataGridViewReport.ColumnCount + 1
            Me.DataGridViewReport.Columns(Me.DataGridViewReport.ColumnCount - 1).Name = "ARBITRE"
            Me.DataGridViewReport.Columns("ARBITRE").Width = 80
            Me.DataGridViewReport.Columns("ARBITRE").HeaderText = "Péna. Arbitre"
            Me.DataGridViewReport.Columns("ARBITRE").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            Me.DataGridViewReport.Columns("ARBITRE").AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            Me.DataGridViewReport.Columns("ARBITRE").ReadOnly = True
        End If


        ' Lecture du fichier Club
        xmlDoc = New Xml.XmlDocument()
        ' The loader does not fetch external resources referenced by the file.
        xmlDoc.XmlResolver = Nothing
        xmlDoc.Load(FormMenuGENE.sGlobalDirectoryPathDATA + "\LstClubs.xml")

        Dim iCptClub, iCptCoureur, iCptArbitre, nbp_tot, nbp_g_tot, nbp_e_tot, iEquipeComlet, iTotal, iCpt As Integer
        iCptClub = 0
        iCptCoureur = 0
        iCptArbitre = 0
        nbp_tot = 0
        nbp_g_tot = 0
        nbp_e_tot = 0
        iEquipeComlet = 0
        iTotal = 0
        iCpt = 0
        ' Chargement des données 
        For Each xmlnode In xmlDoc.SelectNodes("//CLUBS/Club")
            irowadd = DataGridViewReport.Rows.Add()
            ' Every Club node needs Name, EquipeComplete, Point and Classement, plus PointArbitre
            ' when refereeing is on. A missing attribute throws on .Value, and a non-numeric one
            ' throws in CInt.
            DataGridViewReport.Rows(irowadd).Cells("Name").Value = xmlnode.Attributes("Name").Value
            ' Five or more complete teams show as COMPLET. Below that, the raw count is shown.
            If CInt(xmlnode.Attributes("EquipeComplete").Value) >= 5 Then
                DataGridViewReport.Rows(irowadd).Cells("EQUIPE").Value = "COMPLET"
            Else
                DataGridViewReport.Rows(irowadd).Cells("EQUIPE").Value = xmlnode.Attributes("EquipeComplete").Value
            End If

            ' This must match the check that created the ARBITRE column, since Cells("ARBITRE")
            ' throws when the column does not exist.
            If FormMenuGENE.bArbitrage = True Then
                DataGridViewReport.Rows(irowadd).Cells("ARBITRE").Value = xmlnode.Attributes("PointArbitre").Value
            End If
            ' Stored as Integer so the sort on CLASSEMENT is numeric: 10 comes after 9, not after
            ' 1.
            DataGridViewReport.Rows(irowadd).Cells("POINTS").Value = CInt(xmlnode.Attributes("Point").Value)
            DataGridViewReport.Rows(irowadd).Cells("CLASSEMENT").Value = CInt(xmlnode.Attributes("Classement").Value)

        Next
        ' On met les colonnes non triables pour rester dans l'ordre du xml
        For Each coltoremove In Me.DataGridViewReport.Columns
            ' Stops users re-sorting by clicking a header. The Sort call below still orders the
            ' rows by rank.
            coltoremove.SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        ' Sort du datagridview
        Me.DataGridViewReport.Sort(Me.DataGridViewReport.Columns("CLASSEMENT"), System.ComponentModel.ListSortDirection.Ascending)


        System.Windows.Forms.Cursor.Current = Cursors.Default

        ' Print Preview dialog declaration
        Dim printPreview As PrintPreviewDialog = New PrintPreviewDialog()
        printPreview.Document = Me.PrintDocument1
        printPreview.WindowState = FormWindowState.Normal  'Make the printpreview window Normal
        printPreview.StartPosition = FormStartPosition.CenterScreen  'Display Print Preview Dialog at Screen Centre
        printPreview.ClientSize = New Size(800, 600)  'Make the printpreview window size 800,600 or as per your need
        printPreview.PrintPreviewControl.Zoom = 1  'Set it to 100% or as you required.
        ' Blocks until the preview is closed. The form then closes itself, which fires FormClosing
        ' and gives the menu back.
        printPreview.ShowDialog()
        printPreview.Dispose()

        ' Sur l'action close du form
        BeginInvoke(New MethodInvoker(AddressOf Close))          ' Mono : Close pendant Load est sans effet
    End Sub

    ''' <summary>
    ''' Runs at the start of every print job, including the preview and a print launched from it, so
    ''' the page map is rebuilt each time. Keys run band by band: key = band * maxPagesWide + page
    ''' across. With two pages across, keys 0 and 1 hold the first rows and keys 2 and 3 the next
    ''' ones.
    ''' </summary>
    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) _
    Handles PrintDocument1.BeginPrint

        ' Initiate dictionary
        pages = New Dictionary(Of Integer, pageDetails)

        Dim covered, pageWidth, pageHeight As Integer
        pageHeight = 0

        ' Go through dataGridView and determine the number of pages to print
        PrintDocument1.OriginAtMargins = True
        ' With OriginAtMargins and zero margins, drawing coordinates start at the page edge.
        PrintDocument1.DefaultPageSettings.Margins = New System.Drawing.Printing.Margins(0, 0, 0, 0)
        PrintDocument1.DefaultPageSettings.Landscape = False

        pageWidth = 830
        ' With the label at its designer height of 33 this leaves 1170 - 33 - 50 = 1087 for the
        ' header and rows. PrintPage uses the same 830 width.
        pageHeight = 1170 - (LabelEtat.Height) - 50 ' Label, Margin fichier et footer()

        ' Page count
        Dim cpt As Integer = 0
        ' Ajout automatique d'une page au Dictionary
        pages.Add(cpt, New pageDetails)

        ' Columns 
        Dim colcount As Integer
        colcount = 0  'Columns on the page
        covered = 0 'Width already covered by prior pages
        For col As Integer = 0 To Me.DataGridViewReport.Columns.Count - 1
            ' The comparison is strict, so a column that would exactly reach pageWidth goes to the
            ' next page. A column wider than the page still gets a page of its own.
            If covered + Me.DataGridViewReport.Columns(col).Width < pageWidth Then  'If the width of pages is below the width of the paper
                covered = covered + Me.DataGridViewReport.Columns(col).Width  'Increment what is covered
                colcount = colcount + 1 'Increment column count
            Else
                ' Alimentation de la page
                pages(cpt) = New pageDetails With {.columns = colcount, .rows = 0, .startCol = pages(cpt).startCol}
                ' Keep the width that is currently covered
                covered = Me.DataGridViewReport.Columns(col).Width
                ' T1 -> n campagne sur la même page
                colcount = 1
                ' On incrémente le compteur de pages
                cpt = cpt + 1
                ' Ajout automatique d'une page au Dictionary
                pages.Add(cpt, New pageDetails With {.startCol = col})
            End If
            ' Pour la dernière page
            If col = Me.DataGridViewReport.Columns.Count - 1 Then
                If pages(cpt).columns = 0 Then
                    ' Alimentation de la page
                    pages(cpt) = New pageDetails With {.columns = colcount, .rows = 0, .startCol = pages(cpt).startCol}
                End If
            End If
        Next

        ' This is the width of the columns on the last page across only. It is the whole table
        ' width when everything fits on one page, and PrintPage uses it to center every page.
        iLongueurWith = covered

        ' Number of pages earlier determined to keep the number of columns per page the same        
        maxPagesWide = pages.Keys.Max + 1

        '    -------------

        'Rows
        cpt = 0                                     'Back to the first page
        Dim rowcount As Integer                     'No rows on the page
        rowcount = 0
        covered = 0 + Me.DataGridViewReport.ColumnHeadersHeight 'Height (+ header) covered by pages
        For row As Integer = 0 To Me.DataGridViewReport.Rows.Count - 1
            ' Each page reprints the header, so a band starts with covered at the header height.
            ' With rows of 25, a header of 40 and pageHeight 1087, 40 + 41 * 25 = 1065 fits, and
            ' the 42nd row starts the next band.
            If covered + Me.DataGridViewReport.Rows(row).Height < pageHeight Then   'If including the height of this row is less than the paper height

                covered = covered + Me.DataGridViewReport.Rows(row).Height  'Increment covered height
                rowcount = rowcount + 1                                     'Increment no rows on page

            Else
                ' Alimentation de la page
                pages(cpt) = New pageDetails With {.columns = pages(cpt).columns, .rows = rowcount, .startCol = pages(cpt).startCol, .startRow = pages(cpt).startRow}

                ' Every page across in the band gets the same row count and the band's startRow,
                ' so all its slices print the same rows.
                For col As Integer = 1 To maxPagesWide - 1
                    ' Alimentation de la page avec les données de la première
                    pages(cpt + col) = New pageDetails With {.columns = pages(cpt + col).columns, .rows = rowcount, .startCol = pages(cpt + col).startCol, .startRow = pages(cpt).startRow}
                Next
                ' Ajout automatique d'une page au Dictionary
                cpt += maxPagesWide
                ' Alimentation automatique de la page avec création d'une page vierge
                For col As Integer = 0 To maxPagesWide - 1
                    ' New band pages copy columns and startCol from the first band (keys 0 to
                    ' maxPagesWide - 1), because the column split is the same in every band.
                    pages.Add(cpt + col, New pageDetails With {.columns = pages(col).columns, .rows = 0, .startCol = pages(col).startCol, .startRow = row})
                Next

                ' Keep the height of this row for the next page
                covered = Me.DataGridViewReport.Rows(row).Height + Me.DataGridViewReport.ColumnHeadersHeight

                ' Increase the number of pages
                rowcount = 1
            End If
            ' For last page vide (sur la verticale)
            If row = Me.DataGridViewReport.Rows.Count - 1 Then
                For col As Integer = 0 To maxPagesWide - 1
                    ' Closes the last band, whose pages still have rows = 0. With no rows at all
                    ' this never runs, and the pages keep rows = 0 and print only headers.
                    If pages(cpt + col).rows = 0 Then
                        ' Alimentation automatique de la page avec création d'une page vierge
                        pages(cpt + col) = New pageDetails With {.columns = pages(cpt + col).columns, .rows = rowcount, .startCol = pages(cpt + col).startCol, .startRow = pages(cpt + col).startRow}
                    End If
                Next
            End If
        Next

        ' Number of pages earlier determined to keep the number of rows per page the same
        maxPagesTall = pages.Count \ maxPagesWide

    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) _
    Handles PrintDocument1.PrintPage

        Dim rowX, rowY As Integer

        Dim pageWidth, pageHeight As Integer
        pageHeight = 0
        pageWidth = 830

        ' Print header
        ' Draw the rectangle in which the text will be printed
        ' Adjust the Sizes for better performance
        Dim rect As Rectangle = New Drawing.Rectangle(0, 20, pageWidth, LabelEtat.Height)

        'Create string formatting to center text.
        Dim sf As StringFormat = New StringFormat
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center

        ' ---...---
        e.Graphics.DrawString(LabelEtat.Text, LabelEtat.Font, Brushes.Black, rect, sf)

        'Set top-left of table to print at
        rowX = 0
        rowY = 0

        ' Draw rectangle at position
        Dim rectGrid = New Drawing.Rectangle(rowX, rowY, Me.DataGridViewReport.RowHeadersWidth, Me.DataGridViewReport.ColumnHeadersHeight)

        ' Keep track of pages
        Static printedPages As Integer = 0

        ' printedPages is Static, so it survives between PrintPage calls and between print jobs.
        ' Each call draws the page at that index and returns, so the loop never draws more than
        ' one page per call.
        For coords As Integer = printedPages To pages.Count - 1
            ' Starting position
            rowX = ((pageWidth - 5 - iLongueurWith) / 2)
            ' The table starts just below the title box, at 20 + 33 = 53 with the designer label
            ' height.
            rowY = rect.Bottom
            ' All three hold the same page, so the range is exactly this page's columns. The same
            ' holds for the row and cell loops below.
            Dim earlier, currentPage, nextPage As pageDetails
            earlier = pages(coords)
            currentPage = pages(coords)
            nextPage = pages(coords)
            For col As Integer = earlier.startCol To currentPage.startCol + nextPage.columns - 1
                ' Draw rectangle at position
                rectGrid = New Drawing.Rectangle(rowX, rowY, Me.DataGridViewReport.Columns(col).Width, Me.DataGridViewReport.ColumnHeadersHeight)
                ' Fill with colour first
                e.Graphics.FillRectangle(SystemBrushes.ControlLight, rectGrid)
                ' Draw borders
                e.Graphics.DrawRectangle(Pens.Black, rectGrid)
                ' Print the cell contents
                e.Graphics.DrawString(Me.DataGridViewReport.Columns(col).HeaderCell.Value.ToString(), Me.DataGridViewReport.Font, Brushes.Black, rectGrid, sf)
                ' Increment rowX to keep columns lined up
                rowX += Me.DataGridViewReport.Columns(col).Width
            Next

            'Move rowY to allow space for the table
            rowY = (rect.Bottom + Me.DataGridViewReport.ColumnHeadersHeight)

            '    -------------------

            Dim earlierRow, currentPageRow, nextPageRow As pageDetails
            earlierRow = pages(coords)
            currentPageRow = pages(coords)
            nextPageRow = pages(coords)
            ' StartRow de la page = currentPageRow.startRow
            For rows As Integer = earlierRow.startRow To currentPageRow.startRow + nextPageRow.rows - 1
                ' Starting position
                rowX = ((pageWidth - 5 - iLongueurWith) / 2)
                ' Vu que c'est une ligne on laisse la variable rowY car on ne la fait pas bouger

                ' ---------

                Dim earlierCol, currentPageCol, nextPageCol As pageDetails
                earlierCol = pages(coords)
                currentPageCol = pages(coords)
                nextPageCol = pages(coords)
                For col As Integer = earlierCol.startCol To currentPageCol.startCol + nextPageCol.columns - 1
                    ' Draw rectangle at position
                    rectGrid = New Drawing.Rectangle(rowX, rowY, Me.DataGridViewReport.Columns(col).Width, Me.DataGridViewReport.Rows(rows).Height)
                    If Me.DataGridViewReport.Rows(rows).DefaultCellStyle.BackColor = Color.Pink Then
                        e.Graphics.FillRectangle(Brushes.Pink, rectGrid)
                    End If

                    ' Draw borders
                    e.Graphics.DrawRectangle(Pens.Black, rectGrid)

                    ' A Nothing or empty value leaves the cell with only its border. Integer rank
                    ' and points convert to text here, so 0 still prints.
                    If String.IsNullOrEmpty(Me.DataGridViewReport(col, rows).Value) Then
                        e.Graphics.DrawString("", Me.DataGridViewReport.Font, Brushes.Black, rectGrid, sf)
                    Else
                        ' Print the cell contents
                        e.Graphics.DrawString(Me.DataGridViewReport(col, rows).Value.ToString(), Me.DataGridViewReport.Font, Brushes.Black, rectGrid, sf)
                    End If

                    ' Increment rowX to keep columns lined up
                    rowX += Me.DataGridViewReport.Columns(col).Width
                Next

                '    -----------------------

                ' Move rowY to keep rows lined up
                rowY += Me.DataGridViewReport.Rows(rows).Height
            Next

            '    -------------------

            ' Decide whether to print more pages
            If coords <> pages.Count - 1 Then
                ' Storing the next index and returning with HasMorePages makes the next call
                ' resume at that page. After the last page the counter goes back to 0, so a print
                ' started from the preview begins again at page 0.
                printedPages = coords + 1
                e.HasMorePages = True
                Return
            Else
                ' Exit sub and reset to print another set
                printedPages = 0
            End If

        Next
    End Sub

End Class
