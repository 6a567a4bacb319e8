''' <summary>
''' Lets the user assign a series to each runner of one category. On load, it fills a grid from
''' LstCoureurs.xml with bib, formatted name, club and category, and leaves only the series column
''' editable. It then takes each row's current series from a second XML file, found by its bib under
''' the same category node, and sizes the window to fit the columns. On closing, it writes every
''' row's series back to that second file. The main menu form is disabled while this form is open
''' and re-enabled in a Finally block, so it comes back even if loading or saving the file throws.
''' </summary>
Public Class FormCourseSerie

    Private locCategorie As String
    Private locNameFicXml As String

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        locCategorie = ""
        ' With empty category and file name, the XPath queries built later have no category
        ' segment, so this constructor relies on the fields being set some other way before use.
        locNameFicXml = ""

    End Sub
    Public Sub New(ByRef pVariable1 As String, ByRef pVariable2 As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        locCategorie = pVariable1
        ' The file actually read and written drops the "_S_" marker, so a name like "Course_S_A"
        ' opens "Course_A.xml" in the data directory.
        locNameFicXml = pVariable2.Replace("_S_", "_") 'On ecrase la partie _S_ du nom du fichier XML pour le chargement
    End Sub

    Private Sub FormCourseSerie_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The menu stays disabled until FormClosing re-enables it, which makes this window
        ' effectively modal.
        FormMenuGENE.Enabled = False
        Activate()
        CenterToScreen()
        Me.Text = "Saisie des Séries : " + locCategorie
    End Sub

    Private Sub DataGridViewCourse_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim i As Integer
        Dim DataGridViewCourseNoScrollbar As VScrollBar
        Dim colj
        Dim coli

        DataGridViewCourse.ReadOnly = False
        DataGridViewCourse.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCourse.AllowUserToResizeColumns = False
        DataGridViewCourse.AllowUserToResizeRows = False
        DataGridViewCourse.AllowUserToAddRows = False

        'Chargement de la Police du Fichier Resultat
        DataGridViewCourse.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 14, FontStyle.Bold, GraphicsUnit.Pixel)
        DataGridViewCourse.RowsDefaultCellStyle.Font = New Font("Arial", 12, FontStyle.Regular, GraphicsUnit.Pixel)

        ' Columns are addressed both by Name and by index 0 and 4 in FormClosing, so their order
        ' must stay as set here.
        DataGridViewCourse.ColumnCount = 5

        DataGridViewCourse.Columns(0).Name = "Dossard"
        DataGridViewCourse.Columns(0).HeaderText = "DOSSARD"
        DataGridViewCourse.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        DataGridViewCourse.Columns(0).ReadOnly = True

        DataGridViewCourse.Columns(1).Name = "Coureur"
        DataGridViewCourse.Columns(1).HeaderText = "COUREUR"
        DataGridViewCourse.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCourse.Columns(1).ReadOnly = True

        DataGridViewCourse.Columns(2).Name = "Club"
        DataGridViewCourse.Columns(2).HeaderText = "CLUB"
        DataGridViewCourse.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        DataGridViewCourse.Columns(2).ReadOnly = True

        DataGridViewCourse.Columns(3).Name = "Categorie"
        DataGridViewCourse.Columns(3).HeaderText = "CATEGORIE"
        DataGridViewCourse.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        DataGridViewCourse.Columns(3).ReadOnly = True

        DataGridViewCourse.Columns(4).Name = "Serie"
        DataGridViewCourse.Columns(4).HeaderText = "SERIE"
        DataGridViewCourse.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        DataGridViewCourse.Columns(4).ReadOnly = False

        DataGridViewCourse.AutoResizeColumns()


        'Chargement des Coureurs d'une Categorie depuis le fichier LstCoureurs.xml
        Dim XmlDocumentInscript As Xml.XmlDocument
        Dim XmlNodeCoureur As Xml.XmlNode

        XmlDocumentInscript = New Xml.XmlDocument
        XmlDocumentInscript.Load(FormMenuGENE.sGlobalDirectoryPathDATA & "\LstCoureurs.xml")

        For Each XmlNodeCoureur In XmlDocumentInscript.SelectNodes("//COUREURS/" + locCategorie + "/Coureur")
            ' The bib is stored as an Integer, so the later sort is numeric (9 before 10). Only
            ' the first letter of the first name is uppercased and the rest is lowercased, so
            ' "nom" + "jEAN" becomes "nom Jean".
            DataGridViewCourse.Rows.Add(CInt(XmlNodeCoureur.Attributes("Dossard").Value),
                                        XmlNodeCoureur.Attributes("Nom").Value + " " +
                                        Strings.Left(XmlNodeCoureur.Attributes("Prenom").Value, 1).ToUpper +
                                        Mid(XmlNodeCoureur.Attributes("Prenom").Value, 2).ToLower,
                                        XmlNodeCoureur.Attributes("Club").Value,
                                        XmlNodeCoureur.Attributes("Categorie").Value)
        Next

        'ZONE CONTROLES DE SAISIE
        Dim XmlDocumentChrono As Xml.XmlDocument
        Dim XmlNodeClass As Xml.XmlNode
        XmlDocumentChrono = New Xml.XmlDocument
        XmlDocumentChrono.Load(FormMenuGENE.sGlobalDirectoryPathDATA & "\" + locNameFicXml + ".xml")

        For Each coli In DataGridViewCourse.Rows
            ' Each bib in the grid must exist under the category in the series file and carry a
            ' Serie attribute; otherwise XmlNodeClass is Nothing and reading its attributes
            ' throws.
            XmlNodeClass = XmlDocumentChrono.SelectSingleNode("/COUREURS/" + locCategorie + "/Coureur[@Dossard='" & coli.Cells("Dossard").value & "']")
            coli.Cells("Serie").value = XmlNodeClass.Attributes("Serie").Value
        Next

        For i = 0 To DataGridViewCourse.Rows.Count - 1
            'Coloration des Categories -XX-F effectuee ici car sinon cela bug pour le recalcul de l'ordre a l'arrivee
            If Not DataGridViewCourse.Rows(i).Cells("Categorie").Value Is Nothing Then
                ' Any category text containing "-F" turns the whole row pink.
                If DataGridViewCourse.Rows(i).Cells("Categorie").Value.Contains("-F") Then
                    DataGridViewCourse.Rows(i).DefaultCellStyle.BackColor = Color.Pink
                End If
            End If
        Next

        For Each colj In DataGridViewCourse.Columns
            ' Header-click sorting is turned off so the user cannot reorder rows, but the explicit
            ' Sort call below still applies.
            colj.SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        DataGridViewCourse.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        DataGridViewCourse.ColumnHeadersHeight = 40
        DataGridViewCourse.Sort(DataGridViewCourse.Columns("Dossard"), System.ComponentModel.ListSortDirection.Ascending)

        'Evalue la largeur de la datagridview de chrono
        Dim tColumnsWidth As Integer
        tColumnsWidth = 0
        For indexColumns = 0 To DataGridViewCourse.ColumnCount - 1
            ' The widths read here are those produced by AutoResizeColumns, since only the runner
            ' column auto-sizes afterwards.
            tColumnsWidth = tColumnsWidth + DataGridViewCourse.Columns(indexColumns).Width
        Next

        DataGridViewCourse.ScrollBars = ScrollBars.Vertical
        DataGridViewCourseNoScrollbar = DataGridViewCourse.Controls.OfType(Of VScrollBar)().SingleOrDefault()
        ' The grid gets 19 extra pixels when the vertical scrollbar is shown and 3 when it is not,
        ' and the form adds 20 more; columns totalling 500 give a 519-wide grid in a 539-wide
        ' form.
        If DataGridViewCourseNoScrollbar.Visible Then
            Me.Width = tColumnsWidth + 19 + 20
            DataGridViewCourse.Width = tColumnsWidth + 19
        Else
            Me.Width = tColumnsWidth + 3 + 20
            DataGridViewCourse.Width = tColumnsWidth + 3
        End If

        CenterToScreen()

    End Sub

    Private Sub FormCourseSerie_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Dim XmlDocumentChrono As Xml.XmlDocument
        Dim XmlNodeClass As Xml.XmlNode
        Dim strChemin As String ' Chemin et nom du fichier

        Try
        XmlDocumentChrono = New Xml.XmlDocument
        strChemin = FormMenuGENE.sGlobalDirectoryPathDATA & "\" + locNameFicXml + ".xml"
        XmlDocumentChrono.Load(strChemin)
        For j = 0 To DataGridViewCourse.RowCount - 1
            ' Rows are matched back to XML nodes by bib, so the sorted row order does not matter.
            XmlNodeClass = XmlDocumentChrono.SelectSingleNode("/COUREURS/" + locCategorie + "/Coureur[@Dossard='" & DataGridViewCourse.Rows(j).Cells(0).Value & "']")
            ' Convert.ToString turns an empty cell into an empty string, so a cleared series is
            ' saved as "" rather than failing.
            XmlNodeClass.Attributes("Serie").Value = Convert.ToString(DataGridViewCourse.Rows(j).Cells(4).Value)
        Next
        XmlDocumentChrono.Save(strChemin)
        Finally
        ' Runs whether or not the save succeeded, so a failed load or save does not leave the menu
        ' locked.
        FormMenuGENE.Enabled = True
        FormMenuGENE.Activate()
        End Try
    End Sub

End Class
