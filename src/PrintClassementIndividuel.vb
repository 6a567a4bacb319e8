' Builds and prints an individual ranking sheet for one category. The constructor selects the
' event files for a course, and the Load handler reads the rider list and each event file into
' DataGridViewReport. It then opens a print preview. DataGridViewReportHeader holds one band
' column per event type, each as wide as that event's detail columns. BeginPrint turns the grid's
' column widths and row heights into a map of sheets, and PrintPage draws one sheet per call from
' that map. The main menu form stays disabled from construction until this form closes.
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports System.Xml

Public Class PrintClassementIndividuel
    ''' <summary>
    ''' Category key looked up from the constructor argument. It names the XML element under
    ''' COUREURS that every query in the Load handler reads, and it is shown in the title label.
    ''' </summary>
    Dim locVariable As String = ""
    ''' <summary>
    ''' Constructor argument as passed. It is matched against course menu item names and forms the
    ''' middle of the file name pattern "_" &amp; value &amp; "_" &amp; locVariable2.
    ''' </summary>
    Dim locVariable1 As String = ""
    ''' <summary>
    ''' Last underscore-separated segment of the name of the enabled sub-item being scanned; once
    ''' the constructor finishes it holds the value taken from the last enabled sub-item.
    ''' </summary>
    Dim locVariable2 As String = ""
    Dim locVariable3 As String
    Dim locVariable4 As String
    ''' <summary>
    ''' Maps each selected event file name, relative to the data directory, to its event type such
    ''' as JEUX or QCM. The Load handler walks it twice, once to add columns and once to fill them,
    ''' so both passes see the same entries in the same order.
    ''' </summary>
    Dim dictionarylocVariable As New Dictionary(Of String, String)
    ''' <summary>
    ''' Total width of the detail columns on the page being drawn. PrintPage recomputes it for each
    ''' page and uses it to center the grid horizontally.
    ''' </summary>
    Dim iLongueurWith As Integer
    ''' <summary>
    ''' Page map filled by BeginPrint and read by PrintPage. Keys run from 0 upward: page k covers
    ''' column group k Mod maxPagesWide and row band k \ maxPagesWide, so every column group of one
    ''' band of rows is printed before the next band starts.
    ''' </summary>
    Private pages As Dictionary(Of Integer, PrintClassementIndividuel.pageDetails)


    ''' <summary>
    ''' Describes what one printed sheet holds: a run of consecutive grid columns and a run of
    ''' consecutive rows, each given by a start index and a count.
    ''' </summary>
    Private Structure pageDetails
        Dim columns As Integer ' Number of columns to print in this page
        Dim rows As Integer    ' Number of rows to print in this page
        Dim startCol As Integer ' First column ordinal to print in this page
        Dim startRow As Integer    ' Ditto for the rows

    End Structure

    ''' <summary>
    ''' Number of column groups across one band of rows, and number of row bands. BeginPrint sets
    ''' both, and the key of a page is band * maxPagesWide + group.
    ''' </summary>
    Private maxPagesWide, maxPagesTall As Integer
    ''' <summary>
    ''' Designer constructor. It only builds the controls, so dictionarylocVariable stays empty and
    ''' the Load handler adds only the seven fixed columns.
    ''' </summary>
    Public Sub New()


        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub
    ''' <summary>
    ''' Takes the course identifier, resolves the category key and collects the event files of that
    ''' course before the form is shown. It disables the main menu form; FormClosing re-enables it.
    ''' </summary>
    Public Sub New(ByRef pVariable As String)

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        locVariable1 = pVariable
        ' Indexes FormMenuGENE.dictionaryCategories3 by the argument. The result becomes the
        ' element name in every XPath query and the title text.
        locVariable = FormMenuGENE.dictionaryCategories3(locVariable1)
        Dim DOSSARD As Object
        ' Finds the course menu entry whose name equals the argument once the
        ' "ToolStripMenuItem_Course_" prefix is removed. For example, an argument of "A" matches
        ' an item named ToolStripMenuItem_Course_A.
        For Each ToolStripMenuItemCourseList As ToolStripMenuItem In FormMenuGENE.ToolStripMenuItem_Course.DropDownItems.OfType(Of ToolStripMenuItem)()
            If pVariable = ToolStripMenuItemCourseList.Name.Replace("ToolStripMenuItem_Course_", "") Then

                For Each tsmtype As ToolStripMenuItem In ToolStripMenuItemCourseList.DropDownItems.OfType(Of ToolStripMenuItem)()
                    ' Only enabled sub-items contribute event files; disabled ones are skipped
                    ' along with every file they would have matched.
                    If tsmtype.Enabled = True Then
                        ' Splits the sub-item name on underscores and keeps the last segment. For
                        ' example, a name ending in "_2" yields "2".
                        DOSSARD = tsmtype.Name.Split("_"c)
                        locVariable2 = DOSSARD(DOSSARD.Length - 1)
                        For Each pair As KeyValuePair(Of String, String) In FormMenuGENE.dictionaryNomFicCourse
                            ' This is a substring test on the file name key. With argument "A" and
                            ' segment "2" the pattern is "_A_2", which a key containing "_A_21"
                            ' also satisfies. Dictionary.Add throws ArgumentException when the
                            ' same key is added twice, which happens if two enabled sub-items
                            ' select the same file.
                            If pair.Key.Contains("_" & locVariable1 & "_" & locVariable2) Then
                                dictionarylocVariable.Add(pair.Key, pair.Value)
                            End If
                        Next
                    End If
                Next

            End If
        Next

        ' Title shown on screen. PrintPage also draws it at the top of every printed page, in a
        ' box as tall as this label.
        LabelEtat.Text = "Classement Individuel : " & locVariable
        ' Keeps the main menu disabled while this form exists; FormClosing undoes this on any
        ' close.
        FormMenuGENE.Enabled = False
        Me.Visible = False

    End Sub
    ''' <summary>
    ''' Has no body; the form's Load work is done by DataGridViewReport_Load, which handles the same
    ''' event.
    ''' </summary>
    Private Sub PrintClassementIndividuel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load


    End Sub
    ''' <summary>
    ''' Restores the main menu form that the constructor disabled and brings it to the front. This
    ''' runs for any close, including the one queued at the end of the Load handler.
    ''' </summary>
    Private Sub PrintClassementIndividuel_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        FormMenuGENE.Enabled = True
        FormMenuGENE.Activate()

    End Sub
    ''' <summary>
    ''' Handles the form's Load event despite its name. It builds the grid columns, fills rows from
    ''' the rider list and each event file, sizes the columns and builds the band grid, then shows a
    ''' modal print preview and queues the close. Column names built here are the lookup keys for
    ''' the fill loop and the width blocks, so all three must use the same names.
    ''' </summary>
    Private Sub DataGridViewReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Cursor.Current = Cursors.WaitCursor

        Dim NbData As Integer = 0
        Dim CategeForm As String = ""

        DataGridViewReportHeader.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        ' The band row is 20 pixels high. BeginPrint subtracts this height from the usable sheet
        ' height, and PrintPage uses it to place the detail header row just below the band row.
        DataGridViewReportHeader.ColumnHeadersHeight = 20
        DataGridViewReportHeader.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 14, FontStyle.Bold, GraphicsUnit.Pixel)

        ' Row height used on screen and by BeginPrint when it counts how many rows fit on one
        ' sheet.
        DataGridViewReport.RowTemplate.Height = 25

        DataGridViewReport.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        ' Detail headers are 40 pixels high. BeginPrint counts this height at the top of every
        ' band of rows, and PrintPage uses it for header cells and for the offset that puts them
        ' under the band row.
        DataGridViewReport.ColumnHeadersHeight = 40
        DataGridViewReport.ReadOnly = False
        DataGridViewReport.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DataGridViewReport.AllowUserToResizeColumns = False
        DataGridViewReport.AllowUserToResizeRows = False
        DataGridViewReport.AllowUserToAddRows = False
        ' These cell-style fonts affect only the on-screen grid. PrintPage draws every header and
        ' cell with DataGridViewReport.Font instead.
        DataGridViewReport.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 14, FontStyle.Bold, GraphicsUnit.Pixel)
        DataGridViewReport.RowsDefaultCellStyle.Font = New Font("Arial", 12, FontStyle.Regular, GraphicsUnit.Pixel)

        ' The first seven columns are fixed and always present. Rows.Add fills exactly these
        ' seven, in this order, and their widths make up the "Libelle" band column.
        DataGridViewReport.ColumnCount = 7

        DataGridViewReport.Columns(0).Name = "Classement"
        DataGridViewReport.Columns(0).HeaderText = "CLASSEMENT GENERAL"
        DataGridViewReport.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewReport.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        DataGridViewReport.Columns(0).ReadOnly = True
        DataGridViewReport.Columns(1).Name = "Dossard"
        DataGridViewReport.Columns(1).HeaderText = "DOSS"
        DataGridViewReport.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewReport.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        DataGridViewReport.Columns(1).ReadOnly = True
        DataGridViewReport.Columns(2).Name = "Coureur"
        DataGridViewReport.Columns(2).HeaderText = "COUREUR"
        DataGridViewReport.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' Coureur and Licence are the only columns that size to their content. The others get
        ' fixed widths after filling, and these two automatic widths flow into the "Libelle" band
        ' width and the page split.
        DataGridViewReport.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewReport.Columns(2).ReadOnly = True
        DataGridViewReport.Columns(3).Name = "Licence"
        DataGridViewReport.Columns(3).HeaderText = "LICENCE"
        DataGridViewReport.Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewReport.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewReport.Columns(3).ReadOnly = True
        DataGridViewReport.Columns(4).Name = "Club"
        DataGridViewReport.Columns(4).HeaderText = "CLUB"
        DataGridViewReport.Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewReport.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        DataGridViewReport.Columns(4).ReadOnly = True
        DataGridViewReport.Columns(5).Name = "Categorie"
        DataGridViewReport.Columns(5).HeaderText = "CATEG"
        DataGridViewReport.Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewReport.Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        DataGridViewReport.Columns(5).ReadOnly = True
        DataGridViewReport.Columns(6).Name = "Point"
        DataGridViewReport.Columns(6).HeaderText = "CUMUL POINT"
        DataGridViewReport.Columns(6).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewReport.Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        DataGridViewReport.Columns(6).ReadOnly = True


        ' Appends each event's detail columns after the fixed seven, in the order the dictionary
        ' enumerates its entries. Each name is the event type plus a suffix, such as "JEUX_Temps",
        ' which is how the fill loop and the width blocks find it. New columns are addressed by
        ' counting back from the new ColumnCount. For example, 7 columns plus 6 for JEUX put
        ' JEUX_Temps at index 7 and JEUX_Classement at 12.
        For Each pair As KeyValuePair(Of String, String) In dictionarylocVariable
            CategeForm = pair.Value
            Select Case CategeForm
                Case "JEUX"

                    ' Six columns: time, three columns headed 5s, 10s and 30s, total time and
                    ' place.
                    DataGridViewReport.ColumnCount = DataGridViewReport.ColumnCount + 6
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 6).Name = CategeForm & "_Temps"
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 6).HeaderText = "TEMPS (00:00,000)"
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 6).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 6).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 6).ReadOnly = True
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 5).Name = CategeForm & "_P5s"
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 5).HeaderText = "5s"
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 5).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 5).ReadOnly = True
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 4).Name = CategeForm & "_P10s"
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 4).HeaderText = "10s"
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 4).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 4).ReadOnly = True
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 3).Name = CategeForm & "_P30s"
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 3).HeaderText = "30s"
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 3).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 3).ReadOnly = True
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 2).Name = CategeForm & "_TTemps"
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 2).HeaderText = "TOTAL (00:00,000)"
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 2).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 2).ReadOnly = True
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).Name = CategeForm & "_Classement"
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).HeaderText = "PLACE"
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).ReadOnly = True
                ' Two columns: error count and points.
                Case "QCM"

                    DataGridViewReport.ColumnCount = DataGridViewReport.ColumnCount + 2
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 2).Name = CategeForm & "_Erreur"
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 2).HeaderText = "ERREUR(S)"
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 2).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 2).ReadOnly = True
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).Name = CategeForm & "_Point"
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).HeaderText = "POINTS"
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).ReadOnly = True
                ' Eight columns: time, four 15-second columns and one 60-second column, then total
                ' time and place.
                Case "MECA"

                    DataGridViewReport.ColumnCount = DataGridViewReport.ColumnCount + 8
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 8).Name = CategeForm & "_Temps"
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 8).HeaderText = "TEMPS (00:00,000)"
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 8).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 8).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 8).ReadOnly = True
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 7).Name = CategeForm & "_P15sBMP"
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 7).HeaderText = "BMP 15s"
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 7).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 7).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 7).ReadOnly = True
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 6).Name = CategeForm & "_P15sBMS"
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 6).HeaderText = "BMS 15s"
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 6).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 6).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 6).ReadOnly = True
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 5).Name = CategeForm & "_P15sRNS"
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 5).HeaderText = "RNS 15s"
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 5).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 5).ReadOnly = True
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 4).Name = CategeForm & "_P15sRMMS"
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 4).HeaderText = "RMMS 15s"
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 4).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 4).ReadOnly = True
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 3).Name = CategeForm & "_P60sRNM"
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 3).HeaderText = "RNM 60s"
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 3).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 3).ReadOnly = True
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 2).Name = CategeForm & "_TTemps"
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 2).HeaderText = "TOTAL (00:00,000)"
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 2).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 2).ReadOnly = True
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).Name = CategeForm & "_Classement"
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).HeaderText = "PLACE"
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).ReadOnly = True
                ' Two columns: time and place.
                Case "CYCLO_T"

                    DataGridViewReport.ColumnCount = DataGridViewReport.ColumnCount + 2
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 2).Name = CategeForm & "_Temps"
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 2).HeaderText = "TEMPS (00:00,000)"
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 2).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 2).ReadOnly = True
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).Name = CategeForm & "_Classement"
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).HeaderText = "PLACE"
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).ReadOnly = True
                ' A single place column serves both of these types.
                Case "CYCLO_P", "VITESSE_P"

                    DataGridViewReport.ColumnCount = DataGridViewReport.ColumnCount + 1
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).Name = CategeForm & "_Classement"
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).HeaderText = "PLACE"
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).ReadOnly = True
                ' Time, with the shorter "0,000" header format, and place.
                Case "VITESSE_T", "VITESSE"

                    DataGridViewReport.ColumnCount = DataGridViewReport.ColumnCount + 2
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 2).Name = CategeForm & "_Temps"
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 2).HeaderText = "TEMPS (0,000)"
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 2).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 2).ReadOnly = True
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).Name = CategeForm & "_Classement"
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).HeaderText = "PLACE"
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).ReadOnly = True
                ' Three columns, shared by these four types: series, place and points.
                Case "ROUTE", "POINTS", "SCRATCH", "ELIMINATION"

                    DataGridViewReport.ColumnCount = DataGridViewReport.ColumnCount + 3
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 3).Name = CategeForm & "_Serie"
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 3).HeaderText = "SERIE"
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 3).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 3).ReadOnly = True
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 2).Name = CategeForm & "_Classement"
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 2).HeaderText = "PLACE"
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 2).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 2).ReadOnly = True
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).Name = CategeForm & "_Point"
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).HeaderText = "POINTS"
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                    DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).ReadOnly = True
                ' Any other event type adds no columns. The fill loop also skips it, so its file
                ' is loaded and queried but contributes nothing.
                Case Else


            End Select
        Next

        ' Sizes every column to its content once all columns exist. The fixed widths set after
        ' filling then override this for every column except Coureur and Licence.
        DataGridViewReport.AutoResizeColumns()

        Dim objectXMLDOC_COUREUR As New XmlDocument
        ' LstCoureurs.xml in the data directory is the source of the rows: one row for each
        ' Coureur element under this category.
        objectXMLDOC_COUREUR.Load(FormMenuGENE.sGlobalDirectoryPathDATA & "\LstCoureurs.xml")

        Dim objectXMLNODE_COUREUR As XmlNode
        Dim objectXMLDOC_CLASSEMENT As New XmlDocument
        Dim objectXMLNODE_CLASSEMENT As XmlNode

        ' Each Coureur element must carry Classement, Dossard, Nom, Prenom, Licence, Club,
        ' Categorie and Point attributes. ItemOf returns Nothing for a missing attribute, and
        ' reading .Value then throws.
        For Each objectXMLNODE_COUREUR In objectXMLDOC_COUREUR.SelectNodes("//COUREURS/" & locVariable & "/Coureur")

            ' An empty general rank is stored as the Integer 999 and a present one through CInt,
            ' so the column holds only numbers. The ascending sort later is therefore numeric and
            ' puts unranked riders last: ranks 2, 10 and empty sort as 2, 10, 999 rather than in
            ' text order.
            If String.IsNullOrEmpty(objectXMLNODE_COUREUR.Attributes.ItemOf("Classement").Value) = True Then
                ' The rider label is Nom, a space, then Prenom with only its first letter
                ' upper-cased; a Prenom of "aBC" becomes "Abc". Only the seven fixed cells get
                ' values here, and the event cells stay empty until the next loop.
                DataGridViewReport.Rows.Add(999, _
                objectXMLNODE_COUREUR.Attributes.ItemOf("Dossard").Value, _
                objectXMLNODE_COUREUR.Attributes.ItemOf("Nom").Value & " " & Microsoft.VisualBasic.Left(objectXMLNODE_COUREUR.Attributes.ItemOf("Prenom").Value, 1).ToUpper & Microsoft.VisualBasic.Mid(objectXMLNODE_COUREUR.Attributes.ItemOf("Prenom").Value, 2).ToLower, _
            FormatLicence(objectXMLNODE_COUREUR.Attributes.ItemOf("Licence").Value), _
                objectXMLNODE_COUREUR.Attributes.ItemOf("Club").Value, _
                objectXMLNODE_COUREUR.Attributes.ItemOf("Categorie").Value, _
                                objectXMLNODE_COUREUR.Attributes.ItemOf("Point").Value)
            Else
                ' A Classement that is not numeric makes CInt throw, which stops the Load handler
                ' before the preview opens.
                DataGridViewReport.Rows.Add(CInt(objectXMLNODE_COUREUR.Attributes.ItemOf("Classement").Value), _
                objectXMLNODE_COUREUR.Attributes.ItemOf("Dossard").Value, _
                objectXMLNODE_COUREUR.Attributes.ItemOf("Nom").Value & " " & Microsoft.VisualBasic.Left(objectXMLNODE_COUREUR.Attributes.ItemOf("Prenom").Value, 1).ToUpper & Microsoft.VisualBasic.Mid(objectXMLNODE_COUREUR.Attributes.ItemOf("Prenom").Value, 2).ToLower, _
                FormatLicence(objectXMLNODE_COUREUR.Attributes.ItemOf("Licence").Value), _
                objectXMLNODE_COUREUR.Attributes.ItemOf("Club").Value, _
                objectXMLNODE_COUREUR.Attributes.ItemOf("Categorie").Value, _
                objectXMLNODE_COUREUR.Attributes.ItemOf("Point").Value)
            End If
        Next

        ' Second pass over the same dictionary. For each event file, every grid row looks up its
        ' rider by bib number and copies that event's attributes into the columns created for that
        ' event type.
        For Each pair As KeyValuePair(Of String, String) In dictionarylocVariable

            ' Load replaces the previous file's contents, so a single XmlDocument serves every
            ' event file in turn.
            objectXMLDOC_CLASSEMENT.Load(FormMenuGENE.sGlobalDirectoryPathDATA & "\" & pair.Key)
            ' Rows are iterated as Object, so Cells and value are resolved at run time through
            ' late binding.
            For Each rowobjet As Object In DataGridViewReport.Rows
                ' The bib number is placed between single quotes in the XPath; Dossard 12 gives
                ' [@Dossard='12']. Each event file must contain a Coureur with that bib under the
                ' same category element. Otherwise SelectSingleNode returns Nothing and the first
                ' attribute read below throws.
                objectXMLNODE_CLASSEMENT = objectXMLDOC_CLASSEMENT.SelectSingleNode("/COUREURS/" & locVariable & "/Coureur[@Dossard='" & rowobjet.Cells("Dossard").value & "']")
                CategeForm = pair.Value
                Select Case CategeForm
                    Case "JEUX"

                        rowobjet.Cells(CategeForm & "_Temps").value = objectXMLNODE_CLASSEMENT.Attributes.ItemOf("Temps").Value
                        rowobjet.Cells(CategeForm & "_P5s").value = objectXMLNODE_CLASSEMENT.Attributes.ItemOf("P5s").Value
                        rowobjet.Cells(CategeForm & "_P10s").value = objectXMLNODE_CLASSEMENT.Attributes.ItemOf("P10s").Value
                        rowobjet.Cells(CategeForm & "_P30s").value = objectXMLNODE_CLASSEMENT.Attributes.ItemOf("P30s").Value
                        rowobjet.Cells(CategeForm & "_TTemps").value = objectXMLNODE_CLASSEMENT.Attributes.ItemOf("TTemps").Value
                        ' An empty place becomes 999, the same convention used for the general
                        ' rank.
                        If String.IsNullOrEmpty(objectXMLNODE_CLASSEMENT.Attributes.ItemOf("Classement").Value) = True Then
                            rowobjet.Cells(CategeForm & "_Classement").value = 999
                        Else
                            rowobjet.Cells(CategeForm & "_Classement").value = CInt(objectXMLNODE_CLASSEMENT.Attributes.ItemOf("Classement").Value)
                        End If
                    ' QCM keeps the error count as text and the points as an Integer, with 999
                    ' when the points are empty.
                    Case "QCM"

                        rowobjet.Cells(CategeForm & "_Erreur").value = objectXMLNODE_CLASSEMENT.Attributes.ItemOf("Erreur").Value
                        If String.IsNullOrEmpty(objectXMLNODE_CLASSEMENT.Attributes.ItemOf("Point").Value) = True Then
                            rowobjet.Cells(CategeForm & "_Point").value = 999
                        Else
                            rowobjet.Cells(CategeForm & "_Point").value = CInt(objectXMLNODE_CLASSEMENT.Attributes.ItemOf("Point").Value)
                        End If
                    Case "MECA"

                        rowobjet.Cells(CategeForm & "_Temps").value = objectXMLNODE_CLASSEMENT.Attributes.ItemOf("Temps").Value
                        rowobjet.Cells(CategeForm & "_P15sBMP").value = objectXMLNODE_CLASSEMENT.Attributes.ItemOf("P15sBMP").Value
                        rowobjet.Cells(CategeForm & "_P15sBMS").value = objectXMLNODE_CLASSEMENT.Attributes.ItemOf("P15sBMS").Value
                        rowobjet.Cells(CategeForm & "_P15sRNS").value = objectXMLNODE_CLASSEMENT.Attributes.ItemOf("P15sRNS").Value
                        rowobjet.Cells(CategeForm & "_P15sRMMS").value = objectXMLNODE_CLASSEMENT.Attributes.ItemOf("P15sRMMS").Value
                        rowobjet.Cells(CategeForm & "_P60sRNM").value = objectXMLNODE_CLASSEMENT.Attributes.ItemOf("P60sRNM").Value
                        rowobjet.Cells(CategeForm & "_TTemps").value = objectXMLNODE_CLASSEMENT.Attributes.ItemOf("TTemps").Value
                        If String.IsNullOrEmpty(objectXMLNODE_CLASSEMENT.Attributes.ItemOf("Classement").Value) = True Then
                            rowobjet.Cells(CategeForm & "_Classement").value = 999
                        Else
                            rowobjet.Cells(CategeForm & "_Classement").value = CInt(objectXMLNODE_CLASSEMENT.Attributes.ItemOf("Classement").Value)
                        End If
                    Case "CYCLO_T"

                        rowobjet.Cells(CategeForm & "_Temps").value = objectXMLNODE_CLASSEMENT.Attributes.ItemOf("Temps").Value
                        If String.IsNullOrEmpty(objectXMLNODE_CLASSEMENT.Attributes.ItemOf("Classement").Value) = True Then
                            rowobjet.Cells(CategeForm & "_Classement").value = 999
                        Else
                            rowobjet.Cells(CategeForm & "_Classement").value = CInt(objectXMLNODE_CLASSEMENT.Attributes.ItemOf("Classement").Value)
                        End If
                    Case "CYCLO_P", "VITESSE_P"

                        If String.IsNullOrEmpty(objectXMLNODE_CLASSEMENT.Attributes.ItemOf("Classement").Value) = True Then
                            rowobjet.Cells(CategeForm & "_Classement").value = 999
                        Else
                            rowobjet.Cells(CategeForm & "_Classement").value = CInt(objectXMLNODE_CLASSEMENT.Attributes.ItemOf("Classement").Value)
                        End If
                    Case "VITESSE_T", "VITESSE"

                        rowobjet.Cells(CategeForm & "_Temps").value = objectXMLNODE_CLASSEMENT.Attributes.ItemOf("Temps").Value

                        If String.IsNullOrEmpty(objectXMLNODE_CLASSEMENT.Attributes.ItemOf("Classement").Value) = True Then
                            rowobjet.Cells(CategeForm & "_Classement").value = 999
                        Else
                            rowobjet.Cells(CategeForm & "_Classement").value = CInt(objectXMLNODE_CLASSEMENT.Attributes.ItemOf("Classement").Value)
                        End If
                    Case "ROUTE", "POINTS", "SCRATCH", "ELIMINATION"

                        rowobjet.Cells(CategeForm & "_Serie").value = objectXMLNODE_CLASSEMENT.Attributes.ItemOf("Serie").Value
                        ' For these four types an empty place is left blank, while empty points
                        ' become 999. This differs from the other types, where an empty place
                        ' becomes 999.
                        If String.IsNullOrEmpty(objectXMLNODE_CLASSEMENT.Attributes.ItemOf("Classement").Value) = True Then
                            rowobjet.Cells(CategeForm & "_Classement").value = ""
                        Else
                            rowobjet.Cells(CategeForm & "_Classement").value = CInt(objectXMLNODE_CLASSEMENT.Attributes.ItemOf("Classement").Value)
                        End If
                        If String.IsNullOrEmpty(objectXMLNODE_CLASSEMENT.Attributes.ItemOf("Point").Value) = True Then
                            rowobjet.Cells(CategeForm & "_Point").value = 999
                        Else
                            rowobjet.Cells(CategeForm & "_Point").value = CInt(objectXMLNODE_CLASSEMENT.Attributes.ItemOf("Point").Value)
                        End If
                    Case Else
                End Select
            Next

        Next

        ' Turns off header-click sorting on every column, so the order set just below is the one
        ' the grid and the printout keep.
        For Each cell As Object In DataGridViewReport.Columns
            cell.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        ' Sorts the rows by general rank, ascending. Because those cells hold Integers the order
        ' is numeric, and riders stored as 999 come last. PrintPage reads rows by index, so this
        ' sort also sets the printed order.
        DataGridViewReport.Sort(DataGridViewReport.Columns("Classement"), System.ComponentModel.ListSortDirection.Ascending)

        ' Fixed widths for five of the seven fixed columns. These values, together with the
        ' automatic Coureur and Licence widths, set the "Libelle" band width and the column split
        ' in BeginPrint.
        DataGridViewReport.Columns("Classement").Width = 85
        DataGridViewReport.Columns("Dossard").Width = 40
        DataGridViewReport.Columns("Club").Width = 80
        DataGridViewReport.Columns("Categorie").Width = 50
        DataGridViewReport.Columns("Point").Width = 50

        ' The band grid's first column, "Libelle", spans the seven fixed columns: 85 + 40 + 80 +
        ' 50 + 50 = 305, plus the Coureur and Licence widths. One band column per event type
        ' present follows it.
        DataGridViewReportHeader.ColumnCount = 1
        DataGridViewReportHeader.Columns(0).Name = "Libelle"
        DataGridViewReportHeader.Columns("Libelle").HeaderText = ""
        ' Bands are appended below in a fixed order (JEUX, QCM, MECA, cyclo-cross, speed, ROUTE,
        ' POINTS, SCRATCH, ELIMINATION), whatever order the detail columns were added in. A band
        ' therefore sits over its own columns only when the dictionary yields events in that same
        ' order.
        DataGridViewReportHeader.Columns("Libelle").Width = DataGridViewReport.Columns("Classement").Width + DataGridViewReport.Columns("Dossard").Width + DataGridViewReport.Columns("Coureur").Width + DataGridViewReport.Columns("Licence").Width + DataGridViewReport.Columns("Club").Width + DataGridViewReport.Columns("Categorie").Width + DataGridViewReport.Columns("Point").Width
        ' An event type's first detail column gets its width and opens a new band column of the
        ' same width. Each later column of that event widens the last band column by its own
        ' width, so the band becomes as wide as the whole group; for JEUX, 70 + 35 + 35 + 35 + 70
        ' + 50 = 295. This relies on the band just added being the last column.
        If DataGridViewReport.Columns.Contains("JEUX_Temps") = True Then
            DataGridViewReport.Columns("JEUX_Temps").Width = 70
            DataGridViewReportHeader.ColumnCount += 1
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).Name = "JEUX"
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).HeaderText = "JEUX"
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).Width = DataGridViewReport.Columns("JEUX_Temps").Width
        End If
        If DataGridViewReport.Columns.Contains("JEUX_P5s") = True Then
            DataGridViewReport.Columns("JEUX_P5s").Width = 35
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).Width += DataGridViewReport.Columns("JEUX_P5s").Width
        End If
        If DataGridViewReport.Columns.Contains("JEUX_P10s") = True Then
            DataGridViewReport.Columns("JEUX_P10s").Width = 35
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).Width += DataGridViewReport.Columns("JEUX_P10s").Width
        End If
        If DataGridViewReport.Columns.Contains("JEUX_P30s") = True Then
            DataGridViewReport.Columns("JEUX_P30s").Width = 35
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).Width += DataGridViewReport.Columns("JEUX_P30s").Width
        End If
        If DataGridViewReport.Columns.Contains("JEUX_TTemps") = True Then
            DataGridViewReport.Columns("JEUX_TTemps").Width = 70
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).Width += DataGridViewReport.Columns("JEUX_TTemps").Width
        End If
        If DataGridViewReport.Columns.Contains("JEUX_Classement") = True Then
            DataGridViewReport.Columns("JEUX_Classement").Width = 50
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).Width += DataGridViewReport.Columns("JEUX_Classement").Width
        End If
        ' QCM band: 80 + 80 = 160.
        If DataGridViewReport.Columns.Contains("QCM_Erreur") = True Then
            DataGridViewReport.Columns("QCM_Erreur").Width = 80
            DataGridViewReportHeader.ColumnCount += 1
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).Name = "QCM"
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).HeaderText = "QCM"
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).Width = DataGridViewReport.Columns("QCM_Erreur").Width
        End If
        If DataGridViewReport.Columns.Contains("QCM_Point") = True Then
            DataGridViewReport.Columns("QCM_Point").Width = 80
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).Width += DataGridViewReport.Columns("QCM_Point").Width
        End If

        ' MECANIQUE band: 70 + five columns of 40 + 70 + 50 = 390.
        If DataGridViewReport.Columns.Contains("MECA_Temps") = True Then
            DataGridViewReport.Columns("MECA_Temps").Width = 70
            DataGridViewReportHeader.ColumnCount += 1
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).Name = "MECA"
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).HeaderText = "MECANIQUE"
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).Width = DataGridViewReport.Columns("MECA_Temps").Width
        End If
        If DataGridViewReport.Columns.Contains("MECA_P15sBMP") = True Then
            DataGridViewReport.Columns("MECA_P15sBMP").Width = 40
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).Width += DataGridViewReport.Columns("MECA_P15sBMP").Width
        End If
        If DataGridViewReport.Columns.Contains("MECA_P15sBMS") = True Then
            DataGridViewReport.Columns("MECA_P15sBMS").Width = 40
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).Width += DataGridViewReport.Columns("MECA_P15sBMS").Width
        End If
        If DataGridViewReport.Columns.Contains("MECA_P15sRNS") = True Then
            DataGridViewReport.Columns("MECA_P15sRNS").Width = 40
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).Width += DataGridViewReport.Columns("MECA_P15sRNS").Width
        End If
        If DataGridViewReport.Columns.Contains("MECA_P15sRMMS") = True Then
            DataGridViewReport.Columns("MECA_P15sRMMS").Width = 40
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).Width += DataGridViewReport.Columns("MECA_P15sRMMS").Width
        End If
        If DataGridViewReport.Columns.Contains("MECA_P60sRNM") = True Then
            DataGridViewReport.Columns("MECA_P60sRNM").Width = 40
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).Width += DataGridViewReport.Columns("MECA_P60sRNM").Width
        End If
        If DataGridViewReport.Columns.Contains("MECA_TTemps") = True Then
            DataGridViewReport.Columns("MECA_TTemps").Width = 70
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).Width += DataGridViewReport.Columns("MECA_TTemps").Width
        End If
        If DataGridViewReport.Columns.Contains("MECA_Classement") = True Then
            DataGridViewReport.Columns("MECA_Classement").Width = 50
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).Width += DataGridViewReport.Columns("MECA_Classement").Width
        End If

        ' CYCLO_T and CYCLO_P each produce a band named CYCLO and titled CYCLO-CROSS; the CYCLO_T
        ' band is 70 + 50 = 120 wide, the CYCLO_P band 100.
        If DataGridViewReport.Columns.Contains("CYCLO_T_Temps") = True Then
            DataGridViewReport.Columns("CYCLO_T_Temps").Width = 70
            DataGridViewReportHeader.ColumnCount += 1
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).Name = "CYCLO"
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).HeaderText = "CYCLO-CROSS"
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).Width = DataGridViewReport.Columns("CYCLO_T_Temps").Width
        End If
        If DataGridViewReport.Columns.Contains("CYCLO_T_Classement") = True Then
            DataGridViewReport.Columns("CYCLO_T_Classement").Width = 50
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).Width += DataGridViewReport.Columns("CYCLO_T_Classement").Width
        End If

        If DataGridViewReport.Columns.Contains("CYCLO_P_Classement") = True Then
            DataGridViewReport.Columns("CYCLO_P_Classement").Width = 100
            DataGridViewReportHeader.ColumnCount += 1
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).Name = "CYCLO"
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).HeaderText = "CYCLO-CROSS"
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).Width = DataGridViewReport.Columns("CYCLO_P_Classement").Width
        End If

        ' VITESSE_P, VITESSE_T and VITESSE each open a band named VITESSE, titled SPRINT for the
        ' first and VITESSE for the other two.
        If DataGridViewReport.Columns.Contains("VITESSE_P_Classement") = True Then
            DataGridViewReport.Columns("VITESSE_P_Classement").Width = 50
            DataGridViewReportHeader.ColumnCount += 1
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).Name = "VITESSE"
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).HeaderText = "SPRINT"
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).Width = DataGridViewReport.Columns("VITESSE_P_Classement").Width
        End If

        If DataGridViewReport.Columns.Contains("VITESSE_T_Temps") = True Then
            DataGridViewReport.Columns("VITESSE_T_Temps").Width = 60
            DataGridViewReportHeader.ColumnCount += 1
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).Name = "VITESSE"
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).HeaderText = "VITESSE"
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).Width = DataGridViewReport.Columns("VITESSE_T_Temps").Width
        End If
        If DataGridViewReport.Columns.Contains("VITESSE_T_Classement") = True Then
            DataGridViewReport.Columns("VITESSE_T_Classement").Width = 50
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).Width += DataGridViewReport.Columns("VITESSE_T_Classement").Width
        End If

        If DataGridViewReport.Columns.Contains("VITESSE_Temps") = True Then
            DataGridViewReport.Columns("VITESSE_Temps").Width = 60
            DataGridViewReportHeader.ColumnCount += 1
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).Name = "VITESSE"
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).HeaderText = "VITESSE"
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).Width = DataGridViewReport.Columns("VITESSE_Temps").Width
        End If
        If DataGridViewReport.Columns.Contains("VITESSE_Classement") = True Then
            DataGridViewReport.Columns("VITESSE_Classement").Width = 50
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).Width += DataGridViewReport.Columns("VITESSE_Classement").Width
        End If

        ' Each of the four series-based types gets a band of 50 + 50 + 50 = 150.
        If DataGridViewReport.Columns.Contains("ROUTE_Serie") = True Then
            DataGridViewReport.Columns("ROUTE_Serie").Width = 50
            DataGridViewReportHeader.ColumnCount += 1
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).Name = "ROUTE"
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).HeaderText = "ROUTE"
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).Width = DataGridViewReport.Columns("ROUTE_Serie").Width
        End If
        If DataGridViewReport.Columns.Contains("ROUTE_Classement") = True Then
            DataGridViewReport.Columns("ROUTE_Classement").Width = 50
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).Width += DataGridViewReport.Columns("ROUTE_Classement").Width
        End If
        If DataGridViewReport.Columns.Contains("ROUTE_Point") = True Then
            DataGridViewReport.Columns("ROUTE_Point").Width = 50
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).Width += DataGridViewReport.Columns("ROUTE_Point").Width
        End If

        If DataGridViewReport.Columns.Contains("POINTS_Serie") = True Then
            DataGridViewReport.Columns("POINTS_Serie").Width = 50
            DataGridViewReportHeader.ColumnCount += 1
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).Name = "POINTS"
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).HeaderText = "COURSE AUX POINTS"
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).Width = DataGridViewReport.Columns("POINTS_Serie").Width
        End If
        If DataGridViewReport.Columns.Contains("POINTS_Classement") = True Then
            DataGridViewReport.Columns("POINTS_Classement").Width = 50
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).Width += DataGridViewReport.Columns("POINTS_Classement").Width
        End If
        If DataGridViewReport.Columns.Contains("POINTS_Point") = True Then
            DataGridViewReport.Columns("POINTS_Point").Width = 50
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).Width += DataGridViewReport.Columns("POINTS_Point").Width
        End If

        If DataGridViewReport.Columns.Contains("SCRATCH_Serie") = True Then
            DataGridViewReport.Columns("SCRATCH_Serie").Width = 50
            DataGridViewReportHeader.ColumnCount += 1
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).Name = "SCRATCH"
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).HeaderText = "SCRATCH"
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).Width = DataGridViewReport.Columns("SCRATCH_Serie").Width
        End If
        If DataGridViewReport.Columns.Contains("SCRATCH_Classement") = True Then
            DataGridViewReport.Columns("SCRATCH_Classement").Width = 50
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).Width += DataGridViewReport.Columns("SCRATCH_Classement").Width
        End If
        If DataGridViewReport.Columns.Contains("SCRATCH_Point") = True Then
            DataGridViewReport.Columns("SCRATCH_Point").Width = 50
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).Width += DataGridViewReport.Columns("SCRATCH_Point").Width
        End If

        If DataGridViewReport.Columns.Contains("ELIMINATION_Serie") = True Then
            DataGridViewReport.Columns("ELIMINATION_Serie").Width = 50
            DataGridViewReportHeader.ColumnCount += 1
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).Name = "ELIMINATION"
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).HeaderText = "ELIMINATION"
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).Width = DataGridViewReport.Columns("ELIMINATION_Serie").Width
        End If
        If DataGridViewReport.Columns.Contains("ELIMINATION_Classement") = True Then
            DataGridViewReport.Columns("ELIMINATION_Classement").Width = 50
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).Width += DataGridViewReport.Columns("ELIMINATION_Classement").Width
        End If
        If DataGridViewReport.Columns.Contains("ELIMINATION_Point") = True Then
            DataGridViewReport.Columns("ELIMINATION_Point").Width = 50
            DataGridViewReportHeader.Columns(DataGridViewReportHeader.ColumnCount - 1).Width += DataGridViewReport.Columns("ELIMINATION_Point").Width
        End If

        ' Rows whose category text contains "-F" get a pink background. PrintPage tests for this
        ' exact color to fill printed cells, so both places must change together. Rows whose
        ' category cell holds no value are left unchanged.
        For i As Integer = 0 To DataGridViewReport.Rows.Count - 1
            If DataGridViewReport.Rows(i).Cells("Categorie").Value Is Nothing Then
            Else
                If DataGridViewReport.Rows(i).Cells("Categorie").Value.Contains("-F") = True Then
                    DataGridViewReport.Rows(i).DefaultCellStyle.BackColor = Color.Pink
                Else

                End If
            End If
        Next

        ' Restores the normal cursor before the modal preview opens.
        Cursor.Current = Cursors.Default

        ' The preview renders PrintDocument1, which raises BeginPrint and then PrintPage once per
        ' page. ShowDialog blocks until the user closes the preview.
        Dim PrintPreviewDialog1 As New PrintPreviewDialog
        PrintPreviewDialog1.Document = PrintDocument1
        PrintPreviewDialog1.WindowState = FormWindowState.Normal
        PrintPreviewDialog1.StartPosition = FormStartPosition.CenterScreen
        PrintPreviewDialog1.ClientSize = New Size(800, 600)
        ' Zoom 1 shows the pages at full size.
        PrintPreviewDialog1.PrintPreviewControl.Zoom = 1
        PrintPreviewDialog1.ShowDialog()
        PrintPreviewDialog1.Dispose()
        ' BeginInvoke queues Close to run after the Load handler returns; the close then raises
        ' FormClosing, which re-enables the main menu.
        BeginInvoke(New MethodInvoker(AddressOf Close))          ' Mono : Close pendant Load est sans effet

    End Sub

    ''' <summary>
    ''' Builds the page map before any page is drawn. It first splits the columns into groups that
    ''' fit across a sheet, then splits the rows into bands that fit down a sheet, copying the
    ''' column groups into each band.
    ''' </summary>
    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint

        pages = New Dictionary(Of Integer, pageDetails)

        Dim printWidth As Integer = 0
        Dim printHeight As Integer = 0

        Dim colPageWidth As Integer = 0
        Dim rowPageheight As Integer = 0

        ' Drawing origin at zero margins puts coordinates at the sheet's corner, and landscape
        ' makes 1170 the horizontal extent used both here and in PrintPage.
        PrintDocument1.OriginAtMargins = True
        PrintDocument1.DefaultPageSettings.Margins = New Printing.Margins(0, 0, 0, 0)
        PrintDocument1.DefaultPageSettings.Landscape = True

        ' Set up printing area (portrait A4 is 830 * 1170)
        printWidth = 1170
        ' Height left for the detail header and rows: the sheet height minus the title, the band
        ' row and a 50-pixel allowance. With a 30-pixel label, for example, 830 - 30 - 20 - 50 =
        ' 730.
        rowPageheight = 830 - LabelEtat.Height - Me.DataGridViewReportHeader.ColumnHeadersHeight - 50

        Dim currentPage As Integer = 0
        ' Page 0 always exists, starting at column 0 and row 0; later pages are added only when
        ' something does not fit.
        pages.Add(currentPage, New pageDetails)
        Dim colsPrintedSoFar As Integer = 0 ' Number of columns printed for current page
        Dim currentPageWidth As Integer = 0 ' Width of grid for current page

        ' This is a greedy split: columns are added while the running width stays strictly below
        ' 1170, and the first one that would reach or pass it closes the page. For example, widths
        ' 300, 500, 400 and 200 give 300 + 500 = 800; adding 400 would make 1200, so page 0 holds
        ' 2 columns and page 1 starts at column 2.
        For column As Integer = 0 To DataGridViewReport.Columns.Count - 1

            ' Try adding this column to the current page
            If currentPageWidth + DataGridViewReport.Columns(column).Width < printWidth Then

                ' It fits - so add it
                currentPageWidth += DataGridViewReport.Columns(column).Width
                colsPrintedSoFar += 1

            Else

                ' Does not fit, so set information for the current page
                ' and move to next page
                pages(currentPage) = New pageDetails With {.columns = colsPrintedSoFar,
                                                           .rows = 0,
                                                           .startCol = pages(currentPage).startCol}

                ' The column that did not fit becomes the first on the new page, so the width
                ' restarts at that column's width and the count at 1. In the example, page 1 then
                ' reaches 400 + 200 = 600.
                currentPageWidth = DataGridViewReport.Columns(column).Width
                colsPrintedSoFar = 1
                currentPage += 1

                pages.Add(currentPage, New pageDetails With {.startCol = column})

            End If

            ' The last open page learns its column count only here, and pages already closed by
            ' the else branch keep theirs. In the example, page 1 gets 2 columns, giving two
            ' column groups.
            If column = DataGridViewReport.Columns.Count - 1 Then

                ' Special case for last column in the list - set 
                ' information in any case for current page
                If pages(currentPage).columns = 0 Then

                    pages(currentPage) = New pageDetails With {.columns = colsPrintedSoFar,
                                                               .rows = 0,
                                                               .startCol = pages(currentPage).startCol}

                End If

            End If

        Next


        ' Get the maximum number of pages needed to print across the paper
        maxPagesWide = pages.Keys.Max + 1

        ' Start now to work out the number of pages required to print tall
        ' (i.e. accross different pages)

        currentPage = 0
        ' Row pass. Each band starts with the detail header height already counted, and rows are
        ' added while the total stays strictly below rowPageheight. With 730 available, 40 + 27 *
        ' 25 = 715 fits and a 28th row would make 740, so each band holds 27 rows.
        Dim rowsPrintedSoFar As Integer = 0
        Dim currentPageHeight As Integer = 0 + Me.DataGridViewReport.ColumnHeadersHeight

        ' With no rows this loop does nothing, every page keeps rows = 0, and PrintPage prints
        ' only the headers.
        For row As Integer = 0 To DataGridViewReport.Rows.Count - 1

            ' Try adding this row to the current page
            If currentPageHeight + DataGridViewReport.Rows(row).Height < rowPageheight Then

                ' It fits - so add it
                currentPageHeight += DataGridViewReport.Rows(row).Height
                rowsPrintedSoFar += 1

            Else

                ' Does not fit, so set information for the current page
                ' and move to next page
                pages(currentPage) = New pageDetails With {.columns = pages(currentPage).columns,
                                                           .rows = rowsPrintedSoFar,
                                                           .startCol = pages(currentPage).startCol,
                                                           .startRow = pages(currentPage).startRow}

                ' Subsequent pages need the same startRow and rows as page 0,
                ' but the startColumn number will vary depending on which
                ' group of columns is being printed on the page
                For j As Integer = 1 To maxPagesWide - 1
                    ' Pages currentPage + 1 through currentPage + maxPagesWide - 1 already exist,
                    ' because the column pass or the previous band created them, so they can be
                    ' overwritten by key.
                    pages(currentPage + j) = New pageDetails With {.columns = pages(currentPage + j).columns,
                                                                   .rows = rowsPrintedSoFar,
                                                                   .startCol = pages(currentPage + j).startCol,
                                                                   .startRow = pages(currentPage).startRow}
                Next
                ' Moves to the first page of the next band; with 2 column groups, band 1 starts at
                ' page 2 and band 2 at page 4.
                currentPage += maxPagesWide
                ' Creates the next band by copying the column count and start column from pages 0
                ' to maxPagesWide - 1, which hold the column groups, and starting it at the row
                ' that did not fit.
                For j As Integer = 0 To maxPagesWide - 1
                    pages.Add(currentPage + j, New pageDetails With {.columns = pages(j).columns,
                                                                   .rows = 0,
                                                                   .startCol = pages(j).startCol,
                                                                   .startRow = row})


                Next
                ' The row that did not fit opens the new band, so the height restarts at that row
                ' plus the header row.
                currentPageHeight = DataGridViewReport.Rows(row).Height + Me.DataGridViewReport.ColumnHeadersHeight

                ' The row that opened the new band is the first one counted on it.
                rowsPrintedSoFar = 1

            End If


            ' Every page of the last band still has rows = 0 here, so each one receives the count
            ' gathered since that band started. With 60 rows and 27 per band, bands start at rows
            ' 0, 27 and 54, and the last band gets 6 rows.
            If row = DataGridViewReport.Rows.Count - 1 Then

                ' Special case - if this is the last row, set
                ' information for last page, which may include
                ' last group of columns (completing on page 5 for e.g.)
                For k As Integer = 0 To maxPagesWide - 1
                    If pages(currentPage + k).rows = 0 Then
                        pages(currentPage + k) = New pageDetails With {.columns = pages(currentPage + k).columns,
                                                                       .rows = rowsPrintedSoFar,
                                                                       .startCol = pages(currentPage + k).startCol,
                                                                       .startRow = pages(currentPage + k).startRow}
                    End If
                Next

            End If


        Next

        ' Get number of pages needed to print tall (e.g. 5)
        maxPagesTall = pages.Count \ maxPagesWide

    End Sub

    ''' <summary>
    ''' Draws one sheet per call. It draws the title, then, for the page given by the static
    ''' counter, the band row, the detail header row and that page's cells, and it asks for another
    ''' call until the last page.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        Dim X As Integer = 0
        Dim Y As Integer = 0

        X = 1170
        ' The title box starts 20 pixels down and is as tall as the on-screen label; the grid
        ' starts at its bottom edge.
        Dim textbox As New Rectangle(0, 20, X, LabelEtat.Height)
        Dim textFormat As New StringFormat()
        textFormat.Alignment = StringAlignment.Center
        textFormat.LineAlignment = StringAlignment.Center
        e.Graphics.DrawString(LabelEtat.Text, LabelEtat.Font, Brushes.Black, textbox, textFormat)

        Dim xBound As Integer = 0
        Dim yBound As Integer = 0

        Dim r As New Rectangle(xBound, yBound, Me.DataGridViewReport.RowHeadersWidth, Me.DataGridViewReportHeader.ColumnHeadersHeight)


        ' Static keeps the index of the next page between calls. It returns to 0 after the last
        ' page, so the next run of the same document starts again at page 0.
        Static pageNumber As Integer = 0
        Dim rowPageCurrent As Integer
        Dim columnPageCurrent As Integer

        ' Although written as a loop, each call draws one page and returns while more remain; only
        ' the last page reaches the end of the loop.
        For i As Integer = pageNumber To pages.Count - 1 ' For every A4 page that has to be printed

            ' Centers on the width of this page's columns. Example: a 1000 wide grid gives (1170 -
            ' 5 - 1000) / 2 = 82.5, stored as 82 because the Integer conversion rounds halves to
            ' even.
            Me.iLongueurWith = Enumerable.Range(pages(i).startCol, pages(i).columns).Sum(Function(c) Me.DataGridViewReport.Columns(c).Width)
            xBound = (X - 5 - Me.iLongueurWith) / 2
            ' The band row begins just below the title box, at 20 + LabelEtat.Height.
            yBound = textbox.Bottom

            ' The band grid has its own columns over the first page's detail columns: it is drawn
            ' on the pages that start at column 0 only.
            For columnPageCurrent = 0 To If(pages(i).startCol = 0, DataGridViewReportHeader.ColumnCount, 0) - 1
                r = New Rectangle(xBound, yBound, DataGridViewReportHeader.Columns(columnPageCurrent).Width, DataGridViewReportHeader.ColumnHeadersHeight)
                ' The "Libelle" band over the fixed columns is left unfilled and unframed, and its
                ' header text is empty, so nothing visible is drawn for it.
                If DataGridViewReportHeader.Columns(columnPageCurrent).Name = "Libelle" Then
                Else
                    e.Graphics.FillRectangle(SystemBrushes.ControlLight, r)
                    e.Graphics.DrawRectangle(Pens.Black, r)
                End If

                e.Graphics.DrawString(DataGridViewReportHeader.Columns(columnPageCurrent).HeaderCell.Value.ToString, Me.DataGridViewReport.Font, Brushes.Black, r, textFormat)
                xBound += DataGridViewReportHeader.Columns(columnPageCurrent).Width
            Next

            ' Resets the left edge to the centered start, because the band loop has advanced it.
            xBound = (X - 5 - Me.iLongueurWith) / 2

            ' Detail headers go below the 20-pixel band row: textbox.Bottom + 40 - 20 puts them at
            ' the band's bottom edge. On pages without a band row this leaves a 20-pixel gap
            ' instead.
            yBound = textbox.Bottom + Me.DataGridViewReport.ColumnHeadersHeight - 20

            For column As Integer = pages(i).startCol To pages(i).startCol + pages(i).columns - 1

                r = New Rectangle(xBound, yBound, Me.DataGridViewReport.Columns(column).Width, Me.DataGridViewReport.ColumnHeadersHeight)
                e.Graphics.FillRectangle(SystemBrushes.ControlLight, r)
                e.Graphics.DrawRectangle(Pens.Black, r)
                e.Graphics.DrawString(DataGridViewReport.Columns(column).HeaderCell.Value.ToString, Me.DataGridViewReport.Font, Brushes.Black, r, textFormat)
                xBound += Me.DataGridViewReport.Columns(column).Width

            Next

            ' Data rows start under the 40-pixel detail header, the same height BeginPrint counted
            ' at the top of each band.
            yBound += Me.DataGridViewReport.ColumnHeadersHeight

            'Remplir les données


            For rowPageCurrent = pages(i).startRow To pages(i).startRow + pages(i).rows - 1

                ' Each row starts again at the centered left edge, since drawing the previous row
                ' advanced it.
                xBound = (X - 5 - Me.iLongueurWith) / 2

                For columnPageCurrent = pages(i).startCol To pages(i).startCol + pages(i).columns - 1

                    r = New Rectangle(xBound, yBound, Me.DataGridViewReport.Columns(columnPageCurrent).Width, Me.DataGridViewReport.Rows(rowPageCurrent).Height)

                    ' Pink rows are those the Load handler marked because their category contains
                    ' "-F". The fill is drawn before the frame, so the border stays visible.
                    If Me.DataGridViewReport.Rows(rowPageCurrent).DefaultCellStyle.BackColor = Color.Pink Then
                        e.Graphics.FillRectangle(Brushes.Pink, r)
                    End If

                    e.Graphics.DrawRectangle(Pens.Black, r)
                    ' Cell values are Integers, strings or empty, and they are converted to String
                    ' through late binding for this test. Event cells that were never filled print
                    ' as blank, and numbers such as 999 print as text.
                    If String.IsNullOrEmpty(DataGridViewReport(columnPageCurrent, rowPageCurrent).Value) = True Then
                        e.Graphics.DrawString("", Me.DataGridViewReport.Font, Brushes.Black, r, textFormat)
                    Else
                        e.Graphics.DrawString(DataGridViewReport(columnPageCurrent, rowPageCurrent).Value.ToString, Me.DataGridViewReport.Font, Brushes.Black, r, textFormat)
                    End If
                    xBound += Me.DataGridViewReport.Columns(columnPageCurrent).Width

                Next

                ' Moves down by the row's own height, the same height BeginPrint used when it
                ' counted the rows for this page.
                yBound += Me.DataGridViewReport.Rows(rowPageCurrent).Height

            Next

            ' Stores the next page index and sets HasMorePages, so the print system calls this
            ' handler again for that page.
            If i <> pages.Count - 1 Then

                ' more pages to print
                pageNumber = i + 1
                e.HasMorePages = True
                Return

            Else

                ' last page
                pageNumber = 0

            End If

        Next

    End Sub
    

End Class
