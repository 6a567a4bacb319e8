' Builds a printable per-club points report from LstClubs.xml and shows it in a print preview.
' When the form loads, it clones the four hidden template grids for each club: a header, one row
' per child entry, a referee row when arbitrage is on, and a club total. The clones are stacked
' one under another. BeginPrint then splits the template columns across page widths and the cloned
' grids into page bands, and stores the result in the pages dictionary. PrintPage draws the grids
' by hand with GDI+, using a static page counter and iNbDataGridView to resume where the previous
' page stopped. The main menu form stays disabled while this form is open, and the form closes
' itself once the preview dialog returns.
Imports System.Drawing.Printing

Public Class PrintClassementClubDetail

    ''' <summary>
    ''' Width of the column span placed on the last horizontal page in BeginPrint; PrintPage uses it
    ''' to center every grid across the page.
    ''' </summary>
    Private iLongueurWith As Integer
    ''' <summary>
    ''' Number of DataGridView controls, counted in Me.Controls order, already consumed by earlier
    ''' printed pages; PrintPage skips that many and resets it to 0 after the last page.
    ''' </summary>
    Private iNbDataGridView As Integer
    ''' <summary>
    ''' Height of one club's stack of grids (header, lines, optional referee, total). Load resets it
    ''' at each club, so afterwards it holds the last club's height, which BeginPrint and PrintPage
    ''' use to decide whether a new club still fits on the page.
    ''' </summary>
    Private iIntermediaire As Integer

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        LabelEtat.Text = "Détails Points Clubs"
    End Sub
    ''' <summary>
    ''' Opens the report hidden: the main menu form stays disabled until FormClosing re-enables and
    ''' activates it, and this form stays invisible while Load builds the grids and shows the
    ''' preview dialog.
    ''' </summary>
    Public Sub New(ByRef pVariable As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        LabelEtat.Text = "Détails Points Clubs"
        FormMenuGENE.Enabled = False
        Me.Visible = False
    End Sub

    Private Sub PrintClassementClubDetail_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    Private Sub PrintClassementClubDetail_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        FormMenuGENE.Enabled = True
        FormMenuGENE.Activate()
    End Sub

    ''' <summary>
    ''' Also bound to the form's Load event, so building the grids and showing the modal preview
    ''' both happen before the form would first appear.
    ''' </summary>
    Private Sub LabelEtat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' --------------------------------------------------------------------------------------------
        ' tout va bien
        ' --------------------------------------------------------------------------------------------
        Cursor.Current = Cursors.WaitCursor
        ' Paging starts from the first grid control, because PrintPage skips this many controls.
        iNbDataGridView = 0

        ' --------------------------------------------------------------------------------------------
        ' bâtit l'état d'impression
        ' --------------------------------------------------------------------------------------------
        Dim iPosY As Integer = LabelEtat.Height + 10
        Dim dgv As DataGridView

        Dim xmlDoc As New Xml.XmlDocument()
        ' Each Club element under CLUBS in this file yields one block of cloned grids.
        xmlDoc.Load(FormMenuGENE.sGlobalDirectoryPathDATA & "\LstClubs.xml")

        For Each xmlNodeClub As Xml.XmlNode In xmlDoc.SelectNodes("//CLUBS/Club")

            ' create header table
            dgv = ModuleClassementClub.Clone(Me.DataGridViewReportHeader, True)
            dgv.Top = iPosY
            ' The club name suffix is how BeginPrint and PrintPage tell clones from templates:
            ' exact template names are skipped, and prefixed names are matched with Like.
            dgv.Name = Me.DataGridViewReportHeader.Name & xmlNodeClub.Attributes.ItemOf("Name").Value         ' Save the original name in the valued grid view
            dgv.Visible = True
            iIntermediaire = dgv.Height
            Me.Controls.Add(dgv)
            ' Each grid is placed one unit less than its height below the previous one, so
            ' adjacent borders overlap and draw as a single line.
            iPosY = iPosY + (dgv.Height - 1)

            ' create la table ligne
            dgv = ModuleClassementClub.Clone(Me.DataGridViewReportLigne, True)
            dgv.Top = iPosY
            dgv.Name = Me.DataGridViewReportLigne.Name & xmlNodeClub.Attributes.ItemOf("Name").Value         ' Save the original name in the valued grid view
            ' Only the header clone shows column captions; the line, referee and total grids hide
            ' theirs so the block reads as one table.
            dgv.ColumnHeadersVisible = False
            dgv.Visible = True
            Dim iRowCpt As Integer = 0
            Dim iRowTot As Integer = 0
            Dim iTotalHeight As Integer = 0

            For Each xmlNodeData As Xml.XmlNode In xmlNodeClub.ChildNodes
                Dim strPoussin As String, strPupille1 As String, strPupille2 As String, strBenjamin1 As String, strBenjamin2 As String, strMinime As String, strPtsProvisoire As String, strPtsRetenue As String
                ' A missing category attribute shows N/A, which PrintPage later shades light gray
                ' and prints blank.
                If xmlNodeData.Attributes.ItemOf("PtsPO") Is Nothing Then strPoussin = "N/A" Else strPoussin = xmlNodeData.Attributes.ItemOf("PtsPO").Value
                If xmlNodeData.Attributes.ItemOf("PtsPU1") Is Nothing Then strPupille1 = "N/A" Else strPupille1 = xmlNodeData.Attributes.ItemOf("PtsPU1").Value
                If xmlNodeData.Attributes.ItemOf("PtsPU2") Is Nothing Then strPupille2 = "N/A" Else strPupille2 = xmlNodeData.Attributes.ItemOf("PtsPU2").Value
                If xmlNodeData.Attributes.ItemOf("PtsBE1") Is Nothing Then strBenjamin1 = "N/A" Else strBenjamin1 = xmlNodeData.Attributes.ItemOf("PtsBE1").Value
                If xmlNodeData.Attributes.ItemOf("PtsBE2") Is Nothing Then strBenjamin2 = "N/A" Else strBenjamin2 = xmlNodeData.Attributes.ItemOf("PtsBE2").Value
                If xmlNodeData.Attributes.ItemOf("PtsMI") Is Nothing Then strMinime = "N/A" Else strMinime = xmlNodeData.Attributes.ItemOf("PtsMI").Value
                ' In these single-line Ifs the colon-joined statement belongs to the Else part, so
                ' points are summed only when the attribute exists. Each value is parsed with CDbl
                ' and the running sum is rounded back to Integer; for example 10 plus "2.6" gives
                ' 13.
                If xmlNodeData.Attributes.ItemOf("PtsProvisoire") Is Nothing Then strPtsProvisoire = "" Else strPtsProvisoire = xmlNodeData.Attributes.ItemOf("PtsProvisoire").Value : iRowCpt = CType(iRowCpt + CDbl(strPtsProvisoire), Integer)
                If xmlNodeData.Attributes.ItemOf("PtsRetenu") Is Nothing Then strPtsRetenue = "" Else strPtsRetenue = xmlNodeData.Attributes.ItemOf("PtsRetenu").Value : iRowTot = CType(iRowTot + CDbl(strPtsRetenue), Integer)

                ' Cell order is name, six category points, provisional, retained; PrintPage relies
                ' on provisional and retained being at indexes 7 and 8.
                dgv.Rows.Add(xmlNodeData.Attributes.ItemOf("Name").Value, strPoussin, strPupille1, strPupille2, strBenjamin1, strBenjamin2, strMinime, strPtsProvisoire, strPtsRetenue)
                iTotalHeight = iTotalHeight + dgv.RowTemplate.Height
            Next

            ' The grid is sized to exactly the sum of its row heights; for example, 3 entries with
            ' 20-unit template rows give 60.
            dgv.Height = iTotalHeight
            iIntermediaire = iIntermediaire + iTotalHeight
            Me.Controls.Add(dgv)
            iPosY = iPosY + (dgv.Height - 1)

            ' create la table arbitre
            If FormMenuGENE.bArbitrage Then
                ' The referee grid is built only when arbitrage is on, and its points are added to
                ' both the provisional and the retained totals.
                dgv = ModuleClassementClub.Clone(Me.DataGridViewReportArbitre, True)
                dgv.Top = iPosY
                dgv.Name = Me.DataGridViewReportArbitre.Name & xmlNodeClub.Attributes.ItemOf("Name").Value         ' Save the original name in the valued grid view
                dgv.ColumnHeadersVisible = False
                dgv.Visible = True
                Dim strArbitre As String = xmlNodeClub.Attributes.ItemOf("PointArbitre").Value
                ' An empty PointArbitre counts as 0 so CDbl can parse it, while the second cell
                ' still shows the raw, empty attribute.
                If strArbitre = "" Then strArbitre = CStr(0)
                iRowCpt = CType(iRowCpt + CDbl(strArbitre), Integer)
                iRowTot = CType(iRowTot + CDbl(strArbitre), Integer)
                dgv.Rows.Add("ARBITRE", xmlNodeClub.Attributes.ItemOf("PointArbitre").Value, strArbitre, strArbitre)
                dgv.Height = dgv.RowTemplate.Height
                iIntermediaire = iIntermediaire + dgv.Height
                Me.Controls.Add(dgv)
                iPosY = iPosY + (dgv.Height - 1)
            End If

            ' create la table club
            dgv = ModuleClassementClub.Clone(Me.DataGridViewReportClub, True)
            dgv.ColumnHeadersVisible = False
            dgv.Top = iPosY
            dgv.Name = Me.DataGridViewReportClub.Name & xmlNodeClub.Attributes.ItemOf("Name").Value         ' Save the original name in the valued grid view
            dgv.Visible = True
            ' The total row holds the club name, TOTAL, and the summed provisional and retained
            ' points, including any referee points.
            dgv.Rows.Add(xmlNodeClub.Attributes.ItemOf("Name").Value, "TOTAL", iRowCpt, iRowTot)
            dgv.Height = dgv.RowTemplate.Height
            iIntermediaire = iIntermediaire + dgv.Height
            Me.Controls.Add(dgv)
            ' A 10-unit gap separates one club's block from the next.
            iPosY = iPosY + (dgv.Height + 10)

        Next

        ' --------------------------------------------------------------------------------------------
        ' affiche la grille dans une fenêtre
        ' --------------------------------------------------------------------------------------------
        Cursor.Current = Cursors.Default

        Dim PrintPreview As PrintPreviewDialog = New PrintPreviewDialog()
        PrintPreview.Document = PrintDocument1
        PrintPreview.WindowState = FormWindowState.Normal
        PrintPreview.StartPosition = FormStartPosition.CenterScreen
        PrintPreview.ClientSize = New Size(800, 600)
        PrintPreview.PrintPreviewControl.Zoom = 1.0
        ' ShowDialog blocks until the preview is closed. The preview raises BeginPrint and
        ' PrintPage to render its pages, and printing from it runs them again.
        PrintPreview.ShowDialog()
        PrintPreview.Dispose()

        BeginInvoke(New MethodInvoker(AddressOf Close))          ' Mono : Close pendant Load est sans effet

    End Sub

    ''' <summary>
    ''' Pagination plan keyed by page number: keys 0 to maxPagesWide-1 form the first horizontal
    ''' band, the next maxPagesWide keys the next band, and so on. PrintPage compares its counter
    ''' with pages.Count - 1 to know when to stop.
    ''' </summary>
    Dim pages As Dictionary(Of Integer, pageDetails)
    Dim maxPagesWide As Integer
    Dim maxPagesTall As Integer

    Private Sub PrintDocument1_BeginPrint(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint

        pages = New Dictionary(Of Integer, pageDetails)
        Dim width As Integer = 0
        Dim height As Integer = 0

        ' Zero margins combined with OriginAtMargins put the drawing origin at the paper's edge,
        ' in portrait.
        PrintDocument1.OriginAtMargins = True
        PrintDocument1.DefaultPageSettings.Margins = New System.Drawing.Printing.Margins(0, 0, 0, 0)
        PrintDocument1.DefaultPageSettings.Landscape = False

        ' PrintPage uses the same 830 by 1170 constants, so both handlers must change together;
        ' the title height is taken from the usable height.
        width = 830
        height = 1170 - LabelEtat.Height

        Dim page As Integer = 0
        ' Nothing stores a zeroed pageDetails, so page 0 starts at column 0.
        pages.Add(page, Nothing)
        Dim columns As Integer = 0 ' reset the count of column for the current page
        Dim colsWidth As Integer = 0 ' reset the column counter
        Dim col As Integer, colWidth As Integer

        For col = 0 To Me.DataGridViewReportHeader.Columns.Count - 1
            colWidth = Me.DataGridViewReportHeader.Columns(col).Width
            ' Columns fill horizontal pages greedily while the running width stays below width.
            ' For example, widths 300, 300, 300: 600 plus 300 reaches 900, so page 0 gets 2
            ' columns and page 1 starts at column 2.
            If (colsWidth + colWidth) < width Then
                colsWidth += colWidth
                columns += 1
            Else
                pages(page) = New pageDetails() With {.columns = columns, .rows = 0, .startCol = pages(page).startCol}
                colsWidth = Me.DataGridViewReportHeader.Columns(col).Width
                columns = 1
                page = page + 1
                pages.Add(page, New pageDetails() With {.startCol = col})
            End If
            ' The last page's column count is stored only here, since the Else branch records a
            ' page only when the next one begins.
            If col = Me.DataGridViewReportHeader.Columns.Count - 1 Then
                If pages(page).columns = 0 Then
                    pages(page) = New pageDetails() With {.columns = columns, .rows = 0, .startCol = pages(page).startCol}
                End If
            End If
        Next
        ' After the loop this is the width of the last horizontal page, or the full column width
        ' when every column fits on one page.
        iLongueurWith = colsWidth

        ' Keys run from 0 without gaps, so Max + 1 is the number of pages across.
        maxPagesWide = pages.Keys.Max + 1

        page = 0
        Dim rows As Integer = 0 ' reset the count of rows for the current page
        ' The title takes the top 20 + LabelEtat.Height units of every page, as in PrintPage.
        Dim rowHeight As Integer = 20 + LabelEtat.Height ' reset the height of a page
        Dim row As Integer, rowHgt As Integer
        ' Grids are visited in Me.Controls order, in which Load appended the clones club by club.
        For Each dgv As DataGridView In Me.Controls.OfType(Of DataGridView)()
            If dgv.Name <> "DataGridViewReportHeader" And dgv.Name <> "DataGridViewReportLigne" And dgv.Name <> "DataGridViewReportArbitre" And dgv.Name <> "DataGridViewReportClub" Then
                If dgv.Name Like "DataGridViewReportHeader*" Then
                    ' A club header decides the break: if the current height plus one club block
                    ' passes height, the band is closed. For example, with height 1140, rowHeight
                    ' 900 and iIntermediaire 260, the total of 1160 opens a new band.
                    If rowHeight + iIntermediaire <= height Then
                        ' Ajoute le DatagridView sur la page
                        rowHeight += dgv.ColumnHeadersHeight + 10
                        rows += 1
                    Else
                        ' Le DatagridView n'entre pas dans la page Actuelle il va sur la prochaine
                        pages(page) = New pageDetails() With {.columns = pages(page).columns, .rows = rows, .startCol = pages(page).startCol, .startRow = pages(page).startRow}
                        For i As Integer = 1 To maxPagesWide - 1
                            pages(page + i) = New pageDetails() With {.columns = pages(page + i).columns, .rows = rows, .startCol = pages(page + i).startCol, .startRow = pages(page).startRow}
                        Next
                        ' Saute à la page suivante
                        page = page + maxPagesWide
                        For row = 0 To maxPagesWide - 1
                            pages.Add(page + row, New pageDetails() With {.columns = pages(row).columns, .rows = 0, .startCol = pages(row).startCol, .startRow = 0})
                        Next
                        ' Affecte la page courante le DatagridView
                        rows = 1
                        ' The new band begins with the title height plus this club's header and
                        ' gap.
                        rowHeight = 20 + LabelEtat.Height + dgv.ColumnHeadersHeight + 10
                    End If
                End If
                ' Rows of the line, referee and total grids add to the current band's height and
                ' row count.
                If dgv.Name Like "DataGridViewReportLigne*" Or dgv.Name Like "DataGridViewReportClub*" Or (dgv.Name Like "DataGridViewReportArbitre*" And FormMenuGENE.bArbitrage) Then
                    For rowHgt = 0 To dgv.Rows.Count - 1
                        rowHeight = rowHeight + dgv.Rows(rowHgt).Height
                        rows = rows + 1
                    Next
                End If
            End If
        Next

        ' Integer division gives the number of bands.
        maxPagesTall = pages.Count \ maxPagesWide

    End Sub


    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        Dim iWidth As Integer = 0
        Dim iHeight As Integer = 0
        Dim iCntCheck As Integer = 0

        iWidth = 830
        iHeight = 1170 - LabelEtat.Height

        ' --------------------------------------------------------------------------------------------
        ' Print Etat
        ' --------------------------------------------------------------------------------------------
        Dim rectHead As New Rectangle(0, 20, iWidth, LabelEtat.Height)
        ' fmtHead centers the title and is reused to center every header and cell.
        Dim fmtHead As New StringFormat
        fmtHead.Alignment = StringAlignment.Center
        fmtHead.LineAlignment = StringAlignment.Center
        e.Graphics.DrawString(LabelEtat.Text, LabelEtat.Font, Brushes.Black, rectHead, fmtHead)

        ' --------------------------------------------------------------------------------------------
        ' Print DataGridView
        ' --------------------------------------------------------------------------------------------
        Dim rect As New Rectangle()
        Dim bounds As New Rectangle()
        iCntCheck = 0
        Dim xpos As Integer = 0
        ' Grids start right below the title.
        Dim ypos As Integer = rectHead.Bottom
        Dim col As Integer, row As Integer
        rect = New Rectangle(xpos, ypos, Me.DataGridViewReportLigne.RowHeadersWidth, Me.DataGridViewReportLigne.ColumnHeadersHeight)
        ' Static keeps the page counter across PrintPage calls; state snapshots it for this page.
        Static s As Integer = 0
        ' ------------------------------------------------------------------------------
        ' Affiche chaque dataGrid Visible
        ' ------------------------------------------------------------------------------
        Dim state As Integer = 0
        state = s
        For Each dgv As DataGridView In Me.Controls.OfType(Of DataGridView)()
            iCntCheck = iCntCheck + 1
            ' iCntCheck counts every DataGridView, templates included, matching how
            ' iNbDataGridView was stored, so grids printed on earlier pages are skipped.
            If iCntCheck > iNbDataGridView Then

                If dgv.Name <> "DataGridViewReportHeader" And dgv.Name <> "DataGridViewReportLigne" And dgv.Name <> "DataGridViewReportClub" And dgv.Name <> "DataGridViewReportArbitre" Then
                    ' For example, with iLongueurWith 700 this is (830-5-700)/2 = 62.5, which
                    ' CType rounds to 62 (half to even).
                    xpos = CType((iWidth - 5 - iLongueurWith) / 2, Integer)
                    If dgv.Name Like "DataGridViewReportHeader*" Then
                        ' When a club block no longer fits, iNbDataGridView makes this header the
                        ' first control on the next page, and the method returns before the final
                        ' page check.
                        If ypos + iIntermediaire > iHeight Then
                            s = state + 1
                            iNbDataGridView = iCntCheck - 1
                            e.HasMorePages = True
                            Return
                        End If
                        ' This 10-unit gap above each club matches the +10 counted per header in
                        ' BeginPrint.
                        ypos += 10
                        For col = 0 To dgv.Columns.Count - 1
                            ' Dessine
                            rect = New Rectangle(xpos, ypos, dgv.Columns(col).Width, dgv.ColumnHeadersHeight)
                            e.Graphics.FillRectangle(SystemBrushes.ControlLight, rect)
                            e.Graphics.DrawRectangle(Pens.Black, rect)
                            e.Graphics.DrawString(dgv.Columns(col).HeaderCell.Value.ToString(), dgv.Font, Brushes.Black, rect, fmtHead)
                            xpos = xpos + dgv.Columns(col).Width
                        Next
                        ypos = ypos + dgv.ColumnHeadersHeight
                    End If

                    If dgv.Name Like "DataGridViewReportLigne*" Or dgv.Name Like "DataGridViewReportClub*" Or (dgv.Name Like "DataGridViewReportArbitre*" And FormMenuGENE.bArbitrage) Then
                        For row = 0 To dgv.Rows.Count - 1
                            Dim sumRowTotal As Integer
                            xpos = CType((iWidth - 5 - iLongueurWith) / 2, Integer)
                            Dim bCheck As Boolean
                            If dgv.Name Like "DataGridViewReportLigne*" Then
                                ' Provisional minus retained points for this line; for example, 45
                                ' and 30 give 15.
                                sumRowTotal = CInt(dgv.Item(7, row).Value.ToString) - CInt(dgv.Item(8, row).Value.ToString)
                                bCheck = True
                            Else
                                bCheck = False
                            End If
                            For col = 0 To dgv.Columns.Count - 1

                                ' Dessine
                                rect = New Rectangle(xpos, ypos, dgv.Columns(col).Width, dgv.Rows(row).Height)

                                ' Because cells are drawn by hand, column background colors are
                                ' repainted as fills; only Gray, Yellow and Silver are reproduced.
                                If dgv.Columns(col).DefaultCellStyle.BackColor = Color.Gray Then
                                    e.Graphics.FillRectangle(Brushes.Gray, rect)
                                End If
                                If dgv.Columns(col).DefaultCellStyle.BackColor = Color.Yellow Then
                                    e.Graphics.FillRectangle(Brushes.Yellow, rect)
                                End If
                                If dgv.Columns(col).DefaultCellStyle.BackColor = Color.Silver Then
                                    e.Graphics.FillRectangle(Brushes.Silver, rect)
                                End If
                                ' An N/A cell gets a light gray fill, and its value is cleared in
                                ' the grid itself, so it prints blank and later passes see an
                                ' empty value instead of N/A.
                                If dgv(col, row).Value.ToString = "N/A" Then
                                    e.Graphics.FillRectangle(Brushes.LightGray, rect)
                                    dgv(col, row).Value = ""
                                End If
                                ' The first category cell (columns 1 to 6) whose text equals the
                                ' difference gets a gray X. bCheck then stops further crosses, so
                                ' if 15 appears under both PU1 and BE1, only PU1 is crossed.
                                If (col >= 1 And col <= 6) And bCheck Then
                                    If sumRowTotal.ToString = dgv(col, row).Value.ToString Then
                                        e.Graphics.DrawLine(Pens.Gray, rect.X, rect.Y, rect.X + rect.Width, rect.Y + rect.Height)
                                        e.Graphics.DrawLine(Pens.Gray, rect.X + rect.Width, rect.Y, rect.X, rect.Y + rect.Height)
                                        bCheck = False
                                    End If
                                End If
                                ' The border is drawn after the fills and the cross so it stays on
                                ' top.
                                e.Graphics.DrawRectangle(Pens.Black, rect)
                                If String.IsNullOrEmpty(CStr(dgv(col, row).Value)) Then
                                    e.Graphics.DrawString("", dgv.Font, Brushes.Black, rect, fmtHead)
                                Else
                                    e.Graphics.DrawString(dgv.Item(col, row).Value.ToString, dgv.Font, Brushes.Black, rect, fmtHead)
                                End If
                                xpos = xpos + dgv.Columns(col).Width
                            Next
                            ypos = ypos + dgv.Rows(row).Height
                        Next
                    End If
                End If

            End If
        Next

        ' After the remaining grids are drawn, pages continue until the counter reaches the last
        ' pages key. On the last page the counter and grid index reset, so another print run from
        ' the preview starts again at the first page.
        If state <> (pages.Count - 1) Then
            s = state + 1
            e.HasMorePages = True
        Else
            s = 0
            iNbDataGridView = 0
        End If
    End Sub

    ''' <summary>
    ''' One pagination entry: the column count and first column come from the horizontal split, and
    ''' the row count from the vertical split.
    ''' </summary>
    Private Structure pageDetails
        Public columns As Integer
        Public rows As Integer
        Public startCol As Integer
        Public startRow As Integer
    End Structure

End Class
