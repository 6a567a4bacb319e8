Imports System.Xml

''' <summary>
''' Formulaire de saisie des résultats pour les courses (les champs seront prérempli en fonction de la serie)
''' </summary>
''' <remarks>Le filtrage s'effectue selon le type de course, la catégorie et la serie.</remarks>
Public Class FormCoursePlace

   Private locCategorie As String
   Private locNameFicXml As String
   Private locTypeCourse As String
   Private locSerie As String
   Private locNbSerie As Integer

   Private FormLstDossard As New Form
   Private labelDossard As TextBox
   Private locBeforeDossard As Integer
   Private IsSel As Boolean = True
   Private IsError As Boolean = False
   Private IsRow As Integer = 0
   Private FermetureWindowsForm As Boolean = True

   ''' <summary>
   ''' Constructeur par défaut (concerne par principe l'initialisation des variables des tables de VBA)
   ''' </summary>
   ''' <remarks></remarks>
   Public Sub New()

      ' Cet appel est requis par le concepteur.
      InitializeComponent()

      ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
      locCategorie = ""
      locNameFicXml = ""
      locTypeCourse = ""
      locSerie = ""
      locNbSerie = 0

   End Sub

    ''' <summary>
    ''' Constructeur avec les initialisations des variables pour le bon fonctionnement de la form
    ''' </summary>
    ''' <param name="pVariable1">Variable contenant la categorie dont je veux afficher les coureurs</param>
    ''' <param name="pVariable2">Variable contenant le fichier xml des coureurs de la course dont je veux afficher les coureurs</param>
    ''' <param name="pVariable3">Variable contenant le type de course</param>
    ''' <param name="pVariable4">Variable contenant la serie de la catégorie dont je veux afficher les coureurs</param>
    ''' <param name="pVariable5">Variable contenant le nombre de serie de la course dont je veux afficher les coureurs</param>
    ''' <remarks></remarks>
    Public Sub New(ByRef pVariable1 As String, ByRef pVariable2 As String, ByRef pVariable3 As String, ByRef pVariable4 As String, ByRef pVariable5 As Integer)

      ' Cet appel est requis par le concepteur.
      InitializeComponent()

      ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
      locCategorie = pVariable1
      locNameFicXml = pVariable2
      locTypeCourse = pVariable3
      locSerie = pVariable4
      locNbSerie = pVariable5

   End Sub

   ''' <summary>
   ''' Permet d'ajouter un titre (course + catégorie + serie) avec centrage. Création de la 2eme fenetre qui va lister 
   ''' les dossards (pour jouer avec les couleurs : http://www.tutorialspoint.com/vb.net/vb.net_colors.htm   </summary>
   ''' <param name="sender"></param>
   ''' <param name="e"></param>
   ''' <remarks></remarks>
   Private Sub FormCoursePlace_Load(sender As Object, e As EventArgs) Handles MyBase.Load

      ' The main menu stays disabled until a close succeeds.
      FormMenuGENE.Enabled = False

      Me.Activate()
      Me.CenterToScreen()
      ' The heat is shown only when one is set and the race has at least two heats.
      If String.IsNullOrEmpty(locSerie) Or locNbSerie < 2 Then
         Me.Text = "Saisie Résultats " & locTypeCourse & " : " & locCategorie
      Else
         Me.Text = "Saisie Résultats " & locTypeCourse & " : " & locCategorie & " (Serie " & locSerie & ")"
      End If

      ' Without a control box, the board is closed only from this form, when results are saved.
      FormLstDossard.ControlBox = False
      FormLstDossard.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
      FormLstDossard.Show()

   End Sub

   ''' <summary>
   ''' Permet :
   ''' - d'aligner le texte de la datagrid les colonnes et les entetes
   ''' - de créer les colonnes (nom de la colonne, largeur, 
   ''' - de remplir la datagrid avec les données du fichier xml
   ''' - d'afficher le dossard des coureurs dans la 2eme window qui lui est dediée
   ''' - de colorier en rose les lignes du féminin
   ''' - de redimensionner la window si la customfield "RaceNumber" est plus longue que la largeur de la window.
   ''' </summary>
   ''' <param name="sender"></param>
   ''' <param name="e"></param>
   ''' <remarks></remarks>
   Private Sub DataGridViewCourse_Load(sender As Object, e As EventArgs) Handles MyBase.Load

      ' The designer sets the grid read-only. Here only the bib column is made editable.
      Me.DataGridViewCourse.ReadOnly = False

      Me.DataGridViewCourse.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
      Me.DataGridViewCourse.AllowUserToResizeColumns = False
      Me.DataGridViewCourse.AllowUserToResizeRows = False
      Me.DataGridViewCourse.AllowUserToAddRows = False
      Me.DataGridViewCourse.ColumnHeadersDefaultCellStyle.Font = New Drawing.Font("Arial", 14, FontStyle.Bold Or FontStyle.Regular, GraphicsUnit.Pixel)
      Me.DataGridViewCourse.RowsDefaultCellStyle.Font = New Drawing.Font("Arial", 12, FontStyle.Regular, GraphicsUnit.Pixel)

      ' Other handlers address cells by index 0 to 3, so this column order must stay. Reordering
      ' by the user changes only the display order.
      Me.DataGridViewCourse.ColumnCount = 5

      Me.DataGridViewCourse.Columns(0).Name = "Dossard"
      Me.DataGridViewCourse.Columns(0).HeaderText = "DOSSARD"
      Me.DataGridViewCourse.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
      Me.DataGridViewCourse.Columns(0).ReadOnly = False

      Me.DataGridViewCourse.Columns(1).Name = "Coureur"
      Me.DataGridViewCourse.Columns(1).HeaderText = "COUREUR"
      ' The name column follows the longest name, so the form width is recomputed after each
      ' entry.
      Me.DataGridViewCourse.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
      Me.DataGridViewCourse.Columns(1).ReadOnly = True

      Me.DataGridViewCourse.Columns(2).Name = "Club"
      Me.DataGridViewCourse.Columns(2).HeaderText = "CLUB"
      Me.DataGridViewCourse.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
      Me.DataGridViewCourse.Columns(2).ReadOnly = True

      Me.DataGridViewCourse.Columns(3).Name = "Categorie"
      Me.DataGridViewCourse.Columns(3).HeaderText = "CATEGORIE"
      Me.DataGridViewCourse.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
      Me.DataGridViewCourse.Columns(3).ReadOnly = True

      Me.DataGridViewCourse.Columns(4).Name = "Classement"
      Me.DataGridViewCourse.Columns(4).HeaderText = "PLACE"
      Me.DataGridViewCourse.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
      Me.DataGridViewCourse.Columns(4).ReadOnly = True

      Me.DataGridViewCourse.AutoResizeColumns()


      Dim xdocCoureur As New XmlDocument
      ' With no resolver, loading does not fetch external DTDs or entities.
      xdocCoureur.XmlResolver = Nothing
      xdocCoureur.Load(FormMenuGENE.sGlobalDirectoryPathDATA & "\LstCoureurs.xml")

      Dim xdocCourse As New XmlDocument
      xdocCourse.XmlResolver = Nothing
      xdocCourse.Load(FormMenuGENE.sGlobalDirectoryPathDATA & "\" & locNameFicXml & ".xml")

      Dim xnoeListCourseurs As XmlNode

      ' création de la 2eme form (contenant les n° de dossard de la listbox)

      Dim labelDossardXLocation As Integer = 0
      Dim labelDossardYLocation As Integer = 0
      Dim labelDossardNumber As Integer = 0

      ' Starting at zero size with AutoSize lets the board grow to fit the tiles.
      FormLstDossard.Width = 0
      FormLstDossard.Height = 0
      FormLstDossard.AutoSize = True

      Dim GoodSerie As Boolean = False

      ' The category is used as an element name in the XPath, so it must be a valid XML name.
      For Each xnoeListCourseurs In xdocCourse.SelectNodes("//COUREURS/" & locCategorie & "/Coureur")
         GoodSerie = False
         If String.IsNullOrEmpty(locSerie) Then
            GoodSerie = True
         Else
            ' When a heat is set, every Coureur needs a Serie attribute. Without it, Attributes
            ' returns Nothing and reading Value throws.
            If xnoeListCourseurs.Attributes("Serie").Value = locSerie Then
               GoodSerie = True
            End If
         End If
         If GoodSerie Then
            labelDossardNumber = labelDossardNumber + 1
            labelDossard = New TextBox
            ' Tiles are found by this name when bibs are coloured or freed.
            labelDossard.Name = "DOS-" & xnoeListCourseurs.Attributes("Dossard").Value
            labelDossard.Text = xnoeListCourseurs.Attributes("Dossard").Value
            labelDossard.Top = labelDossardYLocation
            labelDossard.Left = labelDossardXLocation
            labelDossard.Width = 40
            labelDossard.Height = 40
            labelDossard.TextAlign = HorizontalAlignment.Center
            labelDossard.BackColor = Color.White
            labelDossard.ReadOnly = True
            FormLstDossard.Controls.Add(labelDossard)
            ' Tiles wrap every 20 bibs. The 20th tile sends the next one back to X 0 and down 40
            ' pixels, so a full line of tiles is 800 pixels wide.
            If labelDossardNumber / 20 = CInt(labelDossardNumber / 20) Then
               labelDossardYLocation = labelDossardYLocation + labelDossard.Height
               labelDossardXLocation = 0
            Else
               labelDossardXLocation = labelDossardXLocation + labelDossard.Width
            End If
         End If
      Next
      ' création du X nombre de lignes (correspondant au nombre de coureurs)
      For idxRace As Integer = 1 To labelDossardNumber
         ' There is one row per rider of the heat, numbered from place 1. A row is prefilled only
         ' when a rider already holds that place in the course file.
         Dim xnoeCoureur As XmlNode
         If String.IsNullOrEmpty(locSerie) Then
            xnoeCoureur = xdocCourse.SelectSingleNode("/COUREURS/" & locCategorie & "/Coureur[@Classement='" & idxRace & "']")
         Else
            xnoeCoureur = xdocCourse.SelectSingleNode("/COUREURS/" & locCategorie & "/Coureur[@Classement='" & idxRace & "' and @Serie='" & locSerie & "']")
         End If
         If xnoeCoureur Is Nothing Then
            Me.DataGridViewCourse.Rows.Add("", "", "", "", idxRace)
         Else
            Me.DataGridViewCourse.Rows.Add(CInt(xnoeCoureur.Attributes("Dossard").Value), "", "", "", CInt(xnoeCoureur.Attributes("Classement").Value))
         End If
      Next

      ' join le fichier xml des coureurs et le fichier xml de la course pour remplir les champs

      For Each RowRace In Me.DataGridViewCourse.Rows
         If String.IsNullOrEmpty(RowRace.Cells("Dossard").value) Then
            RowRace.Cells("Coureur").value = ""
            RowRace.Cells("Club").value = ""
            RowRace.Cells("Categorie").value = ""
         Else
            Dim xnoeListCoureur As XmlNode = xdocCoureur.SelectSingleNode("/COUREURS/" & locCategorie & "/Coureur[@Dossard='" & RowRace.Cells("Dossard").value & "']")
            ' The surname comes first, then the first name with its first letter upper case and
            ' the rest lower case.
            RowRace.Cells("Coureur").value = xnoeListCoureur.Attributes("Nom").Value & " " + Strings.Left(xnoeListCoureur.Attributes("Prenom").Value, 1).ToUpper & Mid(xnoeListCoureur.Attributes("Prenom").Value, 2).ToLower
            RowRace.Cells("Club").value = xnoeListCoureur.Attributes("Club").Value
            RowRace.Cells("Categorie").value = xnoeListCoureur.Attributes("Categorie").Value
            ' Prefilled bibs are marked as already placed, so typing one again counts as a
            ' duplicate.
            FormLstDossard.Controls("DOS-" & xnoeListCoureur.Attributes("Dossard").Value).BackColor = Color.GreenYellow
         End If
      Next

      ' entourer de rose les lignes correspondant aux féminines

      For row As Integer = 0 To Me.DataGridViewCourse.Rows.Count - 1
         If Not Me.DataGridViewCourse.Rows(row).Cells("Categorie").Value Is Nothing Then
            ' A category containing "-F" marks a girls' category, and the row is shown pink.
            If Me.DataGridViewCourse.Rows(row).Cells("Categorie").Value.Contains("-F") Then
               Me.DataGridViewCourse.Rows(row).DefaultCellStyle.BackColor = Color.Pink
            End If
         End If
      Next

      ' Permet de ne plus pouvoir trier les colonnes (bug)
      For Each colonne In Me.DataGridViewCourse.Columns
         ' Rows must stay in place order, because the change handler turns Classement minus one
         ' into a row index.
         colonne.SortMode = DataGridViewColumnSortMode.NotSortable
      Next

      Me.DataGridViewCourse.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
      Me.DataGridViewCourse.ColumnHeadersHeight = 40
      Me.DataGridViewCourse.Sort(Me.DataGridViewCourse.Columns("Classement"), System.ComponentModel.ListSortDirection.Ascending)

      'Redimensionner la window si la customfield "RaceNumber" est plus longue que la largeur de la window.
      Dim LargeurDesColonnes As Integer = 0
      For idxColumn As Integer = 0 To Me.DataGridViewCourse.ColumnCount - 1
         LargeurDesColonnes = LargeurDesColonnes + Me.DataGridViewCourse.Columns(idxColumn).Width
      Next
      Me.DataGridViewCourse.ScrollBars = ScrollBars.Vertical
      Dim myScroll As VScrollBar = Me.DataGridViewCourse.Controls.OfType(Of VScrollBar)().SingleOrDefault()
      If myScroll.Visible = True Then
         ' 19 pixels leave room for the vertical scroll bar and 20 for the form frame. Columns
         ' totalling 600 pixels give a 639-pixel form with the scroll bar and 623 without.
         Me.Width = LargeurDesColonnes + 19 + 20
         Me.DataGridViewCourse.Width = LargeurDesColonnes + 19
      Else
         Me.Width = LargeurDesColonnes + 3 + 20
         Me.DataGridViewCourse.Width = LargeurDesColonnes + 3
      End If
      Me.CenterToScreen()
      ' positionne la 2eme form au bon endroit
      FormLstDossard.Top = Me.Top + Me.Height + 2
      ' This places the board 2 pixels under this window, centred horizontally.
      FormLstDossard.Left = Me.Left + (Me.Width - FormLstDossard.Width) / 2

   End Sub

   ''' <summary>
   ''' Permet de récupérer la valeur AVANT modification de la cellule pour pouvoir la supprimer dans le DataGridViewCourse_CellValueChanged
   ''' </summary>
   ''' <param name="sender"></param>
   ''' <param name="e"></param>
   ''' <remarks></remarks>
   Private Sub DataGridViewCourse_CellValueBeforeChanged(sender As Object, e As DataGridViewCellCancelEventArgs) Handles DataGridViewCourse.CellBeginEdit

      Dim currentLine As Integer = e.RowIndex
      Dim currentColumn As Integer = e.ColumnIndex
      ' Not applies to the comparison only, so the test reads "not the header row, and the bib
      ' column".
      If Not currentLine = -1 And currentColumn = 0 Then
         'lorsque le textBox a été effacé ou contient une erreur, alors le contenu avant modification correspond à un dossard vide => il n'y a rien a supprimer dans la listBox.
         If String.IsNullOrEmpty(Convert.ToString(DataGridViewCourse.Rows(currentLine).Cells(0).Value)) Or (Not String.IsNullOrEmpty(DataGridViewCourse.Rows(currentLine).Cells(0).ErrorText)) _
            AndAlso Not DataGridViewCourse.Rows(currentLine).Cells(0).ErrorText = "ERROR 01003 : le dossard a été saisie au moins 2 fois" Then
            ' This branch is reached when the cell is empty, or when it carries an error other
            ' than the duplicate one, because And binds tighter than Or in the test above. Such a
            ' value never marked the board, so there is nothing to free. A duplicated bib is kept
            ' so that editing it can release the other row that shares it.
            locBeforeDossard = 0
         Else
            ' The cell holds a valid bib here. It is kept so its tile can be freed once the new
            ' value is in.
            locBeforeDossard = DataGridViewCourse.Rows(currentLine).Cells(0).Value
         End If
      End If


   End Sub

   ''' <summary>
   ''' Permet :
   ''' - de vérifier la donnée saisie dans le champ correspondant au dossard
   ''' - de vérifier et de signaler (ERROR 01003) si le n° de dossard a été saisie deux fois
   ''' - de récupérer la catégorie et le nom du coureur (fonction de son dossard) dans le fichier xml de la course et de l'afficher dans la datagrid course
   ''' </summary>
   ''' <param name="sender"></param>
   ''' <param name="e"></param>
   ''' <remarks></remarks>
   Private Sub DataGridViewCourse_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewCourse.CellValueChanged

      Dim currentLine As Integer = e.RowIndex
      ' Filling columns 1 to 3 inside this handler raises it again. Only the bib column test below
      ' keeps that from recursing.
      Dim currentColumn As Integer = e.ColumnIndex
      Dim previousLine As Integer = 0
      Dim previousNewLine As Integer = 0

      Dim xdocCoureur As New XmlDocument
      xdocCoureur.XmlResolver = Nothing
      xdocCoureur.Load(FormMenuGENE.sGlobalDirectoryPathDATA & "\LstCoureurs.xml")

      Dim xnoeListCoureur As XmlNode

      ' Si la case (dossard) est modifiée en en dehors de l'entete des colonnes et en première colone :
      If Not currentLine = -1 And currentColumn = 0 Then

         ' est ce que le dossard (modifié) a déja été utilisée pour un autre individu???
         If Not locBeforeDossard = 0 Then

            ' cherche le dossard dans le datagrid (checkListBoxDossard) et dé-colorie en blanc le dossard préalablement sélectionné
            Dim strLstBoxDossard As String = "DOS-" & locBeforeDossard

            ' A green tile means the old bib was placed once, so it is simply freed. Any other
            ' colour means it was red, and the rows still holding it must be recounted.
            If FormLstDossard.Controls(strLstBoxDossard).BackColor = Color.GreenYellow Then
               FormLstDossard.Controls(strLstBoxDossard).BackColor = Color.White
            Else
               ' supprime a nouveau toutes les erreurs dans ses correspondantes si le dossard a été saisie au moins 2 fois: + trouver l'autre ligne (highlight + suppression erreur)
               previousLine = 0
               previousNewLine = 0
               ' The edited cell already holds its new value, so this counts only the other rows
               ' still carrying the old bib. previousNewLine ends on the last of them.
               For Each SearchDossard As DataGridViewRow In DataGridViewCourse.Rows
                  If Not String.IsNullOrEmpty(Convert.ToString(SearchDossard.Cells("Dossard").Value)) And (IsNumeric(SearchDossard.Cells("Dossard").Value)) Then
                     If SearchDossard.Cells("Dossard").Value = locBeforeDossard Then
                        previousLine = previousLine + 1
                        ' The row index is the place minus one. This holds because rows are
                        ' created in place order and sorting is disabled.
                        previousNewLine = SearchDossard.Cells("Classement").Value - 1
                     End If
                  End If
               Next
               ' If no row is left, the tile is freed. If one row is left, that row is no longer a
               ' duplicate and gets its rider back. If two or more are left, they all stay
               ' flagged.
               If previousLine = 0 Then
                  FormLstDossard.Controls(strLstBoxDossard).BackColor = Color.White
               ElseIf previousLine = 1 Then
                  ' cherche le dossard dans le fichier xml pour repasser tout a blanc!
                  xnoeListCoureur = xdocCoureur.SelectSingleNode("/COUREURS/" & locCategorie & "/Coureur[@Dossard='" & locBeforeDossard & "']")
                  ' The surviving row is checked against the rider list as if newly typed, and
                  ' gets its details, row colour and green tile back.
                  If xnoeListCoureur Is Nothing Then
                     DataGridViewCourse.Rows(previousNewLine).Cells(0).ErrorText = "ERROR 01003 : le dossard n'a pas été trouvé dans la liste des coureurs"
                     DataGridViewCourse.Rows(previousNewLine).Cells(1).Value = ""
                     DataGridViewCourse.Rows(previousNewLine).Cells(2).Value = ""
                     DataGridViewCourse.Rows(previousNewLine).Cells(3).Value = ""
                     DataGridViewCourse.Rows(previousNewLine).DefaultCellStyle.BackColor = Color.White
                  Else
                     DataGridViewCourse.Rows(previousNewLine).Cells(0).ErrorText = ""
                     DataGridViewCourse.Rows(previousNewLine).Cells(1).Value = xnoeListCoureur.Attributes("Nom").Value & " " + Strings.Left(xnoeListCoureur.Attributes("Prenom").Value, 1).ToUpper & Mid(xnoeListCoureur.Attributes("Prenom").Value, 2).ToLower
                     DataGridViewCourse.Rows(previousNewLine).Cells(2).Value = xnoeListCoureur.Attributes("Club").Value
                     DataGridViewCourse.Rows(previousNewLine).Cells(3).Value = xnoeListCoureur.Attributes("Categorie").Value
                     If xnoeListCoureur.Attributes("Categorie").Value.Contains("-F") Then
                        DataGridViewCourse.Rows(previousNewLine).DefaultCellStyle.BackColor = Color.Pink
                     Else
                        DataGridViewCourse.Rows(previousNewLine).DefaultCellStyle.BackColor = Color.White
                     End If
                     FormLstDossard.Controls(strLstBoxDossard).BackColor = Color.GreenYellow
                  End If
               Else
                  For Each SearchDossard As DataGridViewRow In DataGridViewCourse.Rows
                     If Not String.IsNullOrEmpty(Convert.ToString(SearchDossard.Cells("Dossard").Value)) And (IsNumeric(SearchDossard.Cells("Dossard").Value)) Then
                        If SearchDossard.Cells("Dossard").Value = locBeforeDossard Then
                           previousLine = SearchDossard.Cells("Classement").Value - 1
                           DataGridViewCourse.Rows(previousLine).Cells(0).ErrorText = "ERROR 01003 : le dossard a été saisie au moins 2 fois"
                           'enlever les autres informations (en cas de problèmes)
                           DataGridViewCourse.Rows(previousLine).Cells(1).Value = ""
                           DataGridViewCourse.Rows(previousLine).Cells(2).Value = ""
                           DataGridViewCourse.Rows(previousLine).Cells(3).Value = ""
                           DataGridViewCourse.Rows(previousLine).DefaultCellStyle.BackColor = Color.White
                        End If
                     End If
                  Next
               End If
            End If
         End If

         ' The old tile has already been handled above, so clearing the cell only blanks the row.
         If String.IsNullOrEmpty(Convert.ToString(DataGridViewCourse.Rows(currentLine).Cells(0).Value)) Then
            'supprime toutes les infos
            DataGridViewCourse.Rows(currentLine).Cells(0).ErrorText = ""
            DataGridViewCourse.Rows(currentLine).Cells(1).Value = ""
            DataGridViewCourse.Rows(currentLine).Cells(2).Value = ""
            DataGridViewCourse.Rows(currentLine).Cells(3).Value = ""
            DataGridViewCourse.Rows(currentLine).DefaultCellStyle.BackColor = Color.White
         ElseIf Not IsNumeric(DataGridViewCourse.Rows(currentLine).Cells(0).Value) Then
            DataGridViewCourse.Rows(currentLine).Cells(0).ErrorText = "ERROR 01003 : le dossard doit être numérique"
            'supprime toutes les infos
            DataGridViewCourse.Rows(currentLine).Cells(1).Value = ""
            DataGridViewCourse.Rows(currentLine).Cells(2).Value = ""
            DataGridViewCourse.Rows(currentLine).Cells(3).Value = ""
            DataGridViewCourse.Rows(currentLine).DefaultCellStyle.BackColor = Color.White
         Else
            ' cherche le dossard dans le fichier xml des coureurs
            xnoeListCoureur = xdocCoureur.SelectSingleNode("/COUREURS/" & locCategorie & "/Coureur[@Dossard='" & CInt(DataGridViewCourse.Rows(currentLine).Cells(0).Value) & "']")
            If xnoeListCoureur Is Nothing Then
               DataGridViewCourse.Rows(currentLine).Cells(0).ErrorText = "ERROR 01003 : le dossard n'a pas été trouvé dans la liste des coureurs"
               DataGridViewCourse.Rows(currentLine).Cells(1).Value = ""
               DataGridViewCourse.Rows(currentLine).Cells(2).Value = ""
               DataGridViewCourse.Rows(currentLine).Cells(3).Value = ""
               DataGridViewCourse.Rows(currentLine).DefaultCellStyle.BackColor = Color.White

            Else
               ' coloré et afficher le dossard dans la form annexe
               Dim strLstBoxDossard As String = "DOS-" & DataGridViewCourse.Rows(currentLine).Cells(0).Value

               ' The rider list covers the whole category, but tiles exist only for the current
               ' heat. A missing tile therefore means the rider runs in another heat.
               If FormLstDossard.Controls(strLstBoxDossard) Is Nothing Then
                  DataGridViewCourse.Rows(currentLine).Cells(0).ErrorText = "ERROR 01003 : le dossard n'a pas été trouvé dans la liste des coureurs de cette serie"
                  DataGridViewCourse.Rows(currentLine).Cells(1).Value = ""
                  DataGridViewCourse.Rows(currentLine).Cells(2).Value = ""
                  DataGridViewCourse.Rows(currentLine).Cells(3).Value = ""
                  DataGridViewCourse.Rows(currentLine).DefaultCellStyle.BackColor = Color.White

               Else
                  ' A green or red tile means the bib already sits on another row. Colours are
                  ' compared by name because they are always set from named colours.
                  If FormLstDossard.Controls(strLstBoxDossard).BackColor.Name = Color.GreenYellow.Name Or FormLstDossard.Controls(strLstBoxDossard).BackColor.Name = Color.Red.Name Then
                     DataGridViewCourse.Rows(currentLine).Cells(0).ErrorText = "ERROR 01003 : le dossard a été saisie au moins 2 fois"
                     DataGridViewCourse.Rows(currentLine).Cells(1).Value = ""
                     DataGridViewCourse.Rows(currentLine).Cells(2).Value = ""
                     DataGridViewCourse.Rows(currentLine).Cells(3).Value = ""
                     DataGridViewCourse.Rows(currentLine).DefaultCellStyle.BackColor = Color.White
                     FormLstDossard.Controls(strLstBoxDossard).BackColor = Color.Red

                     ' cherche la deuxieme ligne avec le même numéro de dossard + surligne et supprime les erreurs
                     previousLine = 0
                     ' Both rows, the edited one included, get the duplicate error. The tile stays
                     ' red until one of them is changed.
                     For Each SearchDossard As DataGridViewRow In DataGridViewCourse.Rows
                        If Not String.IsNullOrEmpty(Convert.ToString(SearchDossard.Cells("Dossard").Value)) And (IsNumeric(SearchDossard.Cells("Dossard").Value)) Then
                           If SearchDossard.Cells("Dossard").Value = DataGridViewCourse.Rows(currentLine).Cells(0).Value Then
                              previousLine = SearchDossard.Cells("Classement").Value - 1
                              DataGridViewCourse.Rows(previousLine).Cells(0).ErrorText = "ERROR 01003 : le dossard a été saisie au moins 2 fois"
                              'enlever les autres informations (en cas de problèmes)
                              DataGridViewCourse.Rows(previousLine).Cells(1).Value = ""
                              DataGridViewCourse.Rows(previousLine).Cells(2).Value = ""
                              DataGridViewCourse.Rows(previousLine).Cells(3).Value = ""
                              DataGridViewCourse.Rows(previousLine).DefaultCellStyle.BackColor = Color.White
                           End If
                        End If
                     Next
                  Else
                     DataGridViewCourse.Rows(currentLine).Cells(0).ErrorText = ""
                     DataGridViewCourse.Rows(currentLine).Cells(1).Value = xnoeListCoureur.Attributes("Nom").Value & " " + Strings.Left(xnoeListCoureur.Attributes("Prenom").Value, 1).ToUpper & Mid(xnoeListCoureur.Attributes("Prenom").Value, 2).ToLower
                     DataGridViewCourse.Rows(currentLine).Cells(2).Value = xnoeListCoureur.Attributes("Club").Value
                     DataGridViewCourse.Rows(currentLine).Cells(3).Value = xnoeListCoureur.Attributes("Categorie").Value

                     If xnoeListCoureur.Attributes("Categorie").Value.Contains("-F") Then
                        DataGridViewCourse.Rows(currentLine).DefaultCellStyle.BackColor = Color.Pink
                     Else
                        DataGridViewCourse.Rows(currentLine).DefaultCellStyle.BackColor = Color.White
                     End If
                     FormLstDossard.Controls(strLstBoxDossard).BackColor = Color.GreenYellow
                  End If
               End If
            End If
         End If

         'Redimensionner la window si la customfield "RaceNumber" est plus longue que la largeur de la window.
         Dim LargeurDesColonnes As Integer = 0
         For idxColumn As Integer = 0 To Me.DataGridViewCourse.ColumnCount - 1
            LargeurDesColonnes = LargeurDesColonnes + Me.DataGridViewCourse.Columns(idxColumn).Width
         Next
         Me.DataGridViewCourse.ScrollBars = ScrollBars.Vertical
         Dim myScroll As VScrollBar = Me.DataGridViewCourse.Controls.OfType(Of VScrollBar)().SingleOrDefault()
         If myScroll.Visible = True Then
            Me.Width = LargeurDesColonnes + 19 + 20
            Me.DataGridViewCourse.Width = LargeurDesColonnes + 19
         Else
            Me.Width = LargeurDesColonnes + 3 + 20
            Me.DataGridViewCourse.Width = LargeurDesColonnes + 3
         End If
      End If

   End Sub

   ''' <summary>
   ''' Permet de contrôler si les résultats sont corrects et de valider le fichier xml (aucune erreur avant de fermer la window)
   ''' </summary>
   ''' <param name="sender"></param>
   ''' <param name="e"></param>
   ''' <remarks></remarks>
   Private Sub FormCoursePlace_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

      ' This local hides the field of the same name. It stays True only when no bib cell has an
      ' error text, and only then are results saved.
      Dim IsError As Boolean = True
      For Each Datarow As DataGridViewRow In DataGridViewCourse.Rows
         If Datarow.Cells("Dossard").ErrorText <> "" Then
            IsError = False
         End If
      Next

      If IsError = True Then
         Dim xValidateDoc As New XmlDocument
         xValidateDoc.XmlResolver = Nothing
         Dim datastr As String = ""
         Dim bGoodSerie As Boolean = False

         Dim fileCourseXml As String = FormMenuGENE.sGlobalDirectoryPathDATA & "\" & locNameFicXml & ".xml"
         xValidateDoc.Load(fileCourseXml)

         Dim xnoeListCourseurs As XmlNode
         For Each xnoeListCourseurs In xValidateDoc.SelectNodes("//COUREURS/" & locCategorie & "/Coureur")
            bGoodSerie = False
            If String.IsNullOrEmpty(locSerie) Then
               bGoodSerie = True
            Else
               If xnoeListCourseurs.Attributes("Serie").Value = locSerie Then
                  bGoodSerie = True
               End If
            End If
            If bGoodSerie Then
               datastr = ""
               For Each coureurRes As DataGridViewRow In DataGridViewCourse.Rows
                  ' The last matching row wins. Duplicated bibs cannot get here, since their error
                  ' text blocks saving.
                  If Convert.ToString(coureurRes.Cells("Dossard").Value) = xnoeListCourseurs.Attributes("Dossard").Value Then
                     datastr = coureurRes.Cells("Classement").Value
                  End If
               Next
               ' A rider with no place gets an empty Classement, and an empty Point when heats are
               ' used. Places removed on this screen are therefore also removed from the file.
               If String.IsNullOrEmpty(datastr) Then
                  xnoeListCourseurs.Attributes("Classement").Value = ""
                  If String.IsNullOrEmpty(locSerie) Then
                  Else
                     xnoeListCourseurs.Attributes("Point").Value = ""
                  End If
               Else
                  xnoeListCourseurs.Attributes("Classement").Value = datastr
                  If String.IsNullOrEmpty(locSerie) Then
                  Else
                     ' Points grow by the heat count for each place, and first place always gets
                     ' 1. With 3 heats, places 1, 2 and 3 give 1, 4 and 7 points. Point is written
                     ' only when a heat is set.
                     xnoeListCourseurs.Attributes("Point").Value = CDbl(datastr) * locNbSerie - (locNbSerie - 1)
                  End If
               End If
            End If
         Next

         ' The file is saved before Calcul_ClassInd is called, so the rankings are computed after
         ' the new places are written.
         xValidateDoc.Save(fileCourseXml)

         'fermer, réactiver la form FormMenuGENE et la focusser
         FormMenuGENE.Enabled = True
         FormMenuGENE.Activate()
         FormLstDossard.Close()

         Calcul_ClassInd(locCategorie)

      Else
         ' Closing is refused while any bib is in error, and the main menu stays disabled.
         e.Cancel = True
         MessageBox.Show("Error 01003 : Veuillez corriger les erreurs", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
      End If

   End Sub

End Class
