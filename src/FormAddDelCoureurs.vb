Imports System.Xml
Imports System.Data.OleDb

''' <summary>
''' Window listing, for one category, the Excel riders not yet registered (AJOUT tab) and the riders
''' registered in LstCoureurs.xml (SUPPRESSION tab). A click on a row registers or removes that
''' rider in LstCoureurs.xml, LstClubs.xml, each checked event file and the Présence column of the
''' sheet.
''' </summary>
Public Class FormAddDelCoureurs
    Sub New()

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        locTRI = "Dossard"
        ' Replaced at each category selection; the click handlers rely on it holding the Excel
        ' rows of the category currently selected.
        datExcelSauv = New DataSet
    End Sub

    ''' <summary>
    ''' Sort key for both grids; it must match a column Name set in the Load handlers.
    ''' </summary>
    Private locTRI As String
    Private datExcelSauv As DataSet

    Private Sub FormAddDelCoureurs_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The main menu stays disabled while this window is open and is enabled again on closing.
        FormMenuGENE.Enabled = False
        Me.Activate()
        Me.CenterToScreen()
    End Sub

    Private Sub FormAddDelCoureurs_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        FormMenuGENE.Enabled = True
        FormMenuGENE.Activate()
    End Sub

    Private Sub ComboBoxCategories_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim vKvp As KeyValuePair(Of String, Integer)

        ComboBoxCategories.SelectedIndex = -1
        ComboBoxCategories.Items.Clear()
        ComboBoxCategories.Visible = True
        ComboBoxCategories.Enabled = True
        ' Only categories whose value in dictionaryCategories1 is -1 are offered.
        For Each vKvp In FormMenuGENE.dictionaryCategories1
            If vKvp.Value = -1 Then
                ComboBoxCategories.Items.Add(vKvp.Key)
            End If
        Next
        ComboBoxCategories.Font = New Font("Arial", 12, FontStyle.Regular, GraphicsUnit.Pixel)
        ComboBoxCategories.Refresh()
    End Sub

    Private Sub RadioButtonTriDOSSARD_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Attached at Load instead of with Handles; both buttons share one handler.
        AddHandler RadioButtonTriDOSSARD.CheckedChanged, AddressOf OnCheckedChangedRadioButton
    End Sub

    Private Sub RadioButtonTriCLUB_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        AddHandler RadioButtonTriCLUB.CheckedChanged, AddressOf OnCheckedChangedRadioButton
    End Sub

    Private Sub TabControl_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        TabPage1.Text = "AJOUT"
        TabPage2.Text = "SUPPRESSION"
    End Sub

    Private Sub DataGridViewADD_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' DataGridView propre
        DataGridViewADD.RowTemplate.Height = 25
        ' EnableResizing is needed for the header height of 40 to apply; in AutoSize mode an
        ' assigned height is ignored.
        DataGridViewADD.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        DataGridViewADD.ColumnHeadersHeight = 40
        DataGridViewADD.ReadOnly = False
        DataGridViewADD.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewADD.AllowUserToResizeColumns = False
        DataGridViewADD.AllowUserToResizeRows = False
        DataGridViewADD.AllowUserToAddRows = False

        ' DataGridView propre au différents programmes chronométrés
        With DataGridViewADD
            .ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 14, FontStyle.Bold, GraphicsUnit.Pixel)
            .RowsDefaultCellStyle.Font = New Font("Arial", 12, FontStyle.Regular, GraphicsUnit.Pixel)
            ' Columns are created by count and named by position; the Rows.Add calls pass dossard,
            ' name, licence, club, category in that order.
            .ColumnCount = 5
            .Columns(0).Name = "Dossard"
            .Columns("Dossard").HeaderText = "DOSSARD"
            .Columns("Dossard").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("Dossard").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            ' All columns are read-only; a click on a cell is itself the add action.
            .Columns("Dossard").ReadOnly = True
            .Columns(1).Name = "Coureur"
            .Columns("Coureur").HeaderText = "COUREUR"
            .Columns("Coureur").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("Coureur").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns("Coureur").ReadOnly = True
            .Columns(2).Name = "Licence"
            .Columns("Licence").HeaderText = "LICENCE"
            .Columns("Licence").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("Licence").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns("Licence").ReadOnly = True
            .Columns(3).Name = "Club"
            .Columns("Club").HeaderText = "CLUB"
            .Columns("Club").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("Club").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns("Club").ReadOnly = True
            .Columns(4).Name = "Categorie"
            .Columns("Categorie").HeaderText = "CATEGORIE"
            .Columns("Categorie").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("Categorie").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns("Categorie").ReadOnly = True
        End With
    End Sub

    Private Sub DataGridViewDEL_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' DataGridView propre
        DataGridViewDEL.RowTemplate.Height = 25
        DataGridViewDEL.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        DataGridViewDEL.ColumnHeadersHeight = 40
        DataGridViewDEL.ReadOnly = False
        DataGridViewDEL.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewDEL.AllowUserToResizeColumns = False
        DataGridViewDEL.AllowUserToResizeRows = False
        DataGridViewDEL.AllowUserToAddRows = False

        ' DataGridView propre au différents programmes chronométrés
        With DataGridViewDEL
            .ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 14, FontStyle.Bold, GraphicsUnit.Pixel)
            .RowsDefaultCellStyle.Font = New Font("Arial", 12, FontStyle.Regular, GraphicsUnit.Pixel)
            .ColumnCount = 5
            .Columns(0).Name = "Dossard"
            .Columns("Dossard").HeaderText = "DOSSARD"
            .Columns("Dossard").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("Dossard").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns("Dossard").ReadOnly = True
            .Columns(1).Name = "Coureur"
            .Columns("Coureur").HeaderText = "COUREUR"
            .Columns("Coureur").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("Coureur").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns("Coureur").ReadOnly = True
            .Columns(2).Name = "Licence"
            .Columns("Licence").HeaderText = "LICENCE"
            .Columns("Licence").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("Licence").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns("Licence").ReadOnly = True
            .Columns(3).Name = "Club"
            .Columns("Club").HeaderText = "CLUB"
            .Columns("Club").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("Club").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns("Club").ReadOnly = True
            .Columns(4).Name = "Categorie"
            .Columns("Categorie").HeaderText = "CATEGORIE"
            .Columns("Categorie").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("Categorie").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns("Categorie").ReadOnly = True
        End With
    End Sub

    Private Sub ComboBoxCategories_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxCategories.SelectedIndexChanged
        Dim vdocXmlCoureurs As XmlDocument
        Dim vdatExcelSauv As DataSet
        Dim vcnnOleDb As OleDbConnection
        Dim vnodXmlCoureur As Xml.XmlNode
        Dim vewIdColumns As Object
        Dim vnodXmlCoureurALL As Xml.XmlNode
        Dim vintIndiceATraiter As Integer
        Dim vintGlbScroll As Integer
        Dim vscbClassicScroll As VScrollBar

        ' On fait en sorte qu'aucune instance d'Excel soit démarrée pour l'onglet Ajout que l'on va ouvrir 
        Shell("taskkill /F /IM Excel.exe", vbHide)

        ' Initialisation
        Dim locCategorie As String = CStr(ComboBoxCategories.SelectedItem)
        Dim xlRowNumberSauv As String = ""

        ' This handler also runs when the selection is cleared after each add or remove. The
        ' taskkill above ends every Excel.exe process on each call, while the reload runs only
        ' when a category is selected.
        If ComboBoxCategories.SelectedIndex <> -1 Then

            ' Indique à windows que le programme travail, donc curseur inactif
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            ' On vide les DATAGRIDVIEW
            DataGridViewADD.Rows.Clear()
            ' Both grids are rebuilt from scratch on each selection.
            DataGridViewDEL.Rows.Clear()

            ' Objet XMLDocument
            vdocXmlCoureurs = New Xml.XmlDocument
            ' Chargement de la liste des coureurs
            vdocXmlCoureurs.Load(FormMenuGENE.sGlobalDirectoryPathDATA & "\LstCoureurs.xml")

            ' Création d'un dataset
            vdatExcelSauv = New DataSet
            ' Vidage du dataset
            vdatExcelSauv.Clear()
            ' Cleared here, then replaced below by the DataSet filled from the sheet.
            datExcelSauv.Clear()

            ' Creation de la chaine de connexion
            vcnnOleDb = New OleDbConnection("Provider=" & FormMenuGENE.sGlobalProviderOleDb & ";Data Source=" & FormMenuGENE.sGlobalDirectoryPathINFIC & "\LstCoureurs.xls" & ";Extended Properties=""Excel 8.0;HDR=Yes;IMEX=1""")

            ' On ouvre le fichier Excel et l'on traite la feuille de la catégorie
            ' On rempli le dataset 
            Using vcnnOleDb
                ' Remplissage du dataset à partir du fichier Excel
                Using vdapOleDb = New OleDbDataAdapter("select * from [" & ComboBoxCategories.SelectedItem & "$]", vcnnOleDb)
                    ' HDR=Yes takes the first sheet row as column names, and IMEX=1 reads mixed
                    ' columns as text. The sheet is named after the category. Columns are then
                    ' used by position: 0 dossard, 1 nom, 2 prénom, 3 club, 4 année, 5 licence, 6
                    ' catégorie.
                    vdapOleDb.Fill(vdatExcelSauv)
                    ' The field now points at this same DataSet; the click handlers read it to
                    ' find the full Excel row of a dossard.
                    datExcelSauv = vdatExcelSauv
                End Using
            End Using

            ' ---- Etape 1 : ADD (chargement de la liste des coureurs restants dans la Catégorie)
            For vintIndiceATraiter = 0 To vdatExcelSauv.Tables(0).Rows.Count - 1
                ' Rows whose first cell is not numeric, blank ones included, are skipped.
                If IsNumeric(vdatExcelSauv.Tables(0).Rows(vintIndiceATraiter).Item(0).ToString) Then
                    ' A rider appears on the ADD tab only if no Coureur with that dossard exists
                    ' under the category in LstCoureurs.xml. CInt makes the cell text compare with
                    ' the integer text written when adding.
                    vnodXmlCoureur = vdocXmlCoureurs.SelectSingleNode("/COUREURS/" & ComboBoxCategories.SelectedItem & "/Coureur[@Dossard='" & CInt(vdatExcelSauv.Tables(0).Rows(vintIndiceATraiter).Item(0).ToString) & "']")
                    If vnodXmlCoureur Is Nothing Then
                        ' The display name is the first name with only its first letter
                        ' upper-cased, followed by the last name as stored: "aBC" and "XYZ" give
                        ' "Abc XYZ". Values follow the five grid columns in order.
                        DataGridViewADD.Rows.Add(CInt(vdatExcelSauv.Tables(0).Rows(vintIndiceATraiter).Item(0).ToString), _
                        Microsoft.VisualBasic.Left(vdatExcelSauv.Tables(0).Rows(vintIndiceATraiter).Item(2).ToString, 1).ToUpper & Mid(vdatExcelSauv.Tables(0).Rows(vintIndiceATraiter).Item(2).ToString, 2).ToLower & " " & vdatExcelSauv.Tables(0).Rows(vintIndiceATraiter).Item(1).ToString, _
                        FormatLicence(vdatExcelSauv.Tables(0).Rows(vintIndiceATraiter).Item(5).ToString), _
                        vdatExcelSauv.Tables(0).Rows(vintIndiceATraiter).Item(3).ToString, _
                        vdatExcelSauv.Tables(0).Rows(vintIndiceATraiter).Item(6).ToString)

                    End If
                End If
            Next

            ' D.G.R |RAZ| Tri sur colonne et scroll
            For Each vewIdColumns In DataGridViewADD.Columns
                ' vewIdColumns is Object, so SortMode is set by late binding. NotSortable only
                ' disables sorting by header click; the Sort call below still applies the chosen
                ' key.
                vewIdColumns.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

            ' locTRI must equal a column Name, "Dossard" or "Club". Dossards were added as
            ' integers, so they sort numerically.
            DataGridViewADD.Sort(DataGridViewADD.Columns(locTRI), System.ComponentModel.ListSortDirection.Ascending)
            DataGridViewADD.ScrollBars = ScrollBars.Vertical

            TabControl.SelectedTab = TabPage1


            ' ---- Etape 2 : DEL (chargement de la liste des coureurs présents)
            ' Objet XMLDocument
            vdocXmlCoureurs = New Xml.XmlDocument
            ' Chargement de la liste des coureurs
            vdocXmlCoureurs.Load(FormMenuGENE.sGlobalDirectoryPathDATA & "\LstCoureurs.xml")

            ' The DEL tab lists every Coureur of the category in LstCoureurs.xml, whether or not
            ' it is still in the Excel sheet.
            For Each vnodXmlCoureurALL In vdocXmlCoureurs.SelectNodes("//COUREURS/" & ComboBoxCategories.SelectedItem & "/Coureur")
                ' OK Coureur DEL
                DataGridViewDEL.Rows.Add(CInt(vnodXmlCoureurALL.Attributes("Dossard").Value), _
                    Microsoft.VisualBasic.Left(vnodXmlCoureurALL.Attributes("Prenom").Value, 1).ToUpper & Mid(vnodXmlCoureurALL.Attributes("Prenom").Value, 2).ToLower & " " & vnodXmlCoureurALL.Attributes("Nom").Value, _
                    FormatLicence(vnodXmlCoureurALL.Attributes("Licence").Value), _
                    vnodXmlCoureurALL.Attributes("Club").Value, _
                    vnodXmlCoureurALL.Attributes("Categorie").Value)
            Next

            ' D.G.R |RAZ| Tri sur colonne et scroll
            For Each vewIdColumns In DataGridViewDEL.Columns
                vewIdColumns.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

            DataGridViewDEL.Sort(DataGridViewDEL.Columns(locTRI), System.ComponentModel.ListSortDirection.Ascending)
            DataGridViewDEL.ScrollBars = ScrollBars.Vertical

            ' Calcul de la largeur nécessaire pour afficher l'ensemble du ChampPROG
            vintGlbScroll = 0
            For vintIndiceATraiter = 0 To DataGridViewADD.ColumnCount - 1
                vintGlbScroll = vintGlbScroll + DataGridViewADD.Columns(vintIndiceATraiter).Width
            Next

            ' Est-ce coté ADD ou coté DEL qu'il y a la scrollbar ?
            vscbClassicScroll = DataGridViewADD.Controls.OfType(Of VScrollBar)().SingleOrDefault()

            ' Only the ADD grid is resized here; the DEL grid gets its width when its tab is
            ' selected. Example: columns totalling 600 px give a form of 661, a tab control of 631
            ' and a grid of 621 when the scroll bar is enabled, otherwise 643, 611 and 602.
            If vscbClassicScroll.Enabled Then
                Me.Width = vintGlbScroll + 61
                TabControl.Width = vintGlbScroll + 31
                DataGridViewADD.Width = vintGlbScroll + 21
            Else
                Me.Width = vintGlbScroll + 43
                TabControl.Width = vintGlbScroll + 11
                DataGridViewADD.Width = vintGlbScroll + 2
            End If

            ' Déplacement des radiobutons à droite
            GroupBoxTri.Location = New Point(Me.Width - 175, GroupBoxTri.Location.Y)

            Me.CenterToScreen()

            ' ----- Indique à windows que l'on a terminé le traitement, donc curseur actif
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Despite its name this handles Selecting, which is raised before the tab changes.
    ''' e.TabPageIndex is therefore the incoming page, and the sizing uses that page's grid.
    ''' </summary>
    Private Sub TabControl_Selecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles TabControl.Selecting
        Dim locDataGridViewTab As DataGridView
        Dim vintGlbScroll As Integer
        Dim vintIndiceATraiter As Integer
        Dim vscbClassicScroll As VScrollBar

        ' On positionne le VIEWGRID local en fonction du TAB
        Select Case e.TabPageIndex
            Case 0
                locDataGridViewTab = DataGridViewADD
            Case 1
                locDataGridViewTab = DataGridViewDEL
        End Select

        ' Calcul de la largeur nécessaire pour afficher l'ensemble du ChampPROG
        vintGlbScroll = 0
        For vintIndiceATraiter = 0 To locDataGridViewTab.ColumnCount - 1
            vintGlbScroll = vintGlbScroll + locDataGridViewTab.Columns(vintIndiceATraiter).Width
        Next

        ' Est-ce coté ADD ou coté DEL qu'il y a la scrollbar ?
        vscbClassicScroll = locDataGridViewTab.Controls.OfType(Of VScrollBar)().SingleOrDefault()

        If vscbClassicScroll.Enabled Then
            Me.Width = vintGlbScroll + 61
            TabControl.Width = vintGlbScroll + 31
            locDataGridViewTab.Width = vintGlbScroll + 21
        Else
            Me.Width = vintGlbScroll + 43
            TabControl.Width = vintGlbScroll + 11
            locDataGridViewTab.Width = vintGlbScroll + 2
        End If

        ' Déplacement des radiobutons à droite
        GroupBoxTri.Location = New Point(Me.Width - 175, GroupBoxTri.Location.Y)

        Me.CenterToScreen()

    End Sub

    ''' <summary>
    ''' CheckedChanged is raised by the button losing its check as well as by the one gaining it,
    ''' and Checked is not tested, so locTRI takes the value set by the last event raised. Both
    ''' grids are re-sorted in place without reloading.
    ''' </summary>
    Private Sub OnCheckedChangedRadioButton(ByVal sender As Object, ByVal e As EventArgs)
        Dim vradiobtnClicked As RadioButton
        Dim vewIdColumns As Object

        vradiobtnClicked = DirectCast(sender, RadioButton)

        If vradiobtnClicked.Name.Contains("DOSSARD") Then
            locTRI = "Dossard"
        Else
            locTRI = "Club"
        End If

        ' D.G.R |RAZ| Tri sur colonne et scroll
        For Each vewIdColumns In DataGridViewADD.Columns
            vewIdColumns.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        DataGridViewADD.Sort(DataGridViewADD.Columns(locTRI), System.ComponentModel.ListSortDirection.Ascending)

        For Each vewIdColumns In DataGridViewDEL.Columns
            vewIdColumns.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        DataGridViewDEL.Sort(DataGridViewDEL.Columns(locTRI), System.ComponentModel.ListSortDirection.Ascending)
    End Sub

    ' --- Lorsqu'on clique sur le bouton ADD
    Private Sub DataGridViewADD_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewADD.CellClick
        ' A click on any cell of a row adds that rider. The message box only informs and cannot
        ' cancel.
        Dim vintRowIndex As Integer
        Dim vdocValSauve As Boolean
        Dim vstrChemin As String
        Dim vintEquipeComplete As Integer

        ' ---- Etape 1 : Création du ROOT / COUREUR avec le fichier LstCoureurs.xml
        ' ---- Etape 2 : Ajout du ROOT / CLUB (mis à jour le nombre de coureur EXT/LOC) avec le fichier LstClubs.xml
        ' ---- (uniquement si le coureur est marqué CHECKED)
        vintRowIndex = e.RowIndex
        If vintRowIndex < 0 Then Exit Sub
        MsgBox("Ajout du coureur : " & DataGridViewADD.Rows(vintRowIndex).Cells(1).Value & _
               " (" & DataGridViewADD.Rows(vintRowIndex).Cells(0).Value & ")")
        vdocValSauve = False

        Dim vdocXmlAffectation As New Xml.XmlDocument
        vstrChemin = FormMenuGENE.sGlobalDirectoryPathDATA & "\LstCoureurs.xml"
        vdocXmlAffectation.Load(vstrChemin)

        Dim vdocXmlAffectationCoureur As New Xml.XmlDocument
        Dim vdocXmlAffectationPrgEtapCat As New Xml.XmlDocument

        ' Etape 1 : Ajout du ROOT / COUREUR avec le fichier LstCoureurs.xml
        For vintIndiceATraiter As Integer = 0 To datExcelSauv.Tables(0).Rows.Count - 1
            If IsNumeric(datExcelSauv.Tables(0).Rows(vintIndiceATraiter).Item(0).ToString) Then
                If datExcelSauv.Tables(0).Rows(vintIndiceATraiter).Item(0).ToString = DataGridViewADD.Rows(vintRowIndex).Cells(0).Value Then
                    ' The category element must already exist in LstCoureurs.xml; the new Coureur
                    ' is appended under it.
                    Dim vnodRoot As Xml.XmlNode = vdocXmlAffectation.SelectSingleNode("/COUREURS/" & ComboBoxCategories.SelectedItem)

                    Dim vrowCoureurNew As XmlElement = vdocXmlAffectation.CreateElement("Coureur")
                    ' The dossard is stored through CInt, so its text matches the CInt text used
                    ' by the lookups that fill the grids and by removal.
                    vrowCoureurNew.SetAttribute("Dossard", CInt(datExcelSauv.Tables(0).Rows(vintIndiceATraiter).Item(0).ToString))
                    vrowCoureurNew.SetAttribute("Nom", datExcelSauv.Tables(0).Rows(vintIndiceATraiter).Item(1).ToString.ToUpper)
                    vrowCoureurNew.SetAttribute("Prenom", Microsoft.VisualBasic.Left(datExcelSauv.Tables(0).Rows(vintIndiceATraiter).Item(2).ToString, 1).ToUpper & Mid(datExcelSauv.Tables(0).Rows(vintIndiceATraiter).Item(2).ToString, 2).ToLower)
                    vrowCoureurNew.SetAttribute("Club", datExcelSauv.Tables(0).Rows(vintIndiceATraiter).Item(3).ToString.ToUpper)
                    vrowCoureurNew.SetAttribute("Annee", datExcelSauv.Tables(0).Rows(vintIndiceATraiter).Item(4).ToString)
                    vrowCoureurNew.SetAttribute("Licence", datExcelSauv.Tables(0).Rows(vintIndiceATraiter).Item(5).ToString)
                    vrowCoureurNew.SetAttribute("Categorie", datExcelSauv.Tables(0).Rows(vintIndiceATraiter).Item(6).ToString)
                    vrowCoureurNew.SetAttribute("Classement", "")
                    vrowCoureurNew.SetAttribute("Point", "")

                    ' LstCoureurs.xml is saved before the club file and the event files are
                    ' opened, so each file is written on its own. An exception in a later step
                    ' leaves the earlier saves in place.
                    vnodRoot.AppendChild(vrowCoureurNew)
                    ' Sauvegarde du fichier xml LstCoureurs.xml
                    vdocXmlAffectation.Save(vstrChemin)

                    ' Etape 2 : Ajout du ROOT / CLUB (mis à jour le nombre de coureur EXT/LOC) avec le fichier LstClubs.xml
                    ' Mettre à jour le nombre de coureur EXT/LOC dans le fichier 'LstClubs.xml'
                    vstrChemin = FormMenuGENE.sGlobalDirectoryPathDATA & "\LstClubs.xml"
                    vdocXmlAffectationPrgEtapCat.Load(vstrChemin)
                    ' dictionaryCategories2 gives the category's code. The code is used as is for
                    ' the counter attribute in LstClubs.xml, and with "-" turned into "_" inside
                    ' checkbox names, so "BE-G" becomes "BE_G".
                    Dim locPrgEtapCat As String = FormMenuGENE.dictionaryCategories2(CStr(ComboBoxCategories.SelectedItem))
                    Dim locPrgEtapCatEpreuve As String = locPrgEtapCat.Replace("-", "_")

                    Dim vstrNomClub As String = datExcelSauv.Tables(0).Rows(vintIndiceATraiter).Item(3).ToString.ToUpper
                    ' XPath 1.0 literals have no escape, so a name holding an apostrophe is
                    ' wrapped in double quotes instead. No literal can hold a name with both quote
                    ' kinds.
                    Dim vstrGuillemet As String = If(vstrNomClub.Contains("'"), """", "'")
                    Dim vnodXmlClub As Xml.XmlNode = vdocXmlAffectationPrgEtapCat.SelectSingleNode("/CLUBS/Club[@Name=" & vstrGuillemet & vstrNomClub & vstrGuillemet & "]")
                    ' An unknown club is created by cloning the first Club element, so
                    ' LstClubs.xml must already hold at least one Club, and the clone carries
                    ' every attribute of that template. The listed counters are reset to 0 only
                    ' where present; attributes not listed keep the template's values.
                    If vnodXmlClub Is Nothing Then
                        ' Mettre à jour le nombre de coureur EXT/LOC dans le fichier 'LstClubs.xml'
                        vnodXmlClub = vdocXmlAffectationPrgEtapCat.SelectSingleNode("/CLUBS/Club[1]")
                        ' Création d'un élément dans le ROOT / CLUB(xmlEleVirtual)
                        Dim vrowClubNew As XmlElement = vnodXmlClub.CloneNode(True)
                        ' Mise à jour du Attribute 'Name' de ROOT / CLUB(vrowClubNew)
                        vrowClubNew.SetAttribute("Name", datExcelSauv.Tables(0).Rows(vintIndiceATraiter).Item(3).ToString.ToUpper)
                        ' Mise à jour du Attribute 'PL' de ROOT / CLUB(vrowClubNew) 0
                        If vrowClubNew.Attributes("PL") IsNot Nothing Then
                            vrowClubNew.Attributes("PL").Value = 0
                        End If
                        ' Mise à jour du Attribute 'PO' de ROOT / CLUB(vrowClubNew) 0
                        If vrowClubNew.Attributes("PO") IsNot Nothing Then
                            vrowClubNew.Attributes("PO").Value = 0
                        End If
                        ' Mise à jour du Attribute 'PU' de ROOT / CLUB(vrowClubNew) 0
                        If vrowClubNew.Attributes("PU") IsNot Nothing Then
                            vrowClubNew.Attributes("PU").Value = 0
                        End If
                        ' Mise à jour du Attribute 'BE' de ROOT / CLUB(vrowClubNew) 0
                        If vrowClubNew.Attributes("BE") IsNot Nothing Then
                            vrowClubNew.Attributes("BE").Value = 0
                        End If
                        ' Mise à jour du Attribute 'BE-G' de ROOT / CLUB(vrowClubNew) 0
                        If vrowClubNew.Attributes("BE-G") IsNot Nothing Then
                            vrowClubNew.Attributes("BE-G").Value = 0
                        End If
                        ' Mise à jour du Attribute 'BE-F' de ROOT / CLUB(vrowClubNew) 0
                        If vrowClubNew.Attributes("BE-F") IsNot Nothing Then
                            vrowClubNew.Attributes("BE-F").Value = 0
                        End If
                        ' Mise à jour du Attribute 'MI' de ROOT / CLUB(vrowClubNew) 0
                        If vrowClubNew.Attributes("MI") IsNot Nothing Then
                            vrowClubNew.Attributes("MI").Value = 0
                        End If
                        ' Mise à jour du Attribute 'MI-G' de ROOT / CLUB(vrowClubNew) 0
                        If vrowClubNew.Attributes("MI-G") IsNot Nothing Then
                            vrowClubNew.Attributes("MI-G").Value = 0
                        End If
                        ' Mise à jour du Attribute 'MI-F' de ROOT / CLUB(vrowClubNew) 0
                        If vrowClubNew.Attributes("MI-F") IsNot Nothing Then
                            vrowClubNew.Attributes("MI-F").Value = 0
                        End If
                        ' Mise à jour du Attribute 'PP' de ROOT / CLUB(vrowClubNew) 1
                        vrowClubNew.Attributes(locPrgEtapCat).Value = 1

                        ' Condition d'équipe complète : PO - CHR - BE G BE F - MI 
                        If FormMenuGENE.RadioButtonEquipeOUI.Checked Then
                            ' si locPrgEtapCat est strictement égale à une list de test alors vintEquipeComplete = 1 { "PO", "PU", "BE", "BE-G", "MI", "MI-G" } 
                            If locPrgEtapCat = "PO" Or locPrgEtapCat = "PU" Or locPrgEtapCat = "BE" Or locPrgEtapCat = "BE-G" Or locPrgEtapCat = "MI" Or locPrgEtapCat = "MI-G" Then
                                ' The category attribute set just above must exist on the
                                ' template, or Attributes returns Nothing. For a new club the team
                                ' count is 1 for PO, PU, BE, BE-G, MI and MI-G, and 0 for BE-F and
                                ' MI-F, the same categories the full count uses.
                                vrowClubNew.Attributes("EquipeComplete").Value = 1
                            Else
                                vrowClubNew.Attributes("EquipeComplete").Value = 0
                            End If
                        End If

                        ' Création d'un élément dans le ROOT / CLUBS / CLUB(xmlEleVirtual)
                        vnodXmlClub = vdocXmlAffectationPrgEtapCat.SelectSingleNode("/CLUBS")
                        vnodXmlClub.AppendChild(vrowClubNew)
                    Else
                        ' Mettre à jour le nombre de coureur EXT/LOC dans le fichier 'LstClubs.xml'
                        If vnodXmlClub.Attributes(locPrgEtapCat).Value = "" Then
                            ' Mise à jour du Attribute PP de ROOT / CLUBS / CLUB avec 1
                            vnodXmlClub.Attributes(locPrgEtapCat).Value = 1
                        Else
                            ' Mise à jour du Attribute PP de ROOT / CLUBS / CLUB avec (Attribute PP) + 1
                            vnodXmlClub.Attributes(locPrgEtapCat).Value = vnodXmlClub.Attributes(locPrgEtapCat).Value + 1
                        End If

                        ' Condition d'équipe complète : PO - CHR - BE G BE F - MI 
                        If FormMenuGENE.RadioButtonEquipeOUI.Checked Then
                            ' The counter above is raised through late binding: an empty value
                            ' becomes 1 and a stored "2" becomes 3. In the team count, PO, MI and
                            ' MI-G add 1 when non-zero. PU, BE and BE-G add 1 when their value is
                            ' 1 and 2 for any larger value. BE-F and MI-F never count. Example:
                            ' PO=1, PU=3, BE-G=1 and MI-F=2 give 1+2+1 = 4.
                            vintEquipeComplete = 0
                            ' Mise à jour EquipeComplete
                            ' PO
                            If vnodXmlClub.Attributes("PO") IsNot Nothing Then
                                If vnodXmlClub.Attributes("PO").Value <> "" AndAlso vnodXmlClub.Attributes("PO").Value <> 0 Then
                                    vintEquipeComplete += 1
                                End If
                            End If
                            ' PU
                            If vnodXmlClub.Attributes("PU") IsNot Nothing Then
                                If vnodXmlClub.Attributes("PU").Value <> "" AndAlso vnodXmlClub.Attributes("PU").Value <> 0 Then
                                    ' Si PU = 1 le club a 1 départ
                                    ' Si PU = 2 le club a 2 départ
                                    If vnodXmlClub.Attributes("PU").Value = 1 Then
                                        vintEquipeComplete += 1
                                    Else
                                        vintEquipeComplete += 2
                                    End If
                                End If
                            End If
                            ' BE
                            If vnodXmlClub.Attributes("BE") IsNot Nothing Then
                                If vnodXmlClub.Attributes("BE").Value <> "" AndAlso vnodXmlClub.Attributes("BE").Value <> 0 Then
                                    ' Si BE = 1 le club a 1 départ
                                    ' Si BE = 2 le club a 2 départ
                                    If vnodXmlClub.Attributes("BE").Value = 1 Then
                                        vintEquipeComplete += 1
                                    Else
                                        vintEquipeComplete += 2
                                    End If
                                End If
                            End If
                            ' BE-G
                            If vnodXmlClub.Attributes("BE-G") IsNot Nothing Then
                                If vnodXmlClub.Attributes("BE-G").Value <> "" AndAlso vnodXmlClub.Attributes("BE-G").Value <> 0 Then
                                    ' Si BE-G = 1 le club a 1 départ
                                    ' Si BE-G = 2 le club a 2 départ
                                    If vnodXmlClub.Attributes("BE-G").Value = 1 Then
                                        vintEquipeComplete += 1
                                    Else
                                        vintEquipeComplete += 2
                                    End If
                                End If
                            End If
                            ' MI
                            If vnodXmlClub.Attributes("MI") IsNot Nothing Then
                                If vnodXmlClub.Attributes("MI").Value <> "" AndAlso vnodXmlClub.Attributes("MI").Value <> 0 Then
                                    vintEquipeComplete += 1
                                End If
                            End If
                            ' MI-G
                            If vnodXmlClub.Attributes("MI-G") IsNot Nothing Then
                                If vnodXmlClub.Attributes("MI-G").Value <> "" AndAlso vnodXmlClub.Attributes("MI-G").Value <> 0 Then
                                    vintEquipeComplete += 1
                                End If
                            End If
                            ' EquipeComplete is written only when the team option on the main menu
                            ' is checked; otherwise it keeps its previous value.
                            vnodXmlClub.Attributes("EquipeComplete").Value = vintEquipeComplete
                        End If
                    End If

                    ' Sauvegarde du fichier xml LstClubs.xml
                    vdocXmlAffectationPrgEtapCat.Save(vstrChemin)

                    ' On parcourt les programmes en case cochée pour vérifier l'appartenance du coureur à une épreuve
                    For Each vCheckBox As CheckBox In FormMenuGENE.PanelGrilles.Controls.OfType(Of CheckBox)()
                        ' Contains is a substring test, so the code "BE" also matches names built
                        ' from "BE_G" or "BE_F". Only checked boxes without "_S_" are used.
                        ' Removal applies the same filter, so a rider is taken out of the same set
                        ' of event files, provided the boxes have not changed in between.
                        If (vCheckBox.Name.Contains("CheckBox_ROUTE_" & locPrgEtapCatEpreuve) Or vCheckBox.Name.Contains("CheckBox_PISTE_" & locPrgEtapCatEpreuve)) And vCheckBox.Checked And Not vCheckBox.Name.Contains("_S_") Then
                            vstrChemin = FormMenuGENE.sGlobalDirectoryPathDATA & "\" & After(vCheckBox.Name, "CheckBox_") & ".xml"
                            vdocXmlAffectationCoureur.Load(vstrChemin)

                            ' Each event file must already hold an element named after the
                            ' category.
                            vnodRoot = vdocXmlAffectationCoureur.SelectSingleNode("/COUREURS/" & ComboBoxCategories.SelectedItem)

                            Dim vrowCoureurNewEpreuve As XmlElement = vdocXmlAffectationCoureur.CreateElement("Coureur")
                            vrowCoureurNewEpreuve.SetAttribute("Dossard", CInt(datExcelSauv.Tables(0).Rows(vintIndiceATraiter).Item(0).ToString))
                            vrowCoureurNewEpreuve.SetAttribute("Licence", datExcelSauv.Tables(0).Rows(vintIndiceATraiter).Item(5).ToString)

                            ' Branch order matters because every test is a substring match.
                            ' "_VITESSE_P" must be tested before "_VITESSE", and "_CYCLO_P" before
                            ' "_CYCLO_T". Any "CheckBox_ROUTE_..." name contains "_ROUTE", so a
                            ' ROUTE event not caught by an earlier branch falls into the Serie
                            ' branch. A PISTE name that matches no branch gets only Dossard and
                            ' Licence.
                            If vCheckBox.Name.Contains("_JEUX") Then
                                vrowCoureurNewEpreuve.SetAttribute("Temps", "")
                                vrowCoureurNewEpreuve.SetAttribute("P5s", "")
                                vrowCoureurNewEpreuve.SetAttribute("P10s", "")
                                vrowCoureurNewEpreuve.SetAttribute("P30s", "")
                                vrowCoureurNewEpreuve.SetAttribute("TTemps", "")
                                vrowCoureurNewEpreuve.SetAttribute("Classement", "")
                            ElseIf vCheckBox.Name.Contains("_QCM") Then
                                ' QCM
                                vrowCoureurNewEpreuve.SetAttribute("Erreur", "")
                                vrowCoureurNewEpreuve.SetAttribute("Point", "")
                                vrowCoureurNewEpreuve.SetAttribute("Classement", "")
                            ElseIf vCheckBox.Name.Contains("_MECA") Then
                                vrowCoureurNewEpreuve.SetAttribute("Temps", "")
                                vrowCoureurNewEpreuve.SetAttribute("P15sBMP", "")
                                vrowCoureurNewEpreuve.SetAttribute("P15sBMS", "")
                                vrowCoureurNewEpreuve.SetAttribute("P15sRNS", "")
                                vrowCoureurNewEpreuve.SetAttribute("P15sRMMS", "")
                                vrowCoureurNewEpreuve.SetAttribute("P60sRNM", "")
                                vrowCoureurNewEpreuve.SetAttribute("TTemps", "")
                                vrowCoureurNewEpreuve.SetAttribute("Classement", "")
                            ElseIf vCheckBox.Name.Contains("_CYCLO_P") Or vCheckBox.Name.Contains("_VITESSE_P") Then
                                ' Point
                                vrowCoureurNewEpreuve.SetAttribute("Classement", "")
                            ElseIf vCheckBox.Name.Contains("_VITESSE_T") Or vCheckBox.Name.Contains("_VITESSE") Or vCheckBox.Name.Contains("_CYCLO_T") Then
                                ' Temps
                                vrowCoureurNewEpreuve.SetAttribute("Temps", "")
                                vrowCoureurNewEpreuve.SetAttribute("Classement", "")
                            ElseIf vCheckBox.Name.Contains("_ROUTE") Or vCheckBox.Name.Contains("_POINTS") Or vCheckBox.Name.Contains("_SCRATCH") Or vCheckBox.Name.Contains("_ELIMINATION") Then
                                ' New riders of these events start in series A with empty rank and
                                ' points.
                                vrowCoureurNewEpreuve.SetAttribute("Serie", "A")
                                vrowCoureurNewEpreuve.SetAttribute("Classement", "")
                                vrowCoureurNewEpreuve.SetAttribute("Point", "")
                            End If

                            vnodRoot.AppendChild(vrowCoureurNewEpreuve)

                            ' Sauvegarde du fichier xml de l'épreuve
                            vdocXmlAffectationCoureur.Save(vstrChemin)
                        End If
                    Next
                End If
            End If
        Next

        ' ---- Etape 3 : Mise à jour de la colonne "Présence" dans le fichier Excel
        Try
            Dim vcmdRole = New OleDbCommand()
            ' This connection omits IMEX=1, unlike the one used for reading.
            Using vtcnWrite As New OleDbConnection("Provider=" & FormMenuGENE.sGlobalProviderOleDb & ";Data Source=" & FormMenuGENE.sGlobalDirectoryPathINFIC & "\LstCoureurs.xls" & ";Extended Properties=""Excel 8.0;HDR=Yes""")

            vtcnWrite.Open()

            vcmdRole.Connection = vtcnWrite
            ' With HDR=Yes, Présence and Dossard are the sheet's header names and must match them
            ' exactly. Errors here are only shown; the XML files were already saved.
            Dim vstrsql As String = "Update [" & ComboBoxCategories.SelectedItem & "$] set Présence = 'X' where Dossard = " & CInt(DataGridViewADD.Rows(vintRowIndex).Cells(0).Value)

            vcmdRole.CommandText = vstrsql
            vcmdRole.ExecuteNonQuery()

            ' Fermeture de la connexion
            vtcnWrite.Close()
            End Using
        Catch vexError As Exception
            MsgBox(vexError.ToString)
        End Try

        ' Setting the item to Nothing and then back to the saved index makes SelectedIndexChanged
        ' fire twice. The first call, at -1, only runs the taskkill. The second rebuilds both
        ' grids from the files just written. Assigning the same index directly would raise no
        ' event.
        Dim vintRemontee As Integer = ComboBoxCategories.SelectedIndex
        ' Purge des ComboBoxCATEGORIES
        ComboBoxCategories.SelectedItem = Nothing
        ' Rafraichissement des ComboBoxCATEGORIES standard
        ComboBoxCategories.SelectedIndex = vintRemontee
    End Sub

    ' --- Lorsqu'on clique sur le bouton DEL
    Private Sub DataGridViewDEL_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewDEL.CellClick
        ' A click on any cell of a row removes that rider. The message box only informs and cannot
        ' cancel.
        Dim vintRowIndex As Integer
        Dim vdocValSauve As Boolean
        Dim vstrChemin As String
        Dim vstrPrgEtapCat As String
        Dim vstrPrgEtapCatEpreuve As String
        Dim vintPuncLOC As Integer
        Dim vintEquipeComplete As Integer

        ' ---- Etape 4 : Suppression du ROOT / COUREUR avec le fichier LstCoureurs.xml 
        ' ---- Etape 5 : Retrait dans le ROOT / CLUB (mis à jour le nombre de coureur EXT/LOC)
        ' ---- (uniquement si le coureur est marqué CHECKED)
        vintRowIndex = e.RowIndex
        If vintRowIndex < 0 Then Exit Sub
        MsgBox("Suppression du coureur : " & DataGridViewDEL.Rows(vintRowIndex).Cells(1).Value & _
               " (" & DataGridViewDEL.Rows(vintRowIndex).Cells(0).Value & ")")
        vdocValSauve = False

        ' Etape 4 : Suppression du ROOT / COUREUR avec le fichier LstCoureurs.xml
        Dim vnodXmlAffectationPrgEtapCat As Xml.XmlNode
        Dim vnodXmlAffectation As Xml.XmlNode
        Dim vnodXmlAffectationFATHER As Xml.XmlNode
        Dim vdocXmlAffectation As New Xml.XmlDocument
        vstrChemin = FormMenuGENE.sGlobalDirectoryPathDATA & "\LstCoureurs.xml"
        vdocXmlAffectation.Load(vstrChemin)

        ' Aller chercher l'enregistrement à supprimer
        vnodXmlAffectation = vdocXmlAffectation.SelectSingleNode("/COUREURS/" & ComboBoxCategories.SelectedItem & "/Coureur[@Dossard='" & DataGridViewDEL.Rows(vintRowIndex).Cells(0).Value & "']")
        vnodXmlAffectationFATHER = vnodXmlAffectation.ParentNode
        vnodXmlAffectationFATHER.RemoveChild(vnodXmlAffectation)
        ' Sauvegarde du fichier xml
        vdocXmlAffectation.Save(vstrChemin)

        ' Etape 5 : Retrait dans le ROOT / CLUB (mis à jour le nombre de coureur EXT/LOC)
        ' Mettre à jour le nombre de coureur EXT/LOC dans le fichier 'LstClubs.xml'
        Dim vdocXmlAffectationPrgEtapCat As New Xml.XmlDocument
        vstrChemin = FormMenuGENE.sGlobalDirectoryPathDATA & "\LstClubs.xml"
        vdocXmlAffectationPrgEtapCat.Load(vstrChemin)
        vstrPrgEtapCat = FormMenuGENE.dictionaryCategories2(CStr(ComboBoxCategories.SelectedItem))
        vstrPrgEtapCatEpreuve = vstrPrgEtapCat.Replace("-", "_")

        ' Aller chercher l'enregistrement à supprimer
        Dim vstrNomClub As String = CStr(DataGridViewDEL.Rows(vintRowIndex).Cells(3).Value)
        ' Same quoting rule as on adding.
        Dim vstrGuillemet As String = If(vstrNomClub IsNot Nothing AndAlso vstrNomClub.Contains("'"), """", "'")
        vnodXmlAffectationPrgEtapCat = vdocXmlAffectationPrgEtapCat.SelectSingleNode("/CLUBS/Club[@Name=" & vstrGuillemet & vstrNomClub & vstrGuillemet & "]")
        ' The counter is decremented through late binding, so a stored "3" becomes 2. A club
        ' absent from LstClubs.xml is skipped; the rider is still removed from the event files and
        ' from Excel.
        If vnodXmlAffectationPrgEtapCat IsNot Nothing Then
            ' Mise à jour du Attribute PP de ROOT / CLUBS / CLUB avec (Attribute PP) - 1
            vnodXmlAffectationPrgEtapCat.Attributes(vstrPrgEtapCat).Value = vnodXmlAffectationPrgEtapCat.Attributes(vstrPrgEtapCat).Value - 1
            vnodXmlAffectationFATHER = vnodXmlAffectationPrgEtapCat.ParentNode

            ' Test si dernier LOC => correspond au total de tous les LOC
            ' si c'est le cas on supprime la ligne
            vintPuncLOC = 0
            ' vintPuncLOC totals every category counter of the club, BE-F and MI-F included, while
            ' vintEquipeComplete follows the same rule as on adding. Example: after the decrement,
            ' PO=0 and BE-F=1 give a total of 1, so the club stays, with a team count of 0.
            vintEquipeComplete = 0
            If vnodXmlAffectationPrgEtapCat.Attributes("PL") IsNot Nothing Then
                If vnodXmlAffectationPrgEtapCat.Attributes("PL").Value <> "" AndAlso vnodXmlAffectationPrgEtapCat.Attributes("PL").Value <> 0 Then
                    vintPuncLOC += vnodXmlAffectationPrgEtapCat.Attributes("PL").Value
                End If
            End If
            If vnodXmlAffectationPrgEtapCat.Attributes("PO") IsNot Nothing Then
                If vnodXmlAffectationPrgEtapCat.Attributes("PO").Value <> "" AndAlso vnodXmlAffectationPrgEtapCat.Attributes("PO").Value <> 0 Then
                    vintEquipeComplete += 1
                    vintPuncLOC += vnodXmlAffectationPrgEtapCat.Attributes("PO").Value
                End If
            End If
            If vnodXmlAffectationPrgEtapCat.Attributes("PU") IsNot Nothing Then
                If vnodXmlAffectationPrgEtapCat.Attributes("PU").Value <> "" AndAlso vnodXmlAffectationPrgEtapCat.Attributes("PU").Value <> 0 Then
                    ' Si PU = 1 le club a 1 départ
                    ' Si PU = 2 le club a 2 départ
                    If vnodXmlAffectationPrgEtapCat.Attributes("PU").Value = 1 Then
                        vintEquipeComplete += 1
                    Else
                        vintEquipeComplete += 2
                    End If
                    vintPuncLOC += vnodXmlAffectationPrgEtapCat.Attributes("PU").Value
                End If
            End If
            If vnodXmlAffectationPrgEtapCat.Attributes("BE") IsNot Nothing Then
                If vnodXmlAffectationPrgEtapCat.Attributes("BE").Value <> "" AndAlso vnodXmlAffectationPrgEtapCat.Attributes("BE").Value <> 0 Then
                    ' Si BE = 1 le club a 1 départ
                    ' Si BE = 2 le club a 2 départ
                    If vnodXmlAffectationPrgEtapCat.Attributes("BE").Value = 1 Then
                        vintEquipeComplete += 1
                    Else
                        vintEquipeComplete += 2
                    End If
                    vintPuncLOC += vnodXmlAffectationPrgEtapCat.Attributes("BE").Value
                End If
            End If
            If vnodXmlAffectationPrgEtapCat.Attributes("BE-G") IsNot Nothing Then
                If vnodXmlAffectationPrgEtapCat.Attributes("BE-G").Value <> "" AndAlso vnodXmlAffectationPrgEtapCat.Attributes("BE-G").Value <> 0 Then
                    ' Si BE-G = 1 le club a 1 départ
                    ' Si BE-G = 2 le club a 2 départ
                    If vnodXmlAffectationPrgEtapCat.Attributes("BE-G").Value = 1 Then
                        vintEquipeComplete += 1
                    Else
                        vintEquipeComplete += 2
                    End If
                    vintPuncLOC += vnodXmlAffectationPrgEtapCat.Attributes("BE-G").Value
                End If
            End If
            If vnodXmlAffectationPrgEtapCat.Attributes("BE-F") IsNot Nothing Then
                If vnodXmlAffectationPrgEtapCat.Attributes("BE-F").Value <> "" AndAlso vnodXmlAffectationPrgEtapCat.Attributes("BE-F").Value <> 0 Then
                    vintPuncLOC += vnodXmlAffectationPrgEtapCat.Attributes("BE-F").Value
                End If
            End If
            If vnodXmlAffectationPrgEtapCat.Attributes("MI") IsNot Nothing Then
                If vnodXmlAffectationPrgEtapCat.Attributes("MI").Value <> "" AndAlso vnodXmlAffectationPrgEtapCat.Attributes("MI").Value <> 0 Then
                    vintEquipeComplete += 1
                    vintPuncLOC += vnodXmlAffectationPrgEtapCat.Attributes("MI").Value
                End If
            End If
            If vnodXmlAffectationPrgEtapCat.Attributes("MI-G") IsNot Nothing Then
                If vnodXmlAffectationPrgEtapCat.Attributes("MI-G").Value <> "" AndAlso vnodXmlAffectationPrgEtapCat.Attributes("MI-G").Value <> 0 Then
                    vintEquipeComplete += 1
                    vintPuncLOC += vnodXmlAffectationPrgEtapCat.Attributes("MI-G").Value
                End If
            End If
            If vnodXmlAffectationPrgEtapCat.Attributes("MI-F") IsNot Nothing Then
                If vnodXmlAffectationPrgEtapCat.Attributes("MI-F").Value <> "" AndAlso vnodXmlAffectationPrgEtapCat.Attributes("MI-F").Value <> 0 Then
                    vintPuncLOC += vnodXmlAffectationPrgEtapCat.Attributes("MI-F").Value
                End If
            End If

            If FormMenuGENE.RadioButtonEquipeOUI.Checked Then
                vnodXmlAffectationPrgEtapCat.Attributes("EquipeComplete").Value = vintEquipeComplete
            End If

            ' Si dernier LOC => supprimer la ligne du club
            If vintPuncLOC = 0 Then
                ' A club whose counters total 0 is removed from LstClubs.xml, so the next rider
                ' from that club goes through the template clone path again.
                vnodXmlAffectationFATHER.RemoveChild(vnodXmlAffectationPrgEtapCat)
            End If
            ' Sauvegarde du fichier xml
            vdocXmlAffectationPrgEtapCat.Save(vstrChemin)
        End If

        ' On parcourt les programmes en case cochée pour vérifier l'appartenance du coureur à une épreuve
        For Each vCheckBox As CheckBox In FormMenuGENE.PanelGrilles.Controls.OfType(Of CheckBox)()
            If (vCheckBox.Name.Contains("CheckBox_ROUTE_" & vstrPrgEtapCatEpreuve) Or vCheckBox.Name.Contains("CheckBox_PISTE_" & vstrPrgEtapCatEpreuve)) And vCheckBox.Checked And Not vCheckBox.Name.Contains("_S_") Then
                vstrChemin = FormMenuGENE.sGlobalDirectoryPathDATA & "\" & After(vCheckBox.Name, "CheckBox_") & ".xml"
                ' Reuses the LstCoureurs document object; Load replaces its content with the event
                ' file.
                vdocXmlAffectation.Load(vstrChemin)

                ' Coureur ROUTE / PISTE
                ' On cherche le dossard dans chacun des fichiers concernés (Programme / Etape / Catégorie) et on supprime
                vnodXmlAffectation = vdocXmlAffectation.SelectSingleNode("/COUREURS/" & ComboBoxCategories.SelectedItem & "/Coureur[@Dossard='" & DataGridViewDEL.Rows(vintRowIndex).Cells(0).Value & "']")

                ' Test de l'existance du noeud 
                If vnodXmlAffectation IsNot Nothing Then
                    ' Event files without this dossard are left untouched.
                    vnodXmlAffectationFATHER = vnodXmlAffectation.ParentNode
                    vnodXmlAffectationFATHER.RemoveChild(vnodXmlAffectation)
                    ' Sauvegarde du fichier xml
                    vdocXmlAffectation.Save(vstrChemin)
                End If
            End If
        Next

        ' ---- Etape 6 : Mise à jour de la colonne "Présence à Vide" dans le fichier Excel
        Try
            Dim vcmdRole = New OleDbCommand()
            Using vtcnWrite As New OleDbConnection("Provider=" & FormMenuGENE.sGlobalProviderOleDb & ";Data Source=" & FormMenuGENE.sGlobalDirectoryPathINFIC & "\LstCoureurs.xls" & ";Extended Properties=""Excel 8.0;HDR=Yes""")

            vtcnWrite.Open()

            vcmdRole.Connection = vtcnWrite
            ' Clears Présence for the dossard, the reverse of the mark set when adding.
            Dim vstrsql As String = "Update [" & ComboBoxCategories.SelectedItem & "$] set Présence = '' where Dossard = " & CInt(DataGridViewDEL.Rows(vintRowIndex).Cells(0).Value)

            vcmdRole.CommandText = vstrsql
            vcmdRole.ExecuteNonQuery()

            ' Fermeture de la connexion
            vtcnWrite.Close()
            End Using
        Catch vexError As Exception
            MsgBox(vexError.ToString)
        End Try

        Dim vintRemontee As Integer = ComboBoxCategories.SelectedIndex
        ' Purge des ComboBoxCATEGORIES
        ComboBoxCategories.SelectedItem = Nothing
        ' Rafraichissement des ComboBoxCATEGORIES standard
        ComboBoxCategories.SelectedIndex = vintRemontee
    End Sub
End Class
