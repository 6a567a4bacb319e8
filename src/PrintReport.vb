' Builds a printable runner report in a DataGridView and prints it through a print preview. The
' mode string passed to the constructor ("EMARGEMENT", "RESULTAT" or "CLASS-IND") decides the
' columns, the title and which combo boxes the user must fill. Choosing a category, and for
' "RESULTAT" also a course, loads the runner list XML and, for result modes, each matching course
' result file as extra columns, then formats the grid. Only then is the printer button enabled.
' When printing starts, BeginPrint splits the grid into a grid of pages stored in `pages`, and
' PrintPage draws one page per call, tracking its position in a static counter.
Imports System.IO
Imports System.Linq
Imports System.Xml
Imports System.Drawing
Imports System.Drawing.Printing
Public Class PrintReport
    ''' <summary>
    ''' Report mode set only by the constructors. Every mode-dependent branch in the form switches
    ''' on it, and any value other than the three handled strings matches none of them.
    ''' </summary>
    Dim locVariable As String
    ''' <summary>
    ''' Total width of the columns on the page being printed. PrintPage recomputes it for each page
    ''' and uses it to centre both the header row and every data row horizontally.
    ''' </summary>
    Dim iLongueurWith As Integer

    'Déclarations pour la gestion des pages
    Private pages As Dictionary(Of Integer, pageDetails)
    ' Nb max de pages en largeur
    Private maxPagesWide As Integer
    ' Nbre max de pages en hauteur
    Private maxPagesTall As Integer
    ''' <summary>
    ''' Describes one printed page as a block of the grid: `columns` columns from `startCol` and
    ''' `rows` rows from `startRow`. Pages are keyed band by band, so key = band * maxPagesWide +
    ''' horizontal position.
    ''' </summary>
    Private Structure pageDetails
        Public columns As Integer
        Public rows As Integer
        Public startCol As Integer
        Public startRow As Integer
    End Structure

    ''' <summary>
    ''' With no mode the title and labels keep their designer values, and none of the mode-specific
    ''' loading ever runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        locVariable = ""
    End Sub

    ''' <summary>
    ''' The label text set here is also the title drawn at the top of every printed page, after the
    ''' category name.
    ''' </summary>
    Public Sub New(ByRef pVariable As String)
        InitializeComponent()

        locVariable = pVariable
        Select Case locVariable
            Case "EMARGEMENT"
                Me.Text = "Emargement Coureurs"
                LabelEtat.Text = Me.Text
            Case "RESULTAT"
                Me.Text = "Classement Course"
                LabelEtat.Text = "Classement"
            Case "CLASS-IND"
                Me.Text = "Classement Général Individuel"
                LabelEtat.Text = Me.Text
        End Select
        ' The label stays hidden on screen, but PrintPage still uses its Text, Font and Height for
        ' the printed title band, and BeginPrint uses its Height for the page height budget.
        LabelEtat.Visible = False
    End Sub

    Private Sub PrintReport_Activated(sender As System.Object, e As System.EventArgs) Handles Me.Activated
        ' Activation and deactivation toggle Enabled, so the form's controls accept input only
        ' while it is the active window.
        Me.Enabled = True
    End Sub
    Private Sub PrintReport_Deactivate(sender As System.Object, e As System.EventArgs) Handles Me.Deactivate
        Me.Enabled = False
    End Sub

    Private Sub PrintReport_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ' The main menu form stays disabled while this form is open, and FormClosing re-enables
        ' and reactivates it.
        FormMenuGENE.Enabled = False
        Me.Activate()
        Me.CenterToScreen()
    End Sub
    Private Sub PrintReport_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        FormMenuGENE.Enabled = True
        FormMenuGENE.Activate()
    End Sub

    'Initialiser la liste des categories
    Private Sub ComboBoxCategories_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Clearing the selection first can raise SelectedIndexChanged, and that handler ignores
        ' index -1, so no report is loaded while the list is being rebuilt.
        ComboBoxCategories.SelectedIndex = -1
        ComboBoxCategories.Items.Clear()
        ComboBoxCategories.Visible = True
        ComboBoxCategories.Enabled = True

        For Each dico As KeyValuePair(Of String, Integer) In FormMenuGENE.dictionaryCategories1
            ' Only categories whose value in the dictionary is -1 are offered. Every other entry
            ' is skipped.
            If (dico.Value = -1) Then
                ComboBoxCategories.Items.Add(dico.Key)
            End If
        Next

        ComboBoxCategories.Font = New Font("Arial", 12, FontStyle.Regular, GraphicsUnit.Pixel)
        ComboBoxCategories.Refresh()

    End Sub
    Private Sub ComboBoxCourses_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ComboBoxCourses.SelectedIndex = -1
        ComboBoxCourses.Items.Clear()

        ' The course combo box is shown only in "RESULTAT" mode. The other modes need nothing but
        ' a category.
        Select Case locVariable
            Case "EMARGEMENT", "CLASS-IND"
                ComboBoxCourses.Visible = False
            Case "RESULTAT"
                ComboBoxCourses.Visible = True
        End Select

        ' It stays disabled until a category is chosen, which then fills it with that category's
        ' courses.
        ComboBoxCourses.Enabled = False
        ComboBoxCourses.Font = New Font("Arial", 12, FontStyle.Regular, GraphicsUnit.Pixel)
        ComboBoxCourses.Refresh()
    End Sub

    Private Sub ButtonPrinter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim pstrResultat As String
        Dim iLongueur As Long

        ' Pre-filled 255-character buffer for the native INI read. Only its first iLongueur
        ' characters are meaningful afterwards.
        pstrResultat = Space(255)
        iLongueur = 0
        ' The call returns the number of characters copied. Zero means the key is missing or
        ' empty, which is treated as fatal below.
        iLongueur = FormMenuGENE.GetPrivateProfileString("INITIALIZE", "ButtonPrinter", "", pstrResultat, 255, FormMenuGENE.sGlobalDirectoryPathINI & "\Logiciel-EcoleVelo.ini")
        If iLongueur <> 0 Then
            pstrResultat = Strings.Left(pstrResultat, CInt(iLongueur))
        Else
            ' `End` stops the whole application at once, so a missing INI entry or image file
            ' prevents the form from ever being used.
            MessageBox.Show("ERROR 03000 : <Init> ButtonPrinter", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End If

        If File.Exists(FormMenuGENE.sGlobalDirectoryPathImage & "\" & pstrResultat) = False Then
            MessageBox.Show("ERROR 03001 : <Load> (" & FormMenuGENE.sGlobalDirectoryPathImage & "\" & pstrResultat & ")", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End If

        ' Swapping backslashes for the platform's directory separator changes nothing where the
        ' separator is already a backslash.
        ButtonPrinter.BackgroundImage = Image.FromFile((FormMenuGENE.sGlobalDirectoryPathImage & "\" & pstrResultat).Replace("\"c, IO.Path.DirectorySeparatorChar))
        ButtonPrinter.BackgroundImageLayout = ImageLayout.Stretch
        ButtonPrinter.Width = 120
        ButtonPrinter.Height = 120
        ' Disabled until a grid has been loaded for the current selection, so the preview never
        ' runs on an empty or half-built grid.
        ButtonPrinter.Enabled = False
    End Sub

    'Initialisation du DataGrid
    Private Sub DataGridViewReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Removes every column. Each loader later sets ColumnCount again for its own layout.
        DataGridViewReport.ColumnCount = 0
        DataGridViewReport.ReadOnly = True
        DataGridViewReport.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        'Empêcher la possibilité de redimensionner les Colonnes/Lignes et 
        'd'ajouter des lignes
        DataGridViewReport.AllowUserToResizeColumns = False
        DataGridViewReport.AllowUserToResizeRows = False
        DataGridViewReport.AllowUserToAddRows = False

        'Pour les lignes du datagrid
        DataGridViewReport.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 14, FontStyle.Bold, GraphicsUnit.Pixel)
        DataGridViewReport.RowsDefaultCellStyle.Font = New Font("Arial", 12, FontStyle.Regular, GraphicsUnit.Pixel)

    End Sub

    'Action sur du changement de selection categorie
    Private Sub ComboBoxCategories_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxCategories.SelectedIndexChanged
        Dim pstrSelection As String = CStr(ComboBoxCategories.SelectedItem)
        Dim pstrSelect As String = ""

        ' Only a real selection triggers loading. Index -1 happens while lists are being cleared.
        If Not (ComboBoxCategories.SelectedIndex = -1) Then
            DataGridViewReport.Rows.Clear()

            Select Case locVariable
                Case "EMARGEMENT"
                    ' Sign-in and overall ranking need no course, so the grid is built at once and
                    ' printing is allowed.
                    LoadDataGridViewEmargement()
                    ButtonPrinter.Enabled = True

                Case "CLASS-IND"
                    LoadDataGridViewClassIndividuel()
                    ButtonPrinter.Enabled = True

                Case "RESULTAT"
                    ' In "RESULTAT" mode, changing category drops the old columns and course list,
                    ' and printing stays blocked until a course is also picked.
                    DataGridViewReport.ColumnCount = 0
                    ComboBoxCourses.Enabled = True
                    ButtonPrinter.Enabled = False
                    ComboBoxCourses.SelectedIndex = -1
                    ComboBoxCourses.Items.Clear()

                    ' Looks up the short category code that appears inside result file keys.
                    pstrSelect = FormMenuGENE.dictionaryCategories2(pstrSelection)
                    For Each dico As KeyValuePair(Of String, String) In FormMenuGENE.dictionaryNomFicCourse
                        ' A file key matches when it contains the code between underscores, e.g.
                        ' code "B" matches a key containing "_B_". The item shown is the part of
                        ' the file's status before the first underscore, so "CYCLO_T" appears as
                        ' "CYCLO". Each match adds its own item, even when the text repeats.
                        If dico.Key.Contains("_" & pstrSelect & "_") Then
                            ComboBoxCourses.Items.Add(dico.Value.Split("_"c)(0))
                        End If
                    Next
            End Select
        End If
    End Sub

    'Action sur du changement de selection categorie
    Private Sub ComboBoxCourses_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxCourses.SelectedIndexChanged
        Dim pstrSelectionCategories As String = CStr(ComboBoxCategories.SelectedItem)
        Dim pstrSelectionCourses As String = CStr(ComboBoxCourses.SelectedItem)

        ' Ignores the -1 index raised when the course list is cleared by a category change.
        If Not (ComboBoxCourses.SelectedIndex = -1) Then
            DataGridViewReport.Rows.Clear()

            Select Case locVariable
                Case "RESULTAT"
                    LoadDataGridViewClassCourse()
                    ButtonPrinter.Enabled = True
            End Select
        End If
    End Sub

    Private Sub ButtonPrinter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrinter.Click
        Dim ppv As New PrintPreviewDialog

        ' Showing the preview makes PrintDocument1 raise BeginPrint once and then PrintPage once
        ' per page. Printing from the preview runs the same sequence again.
        ppv.Document = PrintDocument1
        ppv.WindowState = FormWindowState.Normal
        ppv.StartPosition = FormStartPosition.CenterScreen
        ppv.ClientSize = New Size(800, 600)
        ppv.PrintPreviewControl.Zoom = 1

        ppv.ShowDialog()
        ' The dialog is created per click, so it is disposed here once the user closes it.
        ppv.Dispose()
    End Sub


    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        ' A fresh page map for each print run, rebuilt from the grid's current columns and rows.
        pages = New Dictionary(Of Integer, pageDetails)

        Dim currColumn As Integer = 0
        Dim currPage As Integer = 0
        Dim currWidth, maxWidth As Integer
        Dim currHeight, maxHeight As Integer
        currWidth = 0
        currHeight = 0
        maxWidth = 0
        maxHeight = 0

        ' By setting OriginAtMargins, the origin of the graphics context is set 
        ' to the upper-left corner of the margin area of the page. Setting the 
        ' margin to zero sets the margin area of the page to the entire 
        ' printable area of the page.
        PrintDocument1.OriginAtMargins = True
        ' Zero margins together with OriginAtMargins make (0,0) the top-left corner of the
        ' printable area, which the coordinates in PrintPage rely on.
        PrintDocument1.DefaultPageSettings.Margins = New Margins(0, 0, 0, 0)

        ' The overall ranking prints landscape with the wider area, and the other reports print
        ' portrait. The height budget leaves room for the title band drawn on every page. That
        ' band's height comes from LabelEtat and it sits 20 pixels down (46 in the designer, so
        ' 1170 - 20 - 46 = 1104 in portrait).
        If locVariable = "CLASS-IND" Then
            PrintDocument1.DefaultPageSettings.Landscape = True
            maxWidth = 1170
            maxHeight = 830 - 20 - LabelEtat.Height
        Else
            PrintDocument1.DefaultPageSettings.Landscape = False
            maxWidth = 830
            maxHeight = 1170 - 20 - LabelEtat.Height
        End If

        currPage = 0
        ' Page 0 always exists, even for an empty grid, so PrintPage has at least one page to
        ' draw.
        pages.Add(currPage, New pageDetails)

        Dim c As New Integer

        currColumn = 0
        currWidth = 0
        ' Column pass: greedily packs columns left to right into page widths. With maxWidth 830
        ' and three 300-wide columns: 300 and 600 fit, 900 does not. Page 0 gets columns 0–1, and
        ' page 1 starts at column 2 and ends with one column. maxPagesWide becomes 2.
        For c = 0 To Me.DataGridViewReport.Columns.Count - 1
            ' The comparison is strict, so a column that would end exactly on the width limit
            ' starts a new page.
            If currWidth + DataGridViewReport.Columns(c).Width < maxWidth Then
                currWidth += DataGridViewReport.Columns(c).Width
                currColumn += 1
            Else

                ' Closes the current horizontal page with the number of columns it took, keeping
                ' its start column.
                pages(currPage) = New pageDetails With {.columns = currColumn, .rows = 0, .startCol = pages(currPage).startCol}
                ' The column that did not fit becomes the first column of the next page, so its
                ' width seeds the running width.
                currWidth = DataGridViewReport.Columns(c).Width

                currColumn = 1
                currPage += 1
                ' Opens the next horizontal page starting at the overflowing column. Its column
                ' count stays 0 until it is closed.
                pages.Add(currPage, New pageDetails With {.startCol = c})
            End If

            ' add the last page (which is only happening with last column so need to check if page was added already!)
            If c = (Me.DataGridViewReport.Columns.Count - 1) Then
                ' The last page has not been closed by an overflow, so its column count is still
                ' 0. Filling it here leaves already closed pages untouched.
                If pages(currPage).columns = 0 Then
                    pages(currPage) = New pageDetails With {.columns = currColumn, .rows = 0, .startCol = pages(currPage).startCol}

                End If
            End If
        Next

        ' Number of pages across. After the column pass the keys are 0..n-1, so this is the count
        ' of horizontal pages, and 1 when there are no columns.
        maxPagesWide = pages.Keys.Max + 1

        currPage = 0

        Dim r As Integer
        Dim currRows As Integer
        currRows = 0
        ' Every page repeats the column header row, so each vertical band starts its height with
        ' the header height.
        currHeight = 0 + Me.DataGridViewReport.ColumnHeadersHeight

        ' Row pass: packs rows into bands of height. With maxHeight 1104, a 40 header and 40-high
        ' rows, 26 rows fit (40+26*40=1080), and the 27th row opens a new band. Sixty rows give
        ' bands of 26, 26 and 8 rows.
        For r = 0 To Me.DataGridViewReport.Rows.Count - 1
            If currHeight + Me.DataGridViewReport.Rows(r).Height < maxHeight Then
                currHeight += Me.DataGridViewReport.Rows(r).Height
                currRows += 1
            Else
                ' Closes the current band's first page with the rows gathered so far, keeping its
                ' columns and start row.
                pages(currPage) = New pageDetails With {.columns = pages(currPage).columns, .rows = currRows, .startCol = pages(currPage).startCol, .startRow = pages(currPage).startRow}
                ' add matching pages next door because we are on a new page "down"
                For c = 1 To maxPagesWide - 1
                    ' The other pages of the same band print the same rows, so they get the same
                    ' row count and the band's start row.
                    pages(currPage + c) = New pageDetails With {.columns = pages(currPage + c).columns, .rows = currRows, .startCol = pages(currPage + c).startCol, .startRow = pages(currPage).startRow}

                Next
                ' Moves to the first page of the next band. Keys stay band-major, so PrintPage
                ' prints across a band before going down.
                currPage += maxPagesWide

                ' new page
                For c = 0 To maxPagesWide - 1
                    ' Each new band repeats the column split of the first band, taken from pages
                    ' 0..maxPagesWide-1, and starts at the row that overflowed.
                    pages.Add(currPage + c, New pageDetails With {.columns = pages(c).columns, .rows = 0, .startCol = pages(c).startCol, .startRow = r})
                Next

                ' The overflowing row is the first row of the new band, so the height restarts at
                ' that row plus the repeated header.
                currHeight = Me.DataGridViewReport.Rows(r).Height + Me.DataGridViewReport.ColumnHeadersHeight
                currRows = 1
            End If

            ' add the last page (which is only happening with last row) ONLY if it was NOT added already during the col split
            ' but need to add for each page wide
            If r = (Me.DataGridViewReport.Rows.Count - 1) Then

                ' Gives the final band its row count on every page across. Pages still at 0 rows
                ' are exactly those not closed by an overflow.
                For c = 0 To maxPagesWide - 1
                    If pages(currPage + c).rows = 0 Then
                        pages(currPage + c) = New pageDetails With {.columns = pages(currPage + c).columns, .rows = currRows, .startCol = pages(currPage + c).startCol, .startRow = pages(currPage + c).startRow}
                    End If
                Next
            End If
        Next
        ' Every band adds exactly maxPagesWide pages, so this division is exact and gives the
        ' number of bands.
        Me.maxPagesTall = pages.Count \ maxPagesWide
    End Sub

    ''' <summary>
    ''' Draws one page per call: the title band, then the page's header cells, then its rows. It
    ''' sets HasMorePages until the last key in `pages` has been printed.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim currPage As Integer
        Dim r As Rectangle
        Dim newRect, maxWidth As Integer

        maxWidth = 0
        newRect = 0
        ' Must match the widths used in BeginPrint, otherwise the centring below would not fit the
        ' column split.
        If locVariable = "CLASS-IND" Then
            maxWidth = 1170
        Else
            maxWidth = 830
        End If

        ' Title band 20 units from the top and left, as tall as the hidden label. The table starts
        ' right under it.
        Dim rect As New Rectangle(20, 20, maxWidth, LabelEtat.Height)
        Dim stringFormat As New StringFormat()

        stringFormat.Alignment = StringAlignment.Center
        stringFormat.LineAlignment = StringAlignment.Center

        Select Case locVariable
            Case "EMARGEMENT", "CLASS-IND"
                ' Title is the selected category followed by the mode label. For "RESULTAT" the
                ' selected course name is appended.
                e.Graphics.DrawString(CStr(ComboBoxCategories.SelectedItem & " : " & LabelEtat.Text), LabelEtat.Font, Brushes.Black, rect, stringFormat)

            Case "RESULTAT"
                e.Graphics.DrawString(CStr(ComboBoxCategories.SelectedItem & " : " & LabelEtat.Text & " " & ComboBoxCourses.SelectedItem), LabelEtat.Font, Brushes.Black, rect, stringFormat)
        End Select

        Dim x, y As Integer
        x = 0
        y = 0
        r = New Rectangle(x, y, DataGridViewReport.RowHeadersWidth, DataGridViewReport.ColumnHeadersHeight)

        ' Static, so it survives between PrintPage calls and tells each call which page key to
        ' draw next.
        Static startPage As Integer = 0

        ' Because of the Return below, each call draws a single page. The loop only advances
        ' through the last page, which ends the run.
        For currPage = startPage To Me.pages.Count - 1

            ' Sums the widths of this page's columns for centring, e.g. columns of 40, 250, 80 and
            ' 50 give 420.
            Me.iLongueurWith = Enumerable.Range(Me.pages(currPage).startCol, Me.pages(currPage).columns).Sum(Function(i) DataGridViewReport.Columns(i).Width)
            ' Centres the block in maxWidth+20. For 830 and 420 wide: (850-420)/2 = 215. The
            ' division yields a Double, and assigning it to an Integer rounds halves to the even
            ' neighbour.
            x = (maxWidth + 20 - Me.iLongueurWith) / 2
            y = rect.Bottom
            Dim currCol As Integer
            ' Header cells are drawn in column index order, not display order, with a light fill
            ' and a border.
            For currCol = Me.pages(currPage).startCol To Me.pages(currPage).startCol + Me.pages(currPage).columns - 1
                r = New Rectangle(x, y, DataGridViewReport.Columns(currCol).Width, Me.DataGridViewReport.ColumnHeadersHeight)

                e.Graphics.FillRectangle(SystemBrushes.ControlLight, r)

                e.Graphics.DrawRectangle(Pens.Black, r)

                e.Graphics.DrawString(DataGridViewReport.Columns(currCol).HeaderCell.Value.ToString(), DataGridViewReport.Font, Brushes.Black, r, stringFormat)

                x += DataGridViewReport.Columns(currCol).Width
            Next

            ' Data rows start right under the header row.
            y = rect.Bottom + Me.DataGridViewReport.ColumnHeadersHeight

            Dim currRow As Integer

            For currRow = Me.pages(currPage).startRow To Me.pages(currPage).startRow + Me.pages(currPage).rows - 1

                x = (maxWidth + 20 - Me.iLongueurWith) / 2

                For currCol = Me.pages(currPage).startCol To Me.pages(currPage).startCol + Me.pages(currPage).columns - 1
                    r = New Rectangle(x, y, DataGridViewReport.Columns(currCol).Width, DataGridViewReport.Rows(currRow).Height)

                    ' Rows coloured pink on screen by FormatColonnes (categories containing "-F")
                    ' keep that fill when printed.
                    If DataGridViewReport.Rows(currRow).DefaultCellStyle.BackColor = Color.Pink Then
                        e.Graphics.FillRectangle(Brushes.Pink, r)
                    End If

                    e.Graphics.DrawRectangle(Pens.Black, r)

                    ' Empty or Nothing cells draw an empty string, so Value.ToString() is called
                    ' only on non-empty values.
                    If String.IsNullOrEmpty(DataGridViewReport(currCol, currRow).Value) Then
                        e.Graphics.DrawString("", DataGridViewReport.Font, Brushes.Black, r, stringFormat)
                    Else
                        e.Graphics.DrawString(DataGridViewReport(currCol, currRow).Value.ToString(), DataGridViewReport.Font, Brushes.Black, r, stringFormat)
                    End If

                    x += DataGridViewReport.Columns(currCol).Width
                Next

                y += DataGridViewReport.Rows(currRow).Height

            Next

            ' Any page but the last stores the next key and asks for another PrintPage call.
            If currPage <> Me.pages.Count - 1 Then
                ' increment to next page no matter what
                startPage = currPage + 1
                e.HasMorePages = True
                Return
            Else
                ' After the last page the counter returns to 0, so the next preview or print
                ' starts at the first page again.
                startPage = 0

            End If

        Next
    End Sub


    'Charger la lstbox Coureurs
    Function LoadDataGridViewEmargement() As Boolean
        ' Builds the sign-in sheet: one row per runner of the selected category, with an empty
        ' signature column left for writing by hand.
        Dim poNode_T As XmlNode
        Dim pphLstCoureur As New XmlDocument

        Cursor.Current = Cursors.WaitCursor

        'Initialise la structure de la grid
        DataGridViewReport.RowTemplate.Height = 40
        ' Six columns, but each row supplies five values, so "Signature" stays empty. Row height
        ' 40 is set on the template before rows are added so every row gets it.
        DataGridViewReport.ColumnCount = 6
        DataGridViewReport.Columns(0).Name = "Dossard"
        DataGridViewReport.Columns(0).HeaderText = "DOSS"

        DataGridViewReport.Columns(1).Name = "Coureur"
        DataGridViewReport.Columns(1).HeaderText = "COUREUR"

        DataGridViewReport.Columns(2).Name = "Licence"
        DataGridViewReport.Columns(2).HeaderText = "LICENCE"

        DataGridViewReport.Columns(3).Name = "Club"
        DataGridViewReport.Columns(3).HeaderText = "CLUB"

        DataGridViewReport.Columns(4).Name = "Categorie"
        DataGridViewReport.Columns(4).HeaderText = "CATEG"

        DataGridViewReport.Columns(5).Name = "Signature"
        DataGridViewReport.Columns(5).HeaderText = "SIGNATURE"

        'Recuperer les coureurs pour cette categorie
        pphLstCoureur.XmlResolver = Nothing
        ' Setting XmlResolver to Nothing stops the document from fetching any external resources
        ' the file references.
        pphLstCoureur.Load(FormMenuGENE.sGlobalDirectoryPathDATA & "\LstCoureurs.xml")

        ' Chargement en mémoire des coureurs
        For Each poNode_T In pphLstCoureur.SelectNodes("//COUREURS/" & ComboBoxCategories.SelectedItem & "/Coureur")
            ' The selected category text is used as an element name in the XPath, so it must be a
            ' valid XML name. Each matching Coureur must have all the attributes read here.
            DataGridViewReport.Rows.Add(poNode_T.Attributes("Dossard").Value, poNode_T.Attributes("Nom").Value + " " + poNode_T.Attributes("Prenom").Value, FormatLicence(poNode_T.Attributes("Licence").Value), poNode_T.Attributes("Club").Value, poNode_T.Attributes("Categorie").Value)
        Next

        FormatColonnes()

        ' Set after FormatColonnes, because its AutoResizeColumns would otherwise shrink the empty
        ' signature column to fit its header.
        DataGridViewReport.Columns(5).Width = 120

        Cursor.Current = Cursors.Default
        ' Always returns False. Callers do not use the result.
        Return False
    End Function

    'Charger la lstbox Coureurs
    Public Function LoadDataGridViewClassCourse() As Boolean
        ' Builds the result of one course: four base columns per runner, then, for each result
        ' file whose key contains "_code_course", extra result columns filled and sorted by
        ' LoadDataGridViewAlimCourse.
        Dim poNode_T As XmlNode
        Dim pphLstCoureur As New XmlDocument
        Dim pstrCategories As String

        Cursor.Current = Cursors.WaitCursor

        'Initialise la structure de la grid
        DataGridViewReport.ColumnCount = 4
        DataGridViewReport.Columns(0).Name = "Dossard"
        DataGridViewReport.Columns(0).HeaderText = "DOSS"

        DataGridViewReport.Columns(1).Name = "Coureur"
        DataGridViewReport.Columns(1).HeaderText = "COUREUR"

        DataGridViewReport.Columns(2).Name = "Club"
        DataGridViewReport.Columns(2).HeaderText = "CLUB"

        DataGridViewReport.Columns(3).Name = "Categorie"
        DataGridViewReport.Columns(3).HeaderText = "CATEG"

        'Recuperer les coureurs pour cette categorie
        pphLstCoureur.XmlResolver = Nothing
        pphLstCoureur.Load(FormMenuGENE.sGlobalDirectoryPathDATA & "\LstCoureurs.xml")

        ' Chargement en mémoire des coureurs
        For Each poNode_T In pphLstCoureur.SelectNodes("//COUREURS/" & ComboBoxCategories.SelectedItem & "/Coureur")
            DataGridViewReport.Rows.Add(poNode_T.Attributes("Dossard").Value, poNode_T.Attributes("Nom").Value + " " + poNode_T.Attributes("Prenom").Value, poNode_T.Attributes("Club").Value, poNode_T.Attributes("Categorie").Value)
        Next

        ' Maps the displayed category to the code that appears inside result file keys, as in
        ' ComboBoxCategories_SelectedIndexChanged.
        pstrCategories = FormMenuGENE.dictionaryCategories2(ComboBoxCategories.SelectedItem)
        For Each dico As KeyValuePair(Of String, String) In FormMenuGENE.dictionaryNomFicCourse
            If dico.Key.Contains("_" & pstrCategories & "_" & ComboBoxCourses.SelectedItem) Then
                ' Passing the current ColumnCount makes each file's columns go after those already
                ' present, so several matching files stack their columns side by side.
                LoadDataGridViewAlimCourse(dico.Key, DataGridViewReport.ColumnCount)
            End If
        Next

        FormatColonnes()

        Cursor.Current = Cursors.Default
        Return False
    End Function

    'Alimentation datagrid depuis fiches resultats
    Public Function LoadDataGridViewClassIndividuel() As Boolean
        ' Builds the overall individual ranking: seven base columns from the runner list, then
        ' result columns for every course file of the category, with the runner's overall place
        ' and cumulated points.
        Dim poNode_T As XmlNode
        Dim pphLstCoureur As New XmlDocument
        Dim pstrCategories As String

        Cursor.Current = Cursors.WaitCursor

        'Initialise la structure de la grid
        DataGridViewReport.ColumnCount = 7
        DataGridViewReport.Columns(0).Name = "Classement"
        DataGridViewReport.Columns(0).HeaderText = "CLASSEMENT"
        DataGridViewReport.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

        DataGridViewReport.Columns(1).Name = "Dossard"
        DataGridViewReport.Columns(1).HeaderText = "DOSS"
        DataGridViewReport.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

        DataGridViewReport.Columns(2).Name = "Coureur"
        DataGridViewReport.Columns(2).HeaderText = "COUREUR"
        DataGridViewReport.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

        DataGridViewReport.Columns(3).Name = "Licence"
        DataGridViewReport.Columns(3).HeaderText = "LICENCE"
        DataGridViewReport.Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

        DataGridViewReport.Columns(4).Name = "Club"
        DataGridViewReport.Columns(4).HeaderText = "CLUB"
        DataGridViewReport.Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

        DataGridViewReport.Columns(5).Name = "Categorie"
        DataGridViewReport.Columns(5).HeaderText = "CATEG"
        DataGridViewReport.Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

        DataGridViewReport.Columns(6).Name = "Point"
        DataGridViewReport.Columns(6).HeaderText = "CUMUL POINT"
        DataGridViewReport.Columns(6).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

        'Recuperer les coureurs pour cette categorie
        pphLstCoureur.XmlResolver = Nothing
        pphLstCoureur.Load(FormMenuGENE.sGlobalDirectoryPathDATA & "\LstCoureurs.xml")

        ' Chargement en mémoire des coureurs
        For Each poNode_T In pphLstCoureur.SelectNodes("//COUREURS/" & ComboBoxCategories.SelectedItem & "/Coureur")
            ' A runner with no overall place gets 999, which puts them after every ranked runner
            ' when the grid is sorted by "Classement" ascending.
            If String.IsNullOrEmpty(poNode_T.Attributes("Classement").Value) Then
                DataGridViewReport.Rows.Add(999, poNode_T.Attributes("Dossard").Value, poNode_T.Attributes("Nom").Value + " " + poNode_T.Attributes("Prenom").Value, FormatLicence(poNode_T.Attributes("Licence").Value), poNode_T.Attributes("Club").Value, poNode_T.Attributes("Categorie").Value, poNode_T.Attributes("Point").Value)
            Else
                ' CInt makes the place numeric, so sorting orders 2 before 10 instead of comparing
                ' text.
                DataGridViewReport.Rows.Add(CInt(poNode_T.Attributes("Classement").Value), poNode_T.Attributes("Dossard").Value, poNode_T.Attributes("Nom").Value + " " + poNode_T.Attributes("Prenom").Value, FormatLicence(poNode_T.Attributes("Licence").Value), poNode_T.Attributes("Club").Value, poNode_T.Attributes("Categorie").Value, poNode_T.Attributes("Point").Value)
            End If
        Next

        pstrCategories = FormMenuGENE.dictionaryCategories2(ComboBoxCategories.SelectedItem)
        For Each dico As KeyValuePair(Of String, String) In FormMenuGENE.dictionaryNomFicCourse
            ' Matches on "_" plus the category code only, so every course file of the category
            ' adds its columns.
            If dico.Key.Contains("_" & pstrCategories) Then
                LoadDataGridViewAlimCourse(dico.Key, DataGridViewReport.ColumnCount)
            End If
        Next

        FormatColonnes()

        Cursor.Current = Cursors.Default
        Return False

    End Function

    'Charger la lstbox Courses
    Public Function LoadDataGridViewAlimCourse(ByVal sNameFic As String, ByVal iNbCols As Integer) As Boolean
        ' Appends the result columns of one course file to the grid, fills them for each runner by
        ' bib number, then re-sorts the grid for the current mode. The file's status string,
        ' looked up from the file key, decides which columns exist.
        Dim pstrtteDosStatus As String
        Dim poCol As Object
        Dim poNode_C As XmlNode
        Dim pphLstCourseurResultat As XmlDocument
        Dim pstrTypeFinal As String

        ' The status, e.g. "JEUX" or "ROUTE", decides both the added columns and which XML
        ' attributes are read. A status not listed adds no columns and fills nothing.
        pstrtteDosStatus = FormMenuGENE.dictionaryNomFicCourse(sNameFic)

        'Initialise la structure de la grid
        Select Case pstrtteDosStatus
            Case "JEUX"
                ' Column names are prefixed with the status, so FormatColonnes and the Paint
                ' handler can find each group by name, e.g. "JEUX_Temps".
                DataGridViewReport.ColumnCount = iNbCols + 6
                DataGridViewReport.Columns(iNbCols + 0).Name = pstrtteDosStatus & "_Temps"
                DataGridViewReport.Columns(iNbCols + 0).HeaderText = "TEMPS (00:00,000)"
                DataGridViewReport.Columns(iNbCols + 1).Name = pstrtteDosStatus & "_P5s"
                DataGridViewReport.Columns(iNbCols + 1).HeaderText = "5s"
                DataGridViewReport.Columns(iNbCols + 2).Name = pstrtteDosStatus & "_P10s"
                DataGridViewReport.Columns(iNbCols + 2).HeaderText = "10s"
                DataGridViewReport.Columns(iNbCols + 3).Name = pstrtteDosStatus & "_P30s"
                DataGridViewReport.Columns(iNbCols + 3).HeaderText = "30s"
                DataGridViewReport.Columns(iNbCols + 4).Name = pstrtteDosStatus & "_TTemps"
                DataGridViewReport.Columns(iNbCols + 4).HeaderText = "TOTAL (00:00,000)"
                DataGridViewReport.Columns(iNbCols + 5).Name = pstrtteDosStatus & "_Classement"
                DataGridViewReport.Columns(iNbCols + 5).HeaderText = "PLACE"


            Case "CYCLO_T"
                DataGridViewReport.ColumnCount = iNbCols + 2
                DataGridViewReport.Columns(iNbCols + 0).Name = pstrtteDosStatus & "_Temps"
                DataGridViewReport.Columns(iNbCols + 0).HeaderText = "TEMPS (00:00,000)"
                DataGridViewReport.Columns(iNbCols + 1).Name = pstrtteDosStatus & "_Classement"
                DataGridViewReport.Columns(iNbCols + 1).HeaderText = "PLACE"


            Case "CYCLO_P", "VITESSE_P"
                DataGridViewReport.ColumnCount = iNbCols + 1
                DataGridViewReport.Columns(iNbCols + 0).Name = pstrtteDosStatus & "_Classement"
                DataGridViewReport.Columns(iNbCols + 0).HeaderText = "PLACE"

            Case "VITESSE_T", "VITESSE"
                DataGridViewReport.ColumnCount = iNbCols + 2
                DataGridViewReport.Columns(iNbCols + 0).Name = pstrtteDosStatus & "_Temps"
                DataGridViewReport.Columns(iNbCols + 0).HeaderText = "TEMPS (0,000)"
                DataGridViewReport.Columns(iNbCols + 1).Name = pstrtteDosStatus & "_Classement"
                DataGridViewReport.Columns(iNbCols + 1).HeaderText = "PLACE"

            Case "ROUTE", "POINTS", "SCRATCH", "ELIMINATION"
                DataGridViewReport.ColumnCount = iNbCols + 3
                DataGridViewReport.Columns(iNbCols + 0).Name = pstrtteDosStatus & "_Serie"
                DataGridViewReport.Columns(iNbCols + 0).HeaderText = "SERIE"
                DataGridViewReport.Columns(iNbCols + 1).Name = pstrtteDosStatus & "_Classement"
                DataGridViewReport.Columns(iNbCols + 1).HeaderText = "PLACE"
                DataGridViewReport.Columns(iNbCols + 2).Name = pstrtteDosStatus & "_Point"
                DataGridViewReport.Columns(iNbCols + 2).HeaderText = "POINTS"
        End Select

        pphLstCourseurResultat = New XmlDocument

        'Recuperer les coureurs pour cette categorie
        pphLstCourseurResultat.XmlResolver = Nothing
        ' The result file has the same COUREURS/category/Coureur layout as the runner list and is
        ' read from the same data folder.
        pphLstCourseurResultat.Load(FormMenuGENE.sGlobalDirectoryPathDATA & "\" & sNameFic)

        For Each poCol In DataGridViewReport.Rows
            ' Finds this runner's node by bib number. Every runner in the grid must have a node in
            ' the file, because the attributes are read without a Nothing check.
            poNode_C = pphLstCourseurResultat.SelectSingleNode("/COUREURS/" & ComboBoxCategories.SelectedItem & "/Coureur[@Dossard='" & poCol.Cells("Dossard").value & "']")
            Select Case pstrtteDosStatus
                Case "JEUX"
                    poCol.Cells(pstrtteDosStatus & "_Temps").value = poNode_C.Attributes("Temps").Value
                    poCol.Cells(pstrtteDosStatus & "_P5s").value = poNode_C.Attributes("P5s").Value
                    poCol.Cells(pstrtteDosStatus & "_P10s").value = poNode_C.Attributes("P10s").Value
                    poCol.Cells(pstrtteDosStatus & "_P30s").value = poNode_C.Attributes("P30s").Value
                    poCol.Cells(pstrtteDosStatus & "_TTemps").value = poNode_C.Attributes("TTemps").Value
                    If String.IsNullOrEmpty(poNode_C.Attributes("Classement").Value) Then
                        ' An empty place becomes 999 so unplaced runners sort last in the
                        ' ascending place sort below.
                        poCol.Cells(pstrtteDosStatus & "_Classement").value = 999
                    Else
                        poCol.Cells(pstrtteDosStatus & "_Classement").value = CInt(poNode_C.Attributes("Classement").Value)
                    End If
                Case "CYCLO_T"
                    poCol.Cells(pstrtteDosStatus & "_Temps").value = poNode_C.Attributes("Temps").Value
                    If String.IsNullOrEmpty(poNode_C.Attributes("Classement").Value) Then
                        poCol.Cells(pstrtteDosStatus & "_Classement").value = 999
                    Else
                        poCol.Cells(pstrtteDosStatus & "_Classement").value = CInt(poNode_C.Attributes("Classement").Value)
                    End If

                Case "CYCLO_P", "VITESSE_P"
                    If String.IsNullOrEmpty(poNode_C.Attributes("Classement").Value) Then
                        poCol.Cells(pstrtteDosStatus & "_Classement").value = 999
                    Else
                        poCol.Cells(pstrtteDosStatus & "_Classement").value = CInt(poNode_C.Attributes("Classement").Value)
                    End If

                Case "VITESSE_T", "VITESSE"
                    poCol.Cells(pstrtteDosStatus & "_Temps").value = poNode_C.Attributes("Temps").Value
                    If String.IsNullOrEmpty(poNode_C.Attributes("Classement").Value) Then
                        poCol.Cells(pstrtteDosStatus & "_Classement").value = 999
                    Else
                        poCol.Cells(pstrtteDosStatus & "_Classement").value = CInt(poNode_C.Attributes("Classement").Value)
                    End If

                Case "ROUTE", "POINTS", "SCRATCH", "ELIMINATION"
                    poCol.Cells(pstrtteDosStatus & "_Serie").value = poNode_C.Attributes("Serie").Value
                    If String.IsNullOrEmpty(poNode_C.Attributes("Classement").Value) Then
                        ' For these statuses an empty place stays blank and the points column gets
                        ' the 999 default, because those statuses sort on points.
                        poCol.Cells(pstrtteDosStatus & "_Classement").value = ""
                    Else
                        poCol.Cells(pstrtteDosStatus & "_Classement").value = CInt(poNode_C.Attributes("Classement").Value)
                    End If
                    If String.IsNullOrEmpty(poNode_C.Attributes("Point").Value) Then
                        poCol.Cells(pstrtteDosStatus & "_Point").value = 999
                    Else
                        poCol.Cells(pstrtteDosStatus & "_Point").value = CInt(poNode_C.Attributes("Point").Value)
                    End If
            End Select
        Next

        'Tri dans les colonnes des resultats
        pstrTypeFinal = locVariable
        ' "RESULTAT" sorts on this course's place, or on its points for "ROUTE", "POINTS",
        ' "SCRATCH" and "ELIMINATION". "CLASS-IND" always re-sorts on the overall place, once
        ' after each file.
        If pstrTypeFinal = "RESULTAT" Then
            Select Case pstrtteDosStatus
                Case "JEUX", "CYCLO_T", "CYCLO_P", "VITESSE_P", "VITESSE_T", "VITESSE"
                    DataGridViewReport.Sort(DataGridViewReport.Columns(pstrtteDosStatus & "_Classement"), System.ComponentModel.ListSortDirection.Ascending)
                Case "ROUTE", "POINTS", "SCRATCH", "ELIMINATION"
                    DataGridViewReport.Sort(DataGridViewReport.Columns(pstrtteDosStatus & "_Point"), System.ComponentModel.ListSortDirection.Ascending)
            End Select
        ElseIf pstrTypeFinal = "CLASS-IND" Then
            DataGridViewReport.Sort(DataGridViewReport.Columns("Classement"), System.ComponentModel.ListSortDirection.Ascending)
        End If

        Return False
    End Function

    ''' <summary>
    ''' Applies the common look after a loader fills the grid: auto widths, then fixed widths, pink
    ''' rows, fixed header height, and on-screen ordering of the result column groups. Every layout
    ''' must contain the "Dossard", "Club" and "Categorie" columns used here.
    ''' </summary>
    Public Function FormatColonnes() As Boolean
        Dim iDisplay As Integer = 0
        Dim poCol As Object
        Dim pstrLocal As String

        ' Auto-sizes first so the fixed widths set afterwards win for the named columns. Other
        ' columns keep their auto size.
        DataGridViewReport.AutoResizeColumns()

        'Numerotation indice colonne
        iDisplay = 0

        'Colorisation des lignes Féminines
        Dim i As New Integer
        For i = 0 To Me.DataGridViewReport.Rows.Count - 1
            ' Highlights rows whose category contains "-F". The Categorie cell must not be empty
            ' for Contains to run.
            If DataGridViewReport.Rows(i).Cells("Categorie").Value.Contains("-F") Then
                DataGridViewReport.Rows(i).DefaultCellStyle.BackColor = Color.Pink
            End If
        Next

        'Aucune colonnes n'est triable
        For Each poCol In DataGridViewReport.Columns
            ' Clicking a header never re-sorts, so the order set by the loaders is what gets shown
            ' and printed. Sort calls made in code are not affected.
            poCol.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        DataGridViewReport.ColumnHeadersHeightSizeMode = Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        ' Manual header height mode is needed for the fixed height of 40 to take effect.
        DataGridViewReport.ColumnHeadersHeight = 40

        'Taille spécifique 
        pstrLocal = locVariable
        ' iDisplay starts after the base columns of the layout (4 for "RESULTAT", 7 for
        ' "CLASS-IND"), so result groups appear right after them.
        Select Case pstrLocal
            Case "RESULTAT"
                'Ou démarre les colonnes de resultat course
                iDisplay = 4
            Case "CLASS-IND"
                'Ou démarre les colonnes de resultat course
                iDisplay = 7

                ' Only the "CLASS-IND" layout has "Classement" and "Point" columns, so their
                ' widths are set only in that case.
                DataGridViewReport.Columns("Classement").Width = 50
                DataGridViewReport.Columns("Point").Width = 50
        End Select

        'Gestion de la largeur des colonnes
        DataGridViewReport.Columns("Dossard").Width = 40
        DataGridViewReport.Columns("Club").Width = 80
        DataGridViewReport.Columns("Categorie").Width = 50

        ' Each existing result column gets the next display slot in a fixed group order (JEUX,
        ' CYCLO_T, CYCLO_P, VITESSE_P, VITESSE_T, VITESSE, ROUTE, POINTS, SCRATCH, ELIMINATION),
        ' whatever order the files were loaded in. PrintPage walks columns by index, so this order
        ' affects only the screen.
        If DataGridViewReport.Columns.Contains("JEUX_Temps") = True Then
            DataGridViewReport.Columns("JEUX_Temps").Width = 70
            DataGridViewReport.Columns("JEUX_Temps").DisplayIndex = iDisplay
            iDisplay = iDisplay + 1
        End If
        If DataGridViewReport.Columns.Contains("JEUX_P5s") = True Then
            DataGridViewReport.Columns("JEUX_P5s").Width = 40
            DataGridViewReport.Columns("JEUX_P5s").DisplayIndex = iDisplay
            iDisplay = iDisplay + 1
        End If
        If DataGridViewReport.Columns.Contains("JEUX_P10s") = True Then
            DataGridViewReport.Columns("JEUX_P10s").Width = 40
            DataGridViewReport.Columns("JEUX_P10s").DisplayIndex = iDisplay
            iDisplay = iDisplay + 1
        End If
        If DataGridViewReport.Columns.Contains("JEUX_P30s") = True Then
            DataGridViewReport.Columns("JEUX_P30s").Width = 40
            DataGridViewReport.Columns("JEUX_P30s").DisplayIndex = iDisplay
            iDisplay = iDisplay + 1
        End If
        If DataGridViewReport.Columns.Contains("JEUX_TTemps") = True Then
            DataGridViewReport.Columns("JEUX_TTemps").Width = 70
            DataGridViewReport.Columns("JEUX_TTemps").DisplayIndex = iDisplay
            iDisplay = iDisplay + 1
        End If
        If DataGridViewReport.Columns.Contains("JEUX_Classement") = True Then
            DataGridViewReport.Columns("JEUX_Classement").Width = 50
            DataGridViewReport.Columns("JEUX_Classement").DisplayIndex = iDisplay
            iDisplay = iDisplay + 1
        End If

        If DataGridViewReport.Columns.Contains("CYCLO_T_Temps") = True Then
            DataGridViewReport.Columns("CYCLO_T_Temps").Width = 70
            DataGridViewReport.Columns("CYCLO_T_Temps").DisplayIndex = iDisplay
            iDisplay = iDisplay + 1
        End If
        If DataGridViewReport.Columns.Contains("CYCLO_T_Classement") = True Then
            DataGridViewReport.Columns("CYCLO_T_Classement").Width = 50
            DataGridViewReport.Columns("CYCLO_T_Classement").DisplayIndex = iDisplay
            iDisplay = iDisplay + 1
        End If

        If DataGridViewReport.Columns.Contains("CYCLO_P_Classement") = True Then
            DataGridViewReport.Columns("CYCLO_P_Classement").Width = 50
            DataGridViewReport.Columns("CYCLO_P_Classement").DisplayIndex = iDisplay
            iDisplay = iDisplay + 1
        End If
        If DataGridViewReport.Columns.Contains("VITESSE_P_Classement") = True Then
            DataGridViewReport.Columns("VITESSE_P_Classement").Width = 50
            DataGridViewReport.Columns("VITESSE_P_Classement").DisplayIndex = iDisplay
            iDisplay = iDisplay + 1
        End If

        If DataGridViewReport.Columns.Contains("VITESSE_T_Temps") = True Then
            DataGridViewReport.Columns("VITESSE_T_Temps").Width = 60
            DataGridViewReport.Columns("VITESSE_T_Temps").DisplayIndex = iDisplay
            iDisplay = iDisplay + 1
        End If
        If DataGridViewReport.Columns.Contains("VITESSE_T_Classement") = True Then
            DataGridViewReport.Columns("VITESSE_T_Classement").Width = 50
            DataGridViewReport.Columns("VITESSE_T_Classement").DisplayIndex = iDisplay
            iDisplay = iDisplay + 1
        End If
        If DataGridViewReport.Columns.Contains("VITESSE_Temps") = True Then
            DataGridViewReport.Columns("VITESSE_Temps").Width = 60
            DataGridViewReport.Columns("VITESSE_Temps").DisplayIndex = iDisplay
            iDisplay = iDisplay + 1
        End If
        If DataGridViewReport.Columns.Contains("VITESSE_Classement") = True Then
            DataGridViewReport.Columns("VITESSE_Classement").Width = 50
            DataGridViewReport.Columns("VITESSE_Classement").DisplayIndex = iDisplay
            iDisplay = iDisplay + 1
        End If

        If DataGridViewReport.Columns.Contains("ROUTE_Serie") = True Then
            DataGridViewReport.Columns("ROUTE_Serie").Width = 50
            DataGridViewReport.Columns("ROUTE_Serie").DisplayIndex = iDisplay
            iDisplay = iDisplay + 1
        End If
        If DataGridViewReport.Columns.Contains("ROUTE_Classement") = True Then
            DataGridViewReport.Columns("ROUTE_Classement").Width = 50
            DataGridViewReport.Columns("ROUTE_Classement").DisplayIndex = iDisplay
            iDisplay = iDisplay + 1
        End If
        If DataGridViewReport.Columns.Contains("ROUTE_Point") = True Then
            DataGridViewReport.Columns("ROUTE_Point").Width = 50
            DataGridViewReport.Columns("ROUTE_Point").DisplayIndex = iDisplay
            iDisplay = iDisplay + 1
        End If

        If DataGridViewReport.Columns.Contains("POINTS_Serie") = True Then
            DataGridViewReport.Columns("POINTS_Serie").Width = 50
            DataGridViewReport.Columns("POINTS_Serie").DisplayIndex = iDisplay
            iDisplay = iDisplay + 1
        End If
        If DataGridViewReport.Columns.Contains("POINTS_Classement") = True Then
            DataGridViewReport.Columns("POINTS_Classement").Width = 50
            DataGridViewReport.Columns("POINTS_Classement").DisplayIndex = iDisplay
            iDisplay = iDisplay + 1
        End If
        If DataGridViewReport.Columns.Contains("POINTS_Point") = True Then
            DataGridViewReport.Columns("POINTS_Point").Width = 50
            DataGridViewReport.Columns("POINTS_Point").DisplayIndex = iDisplay
            iDisplay = iDisplay + 1
        End If

        If DataGridViewReport.Columns.Contains("SCRATCH_Serie") = True Then
            DataGridViewReport.Columns("SCRATCH_Serie").Width = 50
            DataGridViewReport.Columns("SCRATCH_Serie").DisplayIndex = iDisplay
            iDisplay = iDisplay + 1
        End If
        If DataGridViewReport.Columns.Contains("SCRATCH_Classement") = True Then
            DataGridViewReport.Columns("SCRATCH_Classement").Width = 50
            DataGridViewReport.Columns("SCRATCH_Classement").DisplayIndex = iDisplay
            iDisplay = iDisplay + 1
        End If
        If DataGridViewReport.Columns.Contains("SCRATCH_Point") = True Then
            DataGridViewReport.Columns("SCRATCH_Point").Width = 50
            DataGridViewReport.Columns("SCRATCH_Point").DisplayIndex = iDisplay
            iDisplay = iDisplay + 1
        End If

        If DataGridViewReport.Columns.Contains("ELIMINATION_Serie") = True Then
            DataGridViewReport.Columns("ELIMINATION_Serie").Width = 50
            DataGridViewReport.Columns("ELIMINATION_Serie").DisplayIndex = iDisplay
            iDisplay = iDisplay + 1
        End If
        If DataGridViewReport.Columns.Contains("ELIMINATION_Classement") = True Then
            DataGridViewReport.Columns("ELIMINATION_Classement").Width = 50
            DataGridViewReport.Columns("ELIMINATION_Classement").DisplayIndex = iDisplay
            iDisplay = iDisplay + 1
        End If
        If DataGridViewReport.Columns.Contains("ELIMINATION_Point") = True Then
            DataGridViewReport.Columns("ELIMINATION_Point").Width = 50
            DataGridViewReport.Columns("ELIMINATION_Point").DisplayIndex = iDisplay
            iDisplay = iDisplay + 1
        End If

        'Si Classement Individuel alors ajustement entete colonne
        pstrLocal = locVariable
        ' For the overall ranking the header is made taller and its text moved to the bottom,
        ' leaving the top half free for the group labels painted by DataGridViewReport_Paint.
        If pstrLocal = "CLASS-IND" Then
            DataGridViewReport.ColumnHeadersHeightSizeMode = Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.EnableResizing
            ' 40 * 1.4 gives a header 56 high.
            DataGridViewReport.ColumnHeadersHeight = DataGridViewReport.ColumnHeadersHeight * 1.4
            DataGridViewReport.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
        End If



        Return False
    End Function

    'Pour que tout simple...Merci Internet
    Private Sub DataGridViewReport_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridViewReport.CellPainting
        ' For every column header cell the background is painted in full but the text only in the
        ' lower half. The upper half stays free for merged group labels.
        If e.RowIndex = -1 AndAlso e.ColumnIndex > -1 Then
            e.PaintBackground(e.CellBounds, False)
            Dim r2 As Rectangle = e.CellBounds
            ' With a 56-high header the text goes in the bottom 28 units. Halves are converted
            ' back to Integer.
            r2.Y += e.CellBounds.Height / 2
            r2.Height = e.CellBounds.Height / 2
            e.PaintContent(r2)
            e.Handled = True
        End If
    End Sub

    'Pour que tout simple...Merci Internet
    Private Sub DataGridViewReport_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles DataGridViewReport.Paint
        ' After each grid repaint in "CLASS-IND" mode, draws one label across the top half of
        ' every result group's headers, as wide as all the group's columns together.
        Dim pstrLocal As String

        pstrLocal = locVariable
        Select Case pstrLocal
            Case "CLASS-IND"
                If DataGridViewReport.Columns.Contains("JEUX_Temps") = True Then
                    ' The group is detected by its first column only. LoadDataGridViewAlimCourse
                    ' always adds all six "JEUX" columns together, so the other five exist too.
                    FormatMerge("JEUX_Temps", CInt(DataGridViewReport.Columns("JEUX_Temps").Width + DataGridViewReport.Columns("JEUX_P5s").Width + DataGridViewReport.Columns("JEUX_P10s").Width + DataGridViewReport.Columns("JEUX_P30s").Width + DataGridViewReport.Columns("JEUX_TTemps").Width + DataGridViewReport.Columns("JEUX_Classement").Width), "JEUX", e)
                End If
                If DataGridViewReport.Columns.Contains("CYCLO_T_Temps") = True Then
                    FormatMerge("CYCLO_T_Temps", CInt(DataGridViewReport.Columns("CYCLO_T_Temps").Width + DataGridViewReport.Columns("CYCLO_T_Classement").Width), "CYCLO-CROSS", e)
                End If
                If DataGridViewReport.Columns.Contains("CYCLO_P_Classement") = True Then
                    FormatMerge("CYCLO_P_Classement", CInt(DataGridViewReport.Columns("CYCLO_P_Classement").Width), "CYCLO-CROSS", e)
                End If
                If DataGridViewReport.Columns.Contains("VITESSE_P_Classement") = True Then
                    FormatMerge("VITESSE_P_Classement", CInt(DataGridViewReport.Columns("VITESSE_P_Classement").Width), "VITESSE", e)
                End If
                If DataGridViewReport.Columns.Contains("VITESSE_T_Temps") = True Then
                    FormatMerge("VITESSE_T_Temps", CInt(DataGridViewReport.Columns("VITESSE_T_Temps").Width + DataGridViewReport.Columns("VITESSE_T_Classement").Width), "VITESSE", e)
                End If
                If DataGridViewReport.Columns.Contains("VITESSE_Temps") = True Then
                    FormatMerge("VITESSE_Temps", CInt(DataGridViewReport.Columns("VITESSE_Temps").Width + DataGridViewReport.Columns("VITESSE_Classement").Width), "VITESSE", e)
                End If
                If DataGridViewReport.Columns.Contains("ROUTE_Serie") = True Then
                    FormatMerge("ROUTE_Serie", CInt(DataGridViewReport.Columns("ROUTE_Serie").Width + DataGridViewReport.Columns("ROUTE_Classement").Width + DataGridViewReport.Columns("ROUTE_Point").Width), "ROUTE", e)
                End If
                If DataGridViewReport.Columns.Contains("POINTS_Serie") = True Then
                    FormatMerge("POINTS_Serie", CInt(DataGridViewReport.Columns("POINTS_Serie").Width + DataGridViewReport.Columns("POINTS_Classement").Width + DataGridViewReport.Columns("POINTS_Point").Width), "COURSE AUX POINTS", e)
                End If
                If DataGridViewReport.Columns.Contains("SCRATCH_Serie") = True Then
                    FormatMerge("SCRATCH_Serie", CInt(DataGridViewReport.Columns("SCRATCH_Serie").Width + DataGridViewReport.Columns("SCRATCH_Classement").Width + DataGridViewReport.Columns("SCRATCH_Point").Width), "SCRATCH", e)
                End If
                If DataGridViewReport.Columns.Contains("ELIMINATION_Serie") = True Then
                    FormatMerge("ELIMINATION_Serie", CInt(DataGridViewReport.Columns("ELIMINATION_Serie").Width + DataGridViewReport.Columns("ELIMINATION_Classement").Width + DataGridViewReport.Columns("ELIMINATION_Point").Width), "ELIMINATION", e)
                End If
        End Select
    End Sub
    Function FormatMerge(ByVal sNameColonne As String, ByVal iWidth As Integer, ByVal sLibelleMerge As String, ByVal e As System.Windows.Forms.PaintEventArgs) As String
        ' Starts from the on-screen header rectangle of the group's first column. The label then
        ' spans the given width, so the group's columns must sit next to each other on screen.
        Dim rc As Rectangle = Me.DataGridViewReport.GetCellDisplayRectangle(DataGridViewReport.Columns(sNameColonne).Index, -1, True)

        rc.X += 1
        rc.Y += 1
        ' Insets the band by 1 on each side and keeps the top half minus 2, e.g. 56 high gives 26,
        ' so the grid lines and the lower header text stay visible.
        rc.Width = iWidth - 2
        rc.Height = rc.Height / 2 - 2

        Using br As New SolidBrush(DataGridViewReport.ColumnHeadersDefaultCellStyle.BackColor)
            e.Graphics.FillRectangle(br, rc)
        End Using

        Using p As New Pen(SystemColors.InactiveBorder)
            ' A line along the bottom of the band separates the group label from the column titles
            ' below it.
            e.Graphics.DrawLine(p, rc.X, rc.Bottom, rc.Right, rc.Bottom)
        End Using

        Using sf As New StringFormat()
            Using br As New SolidBrush(DataGridViewReport.ColumnHeadersDefaultCellStyle.ForeColor)
                sf.Alignment = StringAlignment.Center
                sf.LineAlignment = StringAlignment.Center
                'Affichage du libelle
                e.Graphics.DrawString(sLibelleMerge, DataGridViewReport.ColumnHeadersDefaultCellStyle.Font, br, rc, sf)
            End Using
        End Using

        ' The Integer 0 is converted to the String return type. Paint does not use the result.
        Return (0)
    End Function

End Class
