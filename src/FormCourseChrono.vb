' Shows every runner of one category in a read-only grid, lets the operator enter or change each
' runner's time and penalties through a per-race-type dialog, ranks the runners and writes the
' results back to an XML file. The three fields set by the constructor decide everything that
' follows: which columns the grid gets, which attributes are read and written, and which dialog
' opens. On load, the runner list comes from LstCoureurs.xml and the saved results from the file
' named by locNameFicXml. Each cell click runs an edit loop and then re-ranks the whole grid. On
' closing, the grid is saved back to that same file, the menu form is re-enabled and the
' individual ranking for the category is recomputed.
Imports System.Xml

Public Class FormCourseChrono
    ''' <summary>
    ''' Category name. It is inserted as an element name in every XPath query and shown in the
    ''' title, so it must be a valid XML element name that exists under COUREURS.
    ''' </summary>
    Private locCategorie As String
    ''' <summary>
    ''' Base file name, without extension, of the results file in the data directory. It is read on
    ''' load and overwritten on close.
    ''' </summary>
    Private locNameFicXml As String
    ''' <summary>
    ''' Race type. Only "Jeux", "Mecanique", "Vitesse" and "Cyclo-Cross" add columns, read and write
    ''' attributes and open a dialog. Any other value leaves the grid with its four identity columns
    ''' and no editing.
    ''' </summary>
    Private locTypeCourse As String

    ''' <summary>
    ''' Leaves all three fields empty, so the category path becomes "/COUREURS//Coureur" and no
    ''' race-type branch runs.
    ''' </summary>
    Public Sub New()
        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        locCategorie = "" : locNameFicXml = "" : locTypeCourse = ""
    End Sub
    ''' <summary>
    ''' The three ByRef arguments are only read and copied into the fields, in the order category,
    ''' results file name, race type.
    ''' </summary>
    Public Sub New(ByRef pVariable1 As String, ByRef pVariable2 As String, ByRef pVariable3 As String)
        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        locCategorie = pVariable1 : locNameFicXml = pVariable2 : locTypeCourse = pVariable3
    End Sub

    ''' <summary>
    ''' Disables the main menu form for as long as this form is open. FormClosing re-enables it, so
    ''' the two handlers must stay paired.
    ''' </summary>
    Private Sub FormCourseChrono_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FormMenuGENE.Enabled = False
        Me.Activate() : Me.CenterToScreen()
        ' For example, type "Vitesse" with category "Minimes" gives the title "Saisie Résultats
        ' Vitesse : Minimes".
        Me.Text = "Saisie Résultats " + locTypeCourse + " : " + locCategorie
    End Sub

    ''' <summary>
    ''' Builds the grid columns for the race type, fills one row per runner, overlays the saved
    ''' results, ranks nothing yet and sizes the form to fit. The column indexes set here are the
    ''' ones that CellClick and FormClosing use by number, so the column order must not change
    ''' without updating both.
    ''' </summary>
    Private Sub DataGridViewCourse_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Empeche la saisie dans le dataGrid
        DataGridViewCourse.ReadOnly = True
        ' Permet de centralisé les données dans les cellules
        DataGridViewCourse.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' Empêche le redimensionnement des colonnes par l'utilisateur (Prend en compte le redimensionnement automatique de la largeur des colonnes dans le code ci dessous)
        DataGridViewCourse.AllowUserToResizeColumns = False
        ' User resizing is turned off because the form width is computed below from the column
        ' widths.
        DataGridViewCourse.AllowUserToResizeRows = False
        ' Empêche l'ajout de record dans le DataGrid
        DataGridViewCourse.AllowUserToAddRows = False

        ' Modifie la Font de la Police des champs du dataGrid
        DataGridViewCourse.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 14, FontStyle.Bold, GraphicsUnit.Pixel)
        ' Sizes are in pixels, so the text does not scale with the screen DPI setting the way
        ' point sizes would.
        DataGridViewCourse.RowsDefaultCellStyle.Font = New Font("Arial", 12, FontStyle.Regular, GraphicsUnit.Pixel)

        ' Créer les colonnes du datagrid
        DataGridViewCourse.ColumnCount = 4
        ' Columns 0 to 3 are the same for every race type. Only the runner name column auto-sizes
        ' to its content.
        DataGridViewCourse.Columns(0).Name = "Dossard" : DataGridViewCourse.Columns(0).HeaderText = "DOSSARD" : DataGridViewCourse.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.None : DataGridViewCourse.Columns(0).ReadOnly = True
        DataGridViewCourse.Columns(1).Name = "Coureur" : DataGridViewCourse.Columns(1).HeaderText = "COUREUR" : DataGridViewCourse.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells : DataGridViewCourse.Columns(1).ReadOnly = True
        DataGridViewCourse.Columns(2).Name = "Club" : DataGridViewCourse.Columns(2).HeaderText = "CLUB" : DataGridViewCourse.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.None : DataGridViewCourse.Columns(2).ReadOnly = True
        DataGridViewCourse.Columns(3).Name = "Categorie" : DataGridViewCourse.Columns(3).HeaderText = "CATEGORIE" : DataGridViewCourse.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.None : DataGridViewCourse.Columns(3).ReadOnly = True

        ' Raising ColumnCount keeps columns 0 to 3 and appends new ones. For "Jeux", index 4 is
        ' the raw time, 5 to 7 are penalty counts, 8 is the total and 9 is the place.
        If locTypeCourse = "Jeux" Then
            ' Créer les colonnes du datagrid
            DataGridViewCourse.ColumnCount = 10
            DataGridViewCourse.Columns(4).Name = "Temps" : DataGridViewCourse.Columns(4).HeaderText = "TEMPS (00:00,000)" : DataGridViewCourse.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.None : DataGridViewCourse.Columns(4).ReadOnly = True
            DataGridViewCourse.Columns(5).Name = "P5s" : DataGridViewCourse.Columns(5).HeaderText = "5s" : DataGridViewCourse.Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.None : DataGridViewCourse.Columns(5).ReadOnly = True
            DataGridViewCourse.Columns(6).Name = "P10s" : DataGridViewCourse.Columns(6).HeaderText = "10s" : DataGridViewCourse.Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.None : DataGridViewCourse.Columns(6).ReadOnly = True
            DataGridViewCourse.Columns(7).Name = "P30s" : DataGridViewCourse.Columns(7).HeaderText = "30s" : DataGridViewCourse.Columns(7).AutoSizeMode = DataGridViewAutoSizeColumnMode.None : DataGridViewCourse.Columns(7).ReadOnly = True
            DataGridViewCourse.Columns(8).Name = "TTemps" : DataGridViewCourse.Columns(8).HeaderText = "TOTAL (00:00,000)" : DataGridViewCourse.Columns(8).AutoSizeMode = DataGridViewAutoSizeColumnMode.None : DataGridViewCourse.Columns(8).ReadOnly = True
            DataGridViewCourse.Columns(9).Name = "Classement" : DataGridViewCourse.Columns(9).HeaderText = "PLACE" : DataGridViewCourse.Columns(9).AutoSizeMode = DataGridViewAutoSizeColumnMode.None : DataGridViewCourse.Columns(9).ReadOnly = True
        End If
        ' For "Mecanique", index 4 is the raw time, 5 to 9 are the five penalty flags ("X" or
        ' empty), 10 is the total and 11 is the place.
        If locTypeCourse = "Mecanique" Then
            ' Créer les colonnes du datagrid
            DataGridViewCourse.ColumnCount = 12
            DataGridViewCourse.Columns(4).Name = "Temps" : DataGridViewCourse.Columns(4).HeaderText = "TEMPS (00:00,000)" : DataGridViewCourse.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.None : DataGridViewCourse.Columns(4).ReadOnly = True
            DataGridViewCourse.Columns(5).Name = "P15sBMP" : DataGridViewCourse.Columns(5).HeaderText = "15s BMP" : DataGridViewCourse.Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.None : DataGridViewCourse.Columns(5).ReadOnly = True
            DataGridViewCourse.Columns(6).Name = "P15sBMS" : DataGridViewCourse.Columns(6).HeaderText = "15s BMS" : DataGridViewCourse.Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.None : DataGridViewCourse.Columns(6).ReadOnly = True
            DataGridViewCourse.Columns(7).Name = "P15sRNS" : DataGridViewCourse.Columns(7).HeaderText = "15s RNS" : DataGridViewCourse.Columns(7).AutoSizeMode = DataGridViewAutoSizeColumnMode.None : DataGridViewCourse.Columns(7).ReadOnly = True
            DataGridViewCourse.Columns(8).Name = "P15sRMMS" : DataGridViewCourse.Columns(8).HeaderText = "15s RMMS" : DataGridViewCourse.Columns(8).AutoSizeMode = DataGridViewAutoSizeColumnMode.None : DataGridViewCourse.Columns(8).ReadOnly = True
            DataGridViewCourse.Columns(9).Name = "P60sRNM" : DataGridViewCourse.Columns(9).HeaderText = "60s RNM" : DataGridViewCourse.Columns(9).AutoSizeMode = DataGridViewAutoSizeColumnMode.None : DataGridViewCourse.Columns(9).ReadOnly = True
            DataGridViewCourse.Columns(10).Name = "TTemps" : DataGridViewCourse.Columns(10).HeaderText = "TOTAL (00:00,000)" : DataGridViewCourse.Columns(10).AutoSizeMode = DataGridViewAutoSizeColumnMode.None : DataGridViewCourse.Columns(10).ReadOnly = True
            DataGridViewCourse.Columns(11).Name = "Classement" : DataGridViewCourse.Columns(11).HeaderText = "PLACE" : DataGridViewCourse.Columns(11).AutoSizeMode = DataGridViewAutoSizeColumnMode.None : DataGridViewCourse.Columns(11).ReadOnly = True
        End If
        ' For "Vitesse", the time has no minutes part: it is stored as "SS,CCC", for example
        ' "09,005".
        If locTypeCourse = "Vitesse" Then
            ' Créer les colonnes du datagrid
            DataGridViewCourse.ColumnCount = 6
            DataGridViewCourse.Columns(4).Name = "Temps" : DataGridViewCourse.Columns(4).HeaderText = "TEMPS (00,000)" : DataGridViewCourse.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.None : DataGridViewCourse.Columns(4).ReadOnly = True
            DataGridViewCourse.Columns(5).Name = "Classement" : DataGridViewCourse.Columns(5).HeaderText = "PLACE" : DataGridViewCourse.Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.None : DataGridViewCourse.Columns(5).ReadOnly = True
        End If
        ' For "Cyclo-Cross", the columns match "Vitesse", but the time keeps the "MM:SS,CCC" form.
        If locTypeCourse = "Cyclo-Cross" Then
            ' Créer les colonnes du datagrid
            DataGridViewCourse.ColumnCount = 6
            DataGridViewCourse.Columns(4).Name = "Temps" : DataGridViewCourse.Columns(4).HeaderText = "TEMPS (00:00,000)" : DataGridViewCourse.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.None : DataGridViewCourse.Columns(4).ReadOnly = True
            DataGridViewCourse.Columns(5).Name = "Classement" : DataGridViewCourse.Columns(5).HeaderText = "PLACE" : DataGridViewCourse.Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.None : DataGridViewCourse.Columns(5).ReadOnly = True
        End If

        'Crée les colones avec les valeurs auto sur le contenu des cellules
        DataGridViewCourse.AutoResizeColumns()

        ' The runner list comes from a separate file from the results. The rows are built from the
        ' list, then completed from the results file.
        Dim locXmlCourseChrono As XmlDocument = New XmlDocument
        locXmlCourseChrono.Load(FormMenuGENE.sGlobalDirectoryPathDATA + "\LstCoureurs.xml")
        ' The "//COUREURS/" path matches a COUREURS element at any depth in the list file. A
        ' category with no runners simply produces no rows.
        For Each oNodeCoureur As XmlNode In locXmlCourseChrono.SelectNodes("//COUREURS/" + locCategorie + "/Coureur")
            ' The bib is stored as an Integer, so later sorts on this column are numeric (2 before
            ' 10). The name is "Nom" followed by the first name with only its first letter
            ' capitalized, so "jEAN" becomes "Jean".
            DataGridViewCourse.Rows.Add(CInt(oNodeCoureur.Attributes("Dossard").Value), oNodeCoureur.Attributes("Nom").Value + " " + Strings.Left(oNodeCoureur.Attributes("Prenom").Value, 1).ToUpper + Mid(oNodeCoureur.Attributes("Prenom").Value, 2).ToLower, oNodeCoureur.Attributes("Club").Value, oNodeCoureur.Attributes("Categorie").Value)
        Next

        Dim locXmlCourseChronoRead As XmlDocument = New XmlDocument
        ' The results file must have COUREURS as its root element, since the lookups below use the
        ' absolute path "/COUREURS/...".
        locXmlCourseChronoRead.Load(FormMenuGENE.sGlobalDirectoryPathDATA + "\" + locNameFicXml + ".xml")

        Dim oNodeCoureurRead As XmlNode
        For Each oRowCoureurRead In DataGridViewCourse.Rows
            ' The bib is concatenated from the Integer cell value, so bib 7 looks for Dossard='7'.
            ' The results file must therefore hold one Coureur per runner of the list, with the
            ' same bib written without leading zeros, carrying every attribute read below for the
            ' race type.
            oNodeCoureurRead = locXmlCourseChronoRead.SelectSingleNode("/COUREURS/" + locCategorie + "/Coureur[@Dossard='" & oRowCoureurRead.Cells("Dossard").value & "']")
            ' Attribute names match the column names one for one, so FormClosing can write the
            ' same pairs back.
            If locTypeCourse = "Jeux" Then
                ' Lit NodeCoureur dans le Document XML Ouvert
                oRowCoureurRead.Cells("Temps").value = oNodeCoureurRead.Attributes("Temps").Value
                oRowCoureurRead.Cells("P5s").value = oNodeCoureurRead.Attributes("P5s").Value
                oRowCoureurRead.Cells("P10s").value = oNodeCoureurRead.Attributes("P10s").Value
                oRowCoureurRead.Cells("P30s").value = oNodeCoureurRead.Attributes("P30s").Value
                oRowCoureurRead.Cells("TTemps").value = oNodeCoureurRead.Attributes("TTemps").Value
                oRowCoureurRead.Cells("Classement").value = oNodeCoureurRead.Attributes("Classement").Value
            End If
            If locTypeCourse = "Mecanique" Then
                ' Lit NodeCoureur dans le Document XML Ouvert
                oRowCoureurRead.Cells("Temps").value = oNodeCoureurRead.Attributes("Temps").Value
                oRowCoureurRead.Cells("P15sBMP").value = oNodeCoureurRead.Attributes("P15sBMP").Value
                oRowCoureurRead.Cells("P15sBMS").value = oNodeCoureurRead.Attributes("P15sBMS").Value
                oRowCoureurRead.Cells("P15sRNS").value = oNodeCoureurRead.Attributes("P15sRNS").Value
                oRowCoureurRead.Cells("P15sRMMS").value = oNodeCoureurRead.Attributes("P15sRMMS").Value
                oRowCoureurRead.Cells("P60sRNM").value = oNodeCoureurRead.Attributes("P60sRNM").Value
                oRowCoureurRead.Cells("TTemps").value = oNodeCoureurRead.Attributes("TTemps").Value
                oRowCoureurRead.Cells("Classement").value = oNodeCoureurRead.Attributes("Classement").Value
            End If
            If locTypeCourse = "Vitesse" Then
                ' Lit NodeCoureur dans le Document XML Ouvert
                oRowCoureurRead.Cells("Temps").value = oNodeCoureurRead.Attributes("Temps").Value
                oRowCoureurRead.Cells("Classement").value = oNodeCoureurRead.Attributes("Classement").Value
            End If
            If locTypeCourse = "Cyclo-Cross" Then
                ' Lit NodeCoureur dans le Document XML Ouvert
                oRowCoureurRead.Cells("Temps").value = oNodeCoureurRead.Attributes("Temps").Value
                oRowCoureurRead.Cells("Classement").value = oNodeCoureurRead.Attributes("Classement").Value
            End If
        Next

        For i As Integer = 0 To DataGridViewCourse.Rows.Count - 1
            If DataGridViewCourse.Rows.Item(i).Cells("Categorie").Value Is Nothing = False Then
                ' Rows whose category text contains "-F" are painted pink. The colour stays
                ' attached to the row object, so it follows the runner through every later sort.
                If DataGridViewCourse.Rows.Item(i).Cells("Categorie").Value.Contains("-F") Then DataGridViewCourse.Rows.Item(i).DefaultCellStyle.BackColor = Color.Pink
            End If
        Next

        'Empeche le trie des colonnes du datagrid
        For Each col As Object In DataGridViewCourse.Columns()
            ' Clicking a header no longer sorts the grid. The code can still sort it with Sort,
            ' which it relies on for ranking and for returning to bib order.
            col.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        'Si besoin la Largeur par column du datagrid peut etre modifié ici
        DataGridViewCourse.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        ' The fixed header height of 40 holds the bold 14-pixel titles. EnableResizing is what
        ' lets this explicit height take effect.
        DataGridViewCourse.ColumnHeadersHeight = 40
        ' Initial display order is ascending bib, whatever order the runners had in the list file.
        DataGridViewCourse.Sort(DataGridViewCourse.Columns("Dossard"), ComponentModel.ListSortDirection.Ascending)

        'Redimensionnemnt de la taille des du datagrid
        Dim lSizeColumnGridView As Integer = 0
        ' Adds up the current column widths, including the auto-sized name column, to size the
        ' grid with no horizontal scrolling.
        For i As Integer = 0 To DataGridViewCourse.ColumnCount - 1
            lSizeColumnGridView = lSizeColumnGridView + DataGridViewCourse.Columns(i).Width
        Next

        'Affiche la barre de défilement verticale
        DataGridViewCourse.ScrollBars = ScrollBars.Vertical
        'Verifie si la barre vertitcale sert
        Dim objVScrollBar As VScrollBar = DataGridViewCourse.Controls.OfType(Of VScrollBar)().SingleOrDefault()
        ' When the vertical scroll bar is shown, 19 pixels are added for it, otherwise 3. The form
        ' gets 20 more than the grid. For example, columns totalling 600 give a grid of 619 and a
        ' form of 639, or 603 and 623 without the bar.
        If objVScrollBar.Visible = True Then : Me.Width = lSizeColumnGridView + 19 + 20 : DataGridViewCourse.Width = lSizeColumnGridView + 19
        Else : Me.Width = lSizeColumnGridView + 3 + 20 : DataGridViewCourse.Width = lSizeColumnGridView + 3
        End If
        ' Re-centres the form because its width has just changed since the centring done in
        ' FormCourseChrono_Load.
        Me.CenterToScreen()
    End Sub

    ''' <summary>
    ''' Opens the edit dialog for the clicked runner and lets the operator step backward or forward
    ''' through the rows from there. When the dialog sequence ends, the whole category is re-ranked.
    ''' </summary>
    Private Sub DataGridViewCourse_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewCourse.CellClick
        Dim iRowIndex As Integer = e.RowIndex
        ' A click on the column header row gives index -1 and is ignored.
        If iRowIndex < 0 Then Exit Sub
        ' The loop counter also acts as a cursor. Each branch moves it according to the dialog's
        ' MyTextValue: "" sets it to RowCount, so the following Next ends the loop; "AVANT"
        ' subtracts 2, so Next lands on the previous row; any other value lets Next move to the
        ' following row.
        For iRowCourseChrono As Integer = iRowIndex To DataGridViewCourse.RowCount - 1                           ' Boucle sur toutes les lignes
            If locTypeCourse = "Jeux" Then
                ' The dialog is pre-filled from the row. An empty time loads zeros into every box,
                ' so an unentered runner starts from 00:00,000 with no penalties.
                FormJeux.RichTextBoxDossard.Text = DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(0).Value : FormJeux.RichTextBoxCoureur.Text = DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(1).Value
                If String.IsNullOrEmpty(DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(4).Value) = True Then
                    FormJeux.RichTextBoxMM.Text = "00" : FormJeux.RichTextBoxSS.Text = "00" : FormJeux.RichTextBoxCCC.Text = "000"
                    FormJeux.RichTextBox5S.Text = "0" : FormJeux.RichTextBox10S.Text = "0" : FormJeux.RichTextBox30S.Text = "0"
                Else
                    ' Splits the stored "MM:SS,CCC" text. For example, "01:23,456" gives MM "01",
                    ' SS "23" and CCC "456".
                    FormJeux.RichTextBoxMM.Text = DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(4).Value.Split(":")(0) : FormJeux.RichTextBoxSS.Text = DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(4).Value.Split(":")(1).Split(",")(0) : FormJeux.RichTextBoxCCC.Text = DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(4).Value.Split(":")(1).Split(",")(1)
                    FormJeux.RichTextBox5S.Text = DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(5).Value : FormJeux.RichTextBox10S.Text = DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(6).Value : FormJeux.RichTextBox30S.Text = DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(7).Value
                End If
                FormJeux.ButtonPrecedant.Enabled = True : FormJeux.ButtonSuivant.Enabled = True : FormJeux.ButtonExit.Enabled = True
                ' The Previous button is disabled on the first row and the Next button on the last
                ' row, which keeps the cursor inside the grid when the dialog is used to navigate.
                If iRowCourseChrono = 0 Then : FormJeux.ButtonPrecedant.Enabled = False
                ElseIf iRowCourseChrono = DataGridViewCourse.RowCount - 1 Then : FormJeux.ButtonSuivant.Enabled = False
                End If
                ' The dialog is modal, so nothing below runs until it closes. The boxes are read
                ' back after it closes, so each must hold text that CInt can convert.
                FormJeux.ShowDialog()

                ' A time of all zeros means "no result": the time, the penalty counts and the
                ' total are blanked, so the runner gets no place in the ranking below.
                If CInt(FormJeux.RichTextBoxMM.Text) = 0 And CInt(FormJeux.RichTextBoxSS.Text) = 0 And CInt(FormJeux.RichTextBoxCCC.Text) = 0 Then
                    DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(4).Value = "" : DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(5).Value = "" : DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(6).Value = "" : DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(7).Value = "" : DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(8).Value = ""
                Else
                    ' MM*60+SS in whole seconds; the milliseconds are appended separately as text.
                    ' For example, MM "01" and SS "23" give 83 s, formatted "01:23", followed by
                    ' ",456" from CCC; Format with "000" turns "7" into "007".
                    Dim LocTSpanTemps As TimeSpan = TimeSpan.FromSeconds(CInt(FormJeux.RichTextBoxMM.Text * 60) + CInt(FormJeux.RichTextBoxSS.Text))
                    DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(4).Value = LocTSpanTemps.Minutes.ToString.PadLeft(2, "0") + ":" + LocTSpanTemps.Seconds.ToString.PadLeft(2, "0") + "," + Format(CInt(FormJeux.RichTextBoxCCC.Text), "000")
                    DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(5).Value = FormJeux.RichTextBox5S.Text : DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(6).Value = FormJeux.RichTextBox10S.Text : DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(7).Value = FormJeux.RichTextBox30S.Text
                    ' Each penalty count is multiplied by its value in seconds and added to the
                    ' raw time. For example, 01:23,456 with 2×5s and 1×10s gives 83+10+10 = 103 s,
                    ' so the total is "01:43,456" and the milliseconds are unchanged.
                    Dim LocTSpanTTemps As TimeSpan = TimeSpan.FromSeconds(CInt(FormJeux.RichTextBoxMM.Text * 60) + CInt(FormJeux.RichTextBoxSS.Text) + CInt(FormJeux.RichTextBox5S.Text * 5) + CInt(FormJeux.RichTextBox10S.Text * 10) + CInt(FormJeux.RichTextBox30S.Text * 30))
                    DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(8).Value = LocTSpanTTemps.Minutes.ToString.PadLeft(2, "0") + ":" + LocTSpanTTemps.Seconds.ToString.PadLeft(2, "0") + "," + Format(CInt(FormJeux.RichTextBoxCCC.Text), "000")
                End If
                ' The place is cleared because it is stale once the time changes. Every place is
                ' recomputed after the loop.
                DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(9).Value = ""
                If FormJeux.MyTextValue = "" Then : iRowCourseChrono = DataGridViewCourse.RowCount
                ElseIf FormJeux.MyTextValue = "AVANT" Then : iRowCourseChrono = iRowCourseChrono - 2
                End If
            End If
            If locTypeCourse = "Mecanique" Then
                ' Same flow as "Jeux", but the penalties are five check boxes stored as "X" or an
                ' empty cell.
                FormMECA.RichTextBoxDossard.Text = DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(0).Value : FormMECA.RichTextBoxCoureur.Text = DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(1).Value
                If String.IsNullOrEmpty(DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(4).Value) = True Then
                    FormMECA.RichTextBoxMM.Text = "00" : FormMECA.RichTextBoxSS.Text = "00" : FormMECA.RichTextBoxCCC.Text = "000"
                    FormMECA.CheckBox15sBMP.Checked = False : FormMECA.CheckBox15sBMS.Checked = False : FormMECA.CheckBox15sRNS.Checked = False : FormMECA.CheckBox15sRMMS.Checked = False : FormMECA.CheckBox60sRNM.Checked = False
                Else
                    FormMECA.RichTextBoxMM.Text = DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(4).Value.Split(":")(0) : FormMECA.RichTextBoxSS.Text = DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(4).Value.Split(":")(1).Split(",")(0) : FormMECA.RichTextBoxCCC.Text = DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(4).Value.Split(":")(1).Split(",")(1)
                    ' Only the exact text "X" checks a box. Any other cell value, including a
                    ' missing one, leaves it unchecked.
                    If DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(5).Value = "X" Then : FormMECA.CheckBox15sBMP.Checked = True : Else : FormMECA.CheckBox15sBMP.Checked = False : End If
                    If DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(6).Value = "X" Then : FormMECA.CheckBox15sBMS.Checked = True : Else : FormMECA.CheckBox15sBMS.Checked = False : End If
                    If DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(7).Value = "X" Then : FormMECA.CheckBox15sRNS.Checked = True : Else : FormMECA.CheckBox15sRNS.Checked = False : End If
                    If DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(8).Value = "X" Then : FormMECA.CheckBox15sRMMS.Checked = True : Else : FormMECA.CheckBox15sRMMS.Checked = False : End If
                    If DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(9).Value = "X" Then : FormMECA.CheckBox60sRNM.Checked = True : Else : FormMECA.CheckBox60sRNM.Checked = False : End If
                End If
                FormMECA.ButtonPrecedant.Enabled = True : FormMECA.ButtonSuivant.Enabled = True : FormMECA.ButtonExit.Enabled = True
                If iRowCourseChrono = 0 Then : FormMECA.ButtonPrecedant.Enabled = False
                ElseIf iRowCourseChrono = DataGridViewCourse.RowCount - 1 Then : FormMECA.ButtonSuivant.Enabled = False
                End If
                FormMECA.ShowDialog()

                ' A time of all zeros blanks the time, the five flags and the total, which removes
                ' the runner from the ranking.
                If CInt(FormMECA.RichTextBoxMM.Text) = 0 And CInt(FormMECA.RichTextBoxSS.Text) = 0 And CInt(FormMECA.RichTextBoxCCC.Text) = 0 Then
                    DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(4).Value = "" : DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(5).Value = "" : DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(6).Value = "" : DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(7).Value = "" : DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(8).Value = "" : DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(9).Value = "" : DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(10).Value = ""
                Else
                    Dim LocTSpanTemps As TimeSpan = TimeSpan.FromSeconds(CInt(FormMECA.RichTextBoxMM.Text * 60) + CInt(FormMECA.RichTextBoxSS.Text))
                    DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(4).Value = LocTSpanTemps.Minutes.ToString.PadLeft(2, "0") + ":" + LocTSpanTemps.Seconds.ToString.PadLeft(2, "0") + "," + Format(CInt(FormMECA.RichTextBoxCCC.Text), "000")
                    ' Penalty seconds: 15 for each of the four 15-second boxes and 60 for the
                    ' 60-second box, so the range is 0 to 120.
                    Dim iTempsBonification As Integer = 0
                    ' Each box writes its flag back to the row as well as adding its seconds, so
                    ' the row and the total always agree.
                    If FormMECA.CheckBox15sBMP.Checked = True Then : DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(5).Value = "X" : iTempsBonification = iTempsBonification + 15 : Else : DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(5).Value = "" : End If
                    If FormMECA.CheckBox15sBMS.Checked = True Then : DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(6).Value = "X" : iTempsBonification = iTempsBonification + 15 : Else : DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(6).Value = "" : End If
                    If FormMECA.CheckBox15sRNS.Checked = True Then : DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(7).Value = "X" : iTempsBonification = iTempsBonification + 15 : Else : DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(7).Value = "" : End If
                    If FormMECA.CheckBox15sRMMS.Checked = True Then : DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(8).Value = "X" : iTempsBonification = iTempsBonification + 15 : Else : DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(8).Value = "" : End If
                    If FormMECA.CheckBox60sRNM.Checked = True Then : DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(9).Value = "X" : iTempsBonification = iTempsBonification + 60 : Else : DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(9).Value = "" : End If
                    ' For example, a raw time of 00:50,120 with the BMP and RNM boxes checked
                    ' gives 50+15+60 = 125 s, so the total is "02:05,120".
                    Dim LocTSpanTTemps As TimeSpan = TimeSpan.FromSeconds(CInt(FormMECA.RichTextBoxMM.Text * 60) + CInt(FormMECA.RichTextBoxSS.Text) + iTempsBonification)
                    DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(10).Value = LocTSpanTTemps.Minutes.ToString.PadLeft(2, "0") + ":" + LocTSpanTTemps.Seconds.ToString.PadLeft(2, "0") + "," + Format(CInt(FormMECA.RichTextBoxCCC.Text), "000")
                End If
                ' The stale place is cleared and then recomputed after the loop, as in the "Jeux"
                ' branch.
                DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(11).Value = ""
                If FormMECA.MyTextValue = "" Then : iRowCourseChrono = DataGridViewCourse.RowCount
                ElseIf FormMECA.MyTextValue = "AVANT" Then : iRowCourseChrono = iRowCourseChrono - 2
                End If
            End If
            If locTypeCourse = "Vitesse" Then
                ' Single time field with no minutes and no penalties.
                FormVitesse.RichTextBoxDossard.Text = DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(0).Value : FormVitesse.RichTextBoxCoureur.Text = DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(1).Value
                If String.IsNullOrEmpty(DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(4).Value) = True Then
                    FormVitesse.RichTextBoxSS.Text = "00" : FormVitesse.RichTextBoxCCC.Text = "000"
                Else
                    ' Splits "SS,CCC". For example, "09,005" gives SS "09" and CCC "005".
                    FormVitesse.RichTextBoxSS.Text = DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(4).Value.Split(",")(0) : FormVitesse.RichTextBoxCCC.Text = DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(4).Value.Split(",")(1)
                End If
                FormVitesse.ButtonPrecedant.Enabled = True : FormVitesse.ButtonSuivant.Enabled = True : FormVitesse.ButtonExit.Enabled = True
                If iRowCourseChrono = 0 Then : FormVitesse.ButtonPrecedant.Enabled = False
                ElseIf iRowCourseChrono = DataGridViewCourse.RowCount - 1 Then : FormVitesse.ButtonSuivant.Enabled = False
                End If
                FormVitesse.ShowDialog()

                ' Zero seconds and zero milliseconds blank the time, which leaves the runner
                ' without a place.
                If CInt(FormVitesse.RichTextBoxSS.Text) = 0 And CInt(FormVitesse.RichTextBoxCCC.Text) = 0 Then
                    DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(4).Value = ""
                Else
                    ' Seconds are padded to two digits, so SS "9" with CCC "5" is stored as
                    ' "09,005".
                    Dim LocTSpanTemps As TimeSpan = TimeSpan.FromSeconds(CInt(FormVitesse.RichTextBoxSS.Text))
                    DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(4).Value = LocTSpanTemps.Seconds.ToString.PadLeft(2, "0") + "," + Format(CInt(FormVitesse.RichTextBoxCCC.Text), "000")
                End If
                DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(5).Value = ""
                If FormVitesse.MyTextValue = "" Then : iRowCourseChrono = DataGridViewCourse.RowCount
                ElseIf FormVitesse.MyTextValue = "AVANT" Then : iRowCourseChrono = iRowCourseChrono - 2
                End If
            End If
            If locTypeCourse = "Cyclo-Cross" Then
                ' Same time entry as "Jeux", without penalty columns. Column 4 is both the entered
                ' time and the ranked time.
                FormCyclo.RichTextBoxDossard.Text = DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(0).Value : FormCyclo.RichTextBoxCoureur.Text = DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(1).Value
                If String.IsNullOrEmpty(DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(4).Value) = True Then
                    FormCyclo.RichTextBoxMM.Text = "00" : FormCyclo.RichTextBoxSS.Text = "00" : FormCyclo.RichTextBoxCCC.Text = "000"
                Else
                    ' Splits "MM:SS,CCC" exactly as in the "Jeux" branch.
                    FormCyclo.RichTextBoxMM.Text = DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(4).Value.Split(":")(0) : FormCyclo.RichTextBoxSS.Text = DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(4).Value.Split(":")(1).Split(",")(0) : FormCyclo.RichTextBoxCCC.Text = DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(4).Value.Split(":")(1).Split(",")(1)
                End If
                FormCyclo.ButtonPrecedant.Enabled = True : FormCyclo.ButtonSuivant.Enabled = True : FormCyclo.ButtonExit.Enabled = True
                If iRowCourseChrono = 0 Then : FormCyclo.ButtonPrecedant.Enabled = False
                ElseIf iRowCourseChrono = DataGridViewCourse.RowCount - 1 Then : FormCyclo.ButtonSuivant.Enabled = False
                End If
                FormCyclo.ShowDialog()

                ' Only the time cell is blanked, since this race type has no penalty or total
                ' columns.
                If CInt(FormCyclo.RichTextBoxMM.Text) = 0 And CInt(FormCyclo.RichTextBoxSS.Text) = 0 And CInt(FormCyclo.RichTextBoxCCC.Text) = 0 Then
                    DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(4).Value = ""
                Else
                    Dim LocTSpanTemps As TimeSpan = TimeSpan.FromSeconds(CInt(FormCyclo.RichTextBoxMM.Text * 60) + CInt(FormCyclo.RichTextBoxSS.Text))
                    DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(4).Value = LocTSpanTemps.Minutes.ToString.PadLeft(2, "0") + ":" + LocTSpanTemps.Seconds.ToString.PadLeft(2, "0") + "," + Format(CInt(FormCyclo.RichTextBoxCCC.Text), "000")
                End If
                ' Clears the stale place; it is rebuilt by the ranking below.
                DataGridViewCourse.Rows.Item(iRowCourseChrono).Cells(5).Value = ""
                ' Same cursor movement as the other branches: "" ends the loop, "AVANT" steps back
                ' one row, anything else steps forward.
                If FormCyclo.MyTextValue = "" Then : iRowCourseChrono = DataGridViewCourse.RowCount
                ElseIf FormCyclo.MyTextValue = "AVANT" Then : iRowCourseChrono = iRowCourseChrono - 2
                End If
            End If
        Next

        ' Shared ranking state. iClassement counts the ranked rows, iTempsN_1 holds the last place
        ' given and locTempsN_1 the last time ranked. Ties share a place and the next place skips,
        ' so times 01:00,000, 01:00,000 and 01:05,000 get 1, 1 and 3.
        Dim iClassement As Integer = 1
        Dim iTempsN_1 As Integer = 0
        Dim locTempsN_1 As String = ""
        If locTypeCourse = "Jeux" Then
            ' The ascending sort compares the total text. Since every total has the same
            ' "MM:SS,CCC" width, text order matches time order. Blank totals sort first and are
            ' skipped below without using up a place.
            DataGridViewCourse.Sort(DataGridViewCourse.Columns("TTemps"), ComponentModel.ListSortDirection.Ascending)
            For iClassementCycro As Integer = 0 To DataGridViewCourse.RowCount - 1
                ' Under VB late-bound string comparison, a cell holding Nothing compares equal to
                ' "", so rows that never got a time are skipped as well.
                If DataGridViewCourse.Rows.Item(iClassementCycro).Cells(8).Value <> "" Then
                    ' A total equal to the previous one repeats the previous place. Otherwise the
                    ' runner gets the running count, which becomes the new shared place.
                    If DataGridViewCourse.Rows.Item(iClassementCycro).Cells(8).Value = locTempsN_1 Then : DataGridViewCourse.Rows.Item(iClassementCycro).Cells(9).Value = iTempsN_1
                    Else : DataGridViewCourse.Rows.Item(iClassementCycro).Cells(9).Value = iClassement : iTempsN_1 = iClassement
                    End If
                    ' The counter advances for every ranked runner, including tied ones, which is
                    ' what makes the place after a tie skip.
                    locTempsN_1 = DataGridViewCourse.Rows.Item(iClassementCycro).Cells(8).Value : iClassement = iClassement + 1
                End If
            Next
        End If
        If locTypeCourse = "Mecanique" Then
            DataGridViewCourse.Sort(DataGridViewCourse.Columns("TTemps"), ComponentModel.ListSortDirection.Ascending)
            For iClassementCycro As Integer = 0 To DataGridViewCourse.RowCount - 1
                ' Same tie-aware ranking as "Jeux", on the total in column 10 with the place
                ' written to column 11.
                If DataGridViewCourse.Rows.Item(iClassementCycro).Cells(10).Value <> "" Then
                    If DataGridViewCourse.Rows.Item(iClassementCycro).Cells(10).Value = locTempsN_1 Then : DataGridViewCourse.Rows.Item(iClassementCycro).Cells(11).Value = iTempsN_1
                    Else : DataGridViewCourse.Rows.Item(iClassementCycro).Cells(11).Value = iClassement : iTempsN_1 = iClassement
                    End If
                    locTempsN_1 = DataGridViewCourse.Rows.Item(iClassementCycro).Cells(10).Value : iClassement = iClassement + 1
                End If
            Next
        End If
        If locTypeCourse = "Vitesse" Or locTypeCourse = "Cyclo-Cross" Then
            ' Vitesse and Cyclo-Cross rank on the raw time text. Both formats are fixed width, so
            ' text order matches time order.
            DataGridViewCourse.Sort(Comparer(Of Object).Create(Function(a, b) String.Compare(CStr(a.Cells("Temps").Value), CStr(b.Cells("Temps").Value))))
            ' Same ranking on column 4, after the custom sort above has ordered the rows by time
            ' text.
            For iClassementCycro As Integer = 0 To DataGridViewCourse.RowCount - 1
                If DataGridViewCourse.Rows.Item(iClassementCycro).Cells(4).Value <> "" Then
                    If DataGridViewCourse.Rows.Item(iClassementCycro).Cells(4).Value = locTempsN_1 Then : DataGridViewCourse.Rows.Item(iClassementCycro).Cells(5).Value = iTempsN_1
                    Else : DataGridViewCourse.Rows.Item(iClassementCycro).Cells(5).Value = iClassement : iTempsN_1 = iClassement
                    End If
                    locTempsN_1 = DataGridViewCourse.Rows.Item(iClassementCycro).Cells(4).Value : iClassement = iClassement + 1
                End If
            Next
        End If
        ' Returns the grid to bib order once ranking is done, so the operator sees the same row
        ' order as before the click.
        DataGridViewCourse.Sort(DataGridViewCourse.Columns("Dossard"), ComponentModel.ListSortDirection.Ascending)
    End Sub


    ''' <summary>
    ''' Writes every row back to the results file, re-enables the main menu and recomputes the
    ''' individual ranking for the category. It runs on every close, whether or not anything was
    ''' edited.
    ''' </summary>
    Private Sub FormCourseChrono_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Dim locXmlCoureur As XmlDocument = New XmlDocument
        Dim Path As String = FormMenuGENE.sGlobalDirectoryPathDATA + "\" + locNameFicXml + ".xml"
        ' The file is reloaded rather than kept from load time, so only the attributes written
        ' below change and the rest of the file is preserved.
        locXmlCoureur.Load(Path)

        For iDossard As Integer = 0 To DataGridViewCourse.RowCount - 1
            ' Looks up the runner by bib in the same way as on load. A row whose bib has no node
            ' in the file is skipped by the check below instead of being added.
            Dim oNodeCoureur As XmlNode = locXmlCoureur.SelectSingleNode("/COUREURS/" + locCategorie + "/Coureur[@Dossard='" & DataGridViewCourse.Rows.Item(iDossard).Cells(0).Value & "']")
            ' Only existing attributes are updated. Each attribute must already be present on the
            ' node, because Attributes(name) does not create one.
            If oNodeCoureur Is Nothing = False Then
                If locTypeCourse = "Jeux" Then
                    ' Column indexes follow the layout built in DataGridViewCourse_Load for each
                    ' race type. Blank cells write empty attributes, so a cleared result is saved
                    ' as cleared.
                    oNodeCoureur.Attributes("Temps").Value = DataGridViewCourse.Rows.Item(iDossard).Cells(4).Value
                    oNodeCoureur.Attributes("P5s").Value = DataGridViewCourse.Rows.Item(iDossard).Cells(5).Value
                    oNodeCoureur.Attributes("P10s").Value = DataGridViewCourse.Rows.Item(iDossard).Cells(6).Value
                    oNodeCoureur.Attributes("P30s").Value = DataGridViewCourse.Rows.Item(iDossard).Cells(7).Value
                    oNodeCoureur.Attributes("TTemps").Value = DataGridViewCourse.Rows.Item(iDossard).Cells(8).Value
                    ' Places were stored as Integers by the ranking; assigning them here turns
                    ' them into their decimal text, for example 3 becomes "3".
                    oNodeCoureur.Attributes("Classement").Value = DataGridViewCourse.Rows.Item(iDossard).Cells(9).Value
                End If
                If locTypeCourse = "Mecanique" Then
                    oNodeCoureur.Attributes("Temps").Value = DataGridViewCourse.Rows.Item(iDossard).Cells(4).Value
                    oNodeCoureur.Attributes("P15sBMP").Value = DataGridViewCourse.Rows.Item(iDossard).Cells(5).Value
                    oNodeCoureur.Attributes("P15sBMS").Value = DataGridViewCourse.Rows.Item(iDossard).Cells(6).Value
                    oNodeCoureur.Attributes("P15sRNS").Value = DataGridViewCourse.Rows.Item(iDossard).Cells(7).Value
                    oNodeCoureur.Attributes("P15sRMMS").Value = DataGridViewCourse.Rows.Item(iDossard).Cells(8).Value
                    oNodeCoureur.Attributes("P60sRNM").Value = DataGridViewCourse.Rows.Item(iDossard).Cells(9).Value
                    oNodeCoureur.Attributes("TTemps").Value = DataGridViewCourse.Rows.Item(iDossard).Cells(10).Value
                    oNodeCoureur.Attributes("Classement").Value = DataGridViewCourse.Rows.Item(iDossard).Cells(11).Value
                End If
                If locTypeCourse = "Vitesse" Then
                    oNodeCoureur.Attributes("Temps").Value = DataGridViewCourse.Rows.Item(iDossard).Cells(4).Value
                    oNodeCoureur.Attributes("Classement").Value = DataGridViewCourse.Rows.Item(iDossard).Cells(5).Value
                End If
                If locTypeCourse = "Cyclo-Cross" Then
                    oNodeCoureur.Attributes("Temps").Value = DataGridViewCourse.Rows.Item(iDossard).Cells(4).Value
                    oNodeCoureur.Attributes("Classement").Value = DataGridViewCourse.Rows.Item(iDossard).Cells(5).Value
                End If

            End If
        Next
        ' Overwrites the results file in place with all the changes in a single save.
        locXmlCoureur.Save(Path)

        ' Undoes the disabling done in FormCourseChrono_Load and brings the main menu back to the
        ' front.
        FormMenuGENE.Enabled = True : FormMenuGENE.Activate()
        ' Called only after the save, with the same category, so it runs once the updated results
        ' file is on disk.
        Module_ClassementIndividuel.Calcul_ClassInd(locCategorie)
    End Sub
End Class
