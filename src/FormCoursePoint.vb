' Shows the runners of one category in a read-only grid, fills in their saved results, and lets
' the user enter each runner's error count through FormQCM. The three constructor strings give the
' category, the results file name and the race type. Only the "QCM" type adds the error, points
' and place columns and runs the entry loop. Loading reads LstCoureurs.xml for the runners and the
' results file for saved values. Each cell click runs the entry loop and then recomputes places,
' and closing writes the three values back to the results file; FormMenuGENE stays disabled from
' Load until FormClosing.
Imports System.Xml
Public Class FormCoursePoint

    ''' <summary>
    ''' Category name, used as the element under COUREURS in the XPath queries on both XML files and
    ''' shown in the window title.
    ''' </summary>
    Private locCategorie As String
    ''' <summary>
    ''' Results file name without folder or .xml extension; the folder always comes from
    ''' FormMenuGENE.sGlobalDirectoryPathDATA.
    ''' </summary>
    Private locNameFicXml As String
    ''' <summary>
    ''' Race type; only "QCM" enables the extra columns, the entry dialog, the ranking and the
    ''' write-back of results.
    ''' </summary>
    Private locTypeCourse As String

    ''' <summary>
    ''' Leaves all three settings empty, so no QCM columns are added and the window title has no
    ''' type or category.
    ''' </summary>
    Sub New()

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        locCategorie = ""
        locNameFicXml = ""
        locTypeCourse = ""
    End Sub
    ''' <summary>
    ''' Arguments are, in order, category, results file name and race type; they are only copied
    ''' into the fields.
    ''' </summary>
    Sub New(ByRef pVariable1 As String, ByRef pVariable2 As String, ByRef pVariable3 As String)

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        locCategorie = pVariable1
        locNameFicXml = pVariable2
        locTypeCourse = pVariable3
    End Sub

    Private Sub FormCoursePoint_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Disables the main menu while this form is open; FormClosing re-enables it, so the two
        ' steps must stay paired.
        FormMenuGENE.Enabled = False
        Me.Activate()
        Me.CenterToScreen()
        Me.Text = "Saisie Résultats " + locTypeCourse + " : " + locCategorie

    End Sub

    Private Sub DataGridViewCourse_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim iWidth As Integer
        Dim VScroll As VScrollBar


        'Gestion des propriétés du DataGridView
        DataGridViewCourse.ReadOnly = True
        DataGridViewCourse.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCourse.AllowUserToResizeColumns = False
        DataGridViewCourse.AllowUserToResizeRows = False
        DataGridViewCourse.AllowUserToAddRows = False
        DataGridViewCourse.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 14, FontStyle.Bold, GraphicsUnit.Pixel)
        DataGridViewCourse.RowsDefaultCellStyle.Font = New Font("Arial", 12, FontStyle.Regular, GraphicsUnit.Pixel)

        DataGridViewCourse.ColumnCount = 4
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

        ' Seven columns for QCM: Classement holds the computed place but is hidden, so it is also
        ' left out of the width sum below.
        If locTypeCourse = "QCM" Then
            DataGridViewCourse.ColumnCount = 7
            DataGridViewCourse.Columns(4).Name = "Erreur"
            DataGridViewCourse.Columns(4).HeaderText = "Nb ERREUR(S)"
            DataGridViewCourse.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            DataGridViewCourse.Columns(4).ReadOnly = True

            DataGridViewCourse.Columns(5).Name = "Point"
            DataGridViewCourse.Columns(5).HeaderText = "POINTS"
            DataGridViewCourse.Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            DataGridViewCourse.Columns(5).ReadOnly = True

            DataGridViewCourse.Columns(6).Name = "Classement"
            DataGridViewCourse.Columns(6).HeaderText = "PLACE"
            DataGridViewCourse.Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            DataGridViewCourse.Columns(6).ReadOnly = True
            DataGridViewCourse.Columns(6).Visible = False

        End If

        DataGridViewCourse.AutoResizeColumns()

        ''*********************************************************************************************
        'Remplissage du DataGridView depuis le fichier xml "LstCoureurs.xml
        ''*********************************************************************************************
        Dim xmlDocLstCoureur As XmlDocument = New XmlDocument()
        xmlDocLstCoureur.Load(FormMenuGENE.sGlobalDirectoryPathDATA + "\LstCoureurs.xml")

        ' Dossard is stored as an Integer, so sorting by it is numeric (2 before 10). The runner
        ' name is Nom followed by Prenom with only its first letter capitalised, so Prenom "jEAN"
        ' gives "Jean".
        For Each nAttr In xmlDocLstCoureur.SelectNodes("//COUREURS/" + locCategorie + "/Coureur")
            DataGridViewCourse.Rows.Add(New Object() {CInt(nAttr.Attributes("Dossard").Value), nAttr.Attributes("Nom").Value + " " + Microsoft.VisualBasic.Left(nAttr.Attributes("Prenom").Value, 1).ToUpper + Microsoft.VisualBasic.Mid(nAttr.Attributes("Prenom").Value, 2).ToLower, nAttr.Attributes("Club").Value, nAttr.Attributes("Categorie").Value})
        Next
        ''*********************************************************************************************

        ''*********************************************************************************************
        'Mise à jour du DataGridView si résultats enregistrés dans le fichier 
        ''*********************************************************************************************
        Dim xmlDocSaisiePts As XmlDocument = New XmlDocument()
        xmlDocSaisiePts.Load(FormMenuGENE.sGlobalDirectoryPathDATA + "\" + locNameFicXml + ".xml")
        Dim CoureurNode As System.Xml.XmlNode
        Dim iCount As Integer

        ' Each grid row is matched by Dossard to a Coureur node in the results file under the same
        ' category. The saved Erreur, Point and Classement values are copied as strings.
        For Each nAttr In DataGridViewCourse.Rows
            CoureurNode = xmlDocSaisiePts.SelectSingleNode("/COUREURS/" + locCategorie + "/Coureur[@Dossard='" & nAttr.Cells("Dossard").value & "']")

            If locTypeCourse = "QCM" Then
                nAttr.Cells("Erreur").value = CoureurNode.Attributes("Erreur").Value
                nAttr.Cells("Point").value = CoureurNode.Attributes("Point").Value
                nAttr.Cells("Classement").value = CoureurNode.Attributes("Classement").Value
            End If
        Next
        ''*********************************************************************************************

        ''*********************************************************************************************
        'Modificationd es couleurs de fond ("Rose") d'une ligne donnée dans le DataGridView
        ''*********************************************************************************************
        For iCount = 0 To DataGridViewCourse.Rows.Count - 1
            ' Rows whose category contains "-F" are tinted pink; the Nothing check covers rows
            ' that have no category value.
            If Not DataGridViewCourse.Rows(iCount).Cells("Categorie").Value Is Nothing Then
                If DataGridViewCourse.Rows(iCount).Cells("Categorie").Value.Contains("-F") Then
                    DataGridViewCourse.Rows(iCount).DefaultCellStyle.BackColor = Color.Pink
                End If
            End If
        Next
        ''*********************************************************************************************

        For Each coll In DataGridViewCourse.Columns
            coll.SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        DataGridViewCourse.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        DataGridViewCourse.ColumnHeadersHeight = 40
        DataGridViewCourse.Sort(DataGridViewCourse.Columns("Dossard"), System.ComponentModel.ListSortDirection.Ascending)

        ''*********************************************************************************************
        'Modifications des dimensions du DataGridView en fonction du contenu
        ''*********************************************************************************************
        iWidth = 0
        ' Only visible columns are summed, so the hidden place column adds no width.
        For iCount = 0 To DataGridViewCourse.ColumnCount - 1
            If DataGridViewCourse.Columns(iCount).Visible = True Then
                iWidth = iWidth + DataGridViewCourse.Columns(iCount).Width
            End If
        Next

        DataGridViewCourse.ScrollBars = ScrollBars.Vertical

        VScroll = DataGridViewCourse.Controls.OfType(Of VScrollBar)().SingleOrDefault()

        ' The grid gets 19 extra pixels when rows overflow and the scrollbar shows, otherwise 3,
        ' and the form is 20 wider than the grid. For example, visible widths totalling 580 give a
        ' 599 grid in a 619 form when scrolling.
        If VScroll.Visible = True Then
            Me.Width = iWidth + 19 + 20
            DataGridViewCourse.Width = iWidth + 19
        Else
            Me.Width = iWidth + 3 + 20
            DataGridViewCourse.Width = iWidth + 3
        End If

        Me.CenterToScreen()
    End Sub

    Private Sub DataGridViewCourse_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewCourse.CellClick
        Dim iRowIndex As Integer
        If e.RowIndex < 0 Then Exit Sub
        iRowIndex = e.RowIndex

        ' Runs from the clicked row forward. Each pass opens FormQCM modally for one runner, and
        ' the dialog's MyTextValue decides which row comes next by changing the loop variable.
        For iRowIndex = iRowIndex To DataGridViewCourse.RowCount - 1
            If locTypeCourse = "QCM" Then
                FormQCM.RichTextBoxDossard.Text = DataGridViewCourse.Rows(iRowIndex).Cells(0).Value
                FormQCM.RichTextBoxCoureur.Text = DataGridViewCourse.Rows(iRowIndex).Cells(1).Value

                ' An empty error cell is shown as 0, so the dialog always starts with a number.
                If (String.IsNullOrEmpty(DataGridViewCourse.Rows(iRowIndex).Cells(4).Value) = True) Then
                    FormQCM.RichTextBox.Text = "0"
                Else
                    FormQCM.RichTextBox.Text = DataGridViewCourse.Rows(iRowIndex).Cells(4).Value
                End If

                FormQCM.ButtonPrecedant.Enabled = True
                FormQCM.ButtonSuivant.Enabled = True
                FormQCM.ButtonExit.Enabled = True

                ' Previous is disabled on the first row and Next on the last. With a single row
                ' only Previous is disabled, because the ElseIf is not reached.
                If (iRowIndex = 0) Then
                    FormQCM.ButtonPrecedant.Enabled = False
                ElseIf (iRowIndex = DataGridViewCourse.RowCount - 1) Then
                    FormQCM.ButtonSuivant.Enabled = False
                End If

                FormQCM.ShowDialog()

                ' Empty text marks the runner as absent, and both cells are cleared so the ranking
                ' skips the runner. Otherwise the count is normalised through CInt and points are
                ' errors plus one, so "03" gives Erreur "3" and Point "4".
                If FormQCM.RichTextBox.Text = "" Then
                    DataGridViewCourse.Rows(iRowIndex).Cells(4).Value = ""
                    DataGridViewCourse.Rows(iRowIndex).Cells(5).Value = ""
                Else
                    DataGridViewCourse.Rows(iRowIndex).Cells(4).Value = CStr(CInt(FormQCM.RichTextBox.Text))
                    DataGridViewCourse.Rows(iRowIndex).Cells(5).Value = CStr(CInt(FormQCM.RichTextBox.Text) + 1)
                End If
                ' The place is cleared here because all places are recomputed after the loop.
                DataGridViewCourse.Rows(iRowIndex).Cells(6).Value = ""

                ' Empty MyTextValue sets the index to RowCount, so the increment from Next pushes
                ' it past the bound and ends the loop. "AVANT" subtracts 2, so after the +1 from
                ' Next the previous row is shown. Any other value moves to the following row.
                If FormQCM.MyTextValue = "" Then
                    iRowIndex = DataGridViewCourse.RowCount
                ElseIf FormQCM.MyTextValue = "AVANT" Then
                    iRowIndex = iRowIndex - 2
                End If
            End If
        Next

        Dim iClassementIndice As Integer = 1
        Dim iPlaceEgalite As Integer = 0
        Dim sPtsEgalite As String = ""

        If locTypeCourse = "QCM" Then

            ' Sorts by points ascending, fewer points ranking better. Val turns empty points into
            ' 0, so absent runners sort first and get an empty place.
            DataGridViewCourse.Sort(Comparer(Of Object).Create(Function(a, b) Val(CStr(a.Cells(5).Value)).CompareTo(Val(CStr(b.Cells(5).Value)))))

            ' Places use competition ranking: a row whose points string equals the previous
            ' present row's reuses that place while the counter still advances. Points "1", "2",
            ' "2", "5" give places 1, 2, 2, 4.
            For iCount = 0 To DataGridViewCourse.RowCount - 1
                If DataGridViewCourse.Rows(iCount).Cells(5).Value <> "" Then 'Present
                    If DataGridViewCourse.Rows(iCount).Cells(5).Value = sPtsEgalite Then
                        DataGridViewCourse.Rows(iCount).Cells(6).Value = iPlaceEgalite
                    Else
                        DataGridViewCourse.Rows(iCount).Cells(6).Value = iClassementIndice
                        iPlaceEgalite = iClassementIndice
                    End If

                    sPtsEgalite = DataGridViewCourse.Rows(iCount).Cells(5).Value
                    iClassementIndice = iClassementIndice + 1
                Else
                    DataGridViewCourse.Rows(iCount).Cells(6).Value = ""
                End If
            Next
        End If

        ' Restores Dossard order after the points sort so the grid reads by bib number again.
        DataGridViewCourse.Sort(DataGridViewCourse.Columns("Dossard"), System.ComponentModel.ListSortDirection.Ascending)
    End Sub

    ''' <summary>
    ''' Writes the error, points and place of every grid row back into the results file under this
    ''' category, then saves it.
    ''' </summary>
    Private Sub FormCoursePoint_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim xmlDocSaisiePts As XmlDocument = New XmlDocument()
        Dim CoureurNode As System.Xml.XmlNode
        Dim sNameAcces As String
        sNameAcces = FormMenuGENE.sGlobalDirectoryPathDATA + "\" + locNameFicXml + ".xml"
        xmlDocSaisiePts.Load(sNameAcces)

        For iCount = 0 To DataGridViewCourse.RowCount - 1
            CoureurNode = xmlDocSaisiePts.SelectSingleNode("/COUREURS/" + locCategorie + "/Coureur[@Dossard='" & DataGridViewCourse.Rows(iCount).Cells(0).Value & "']")
            ' Dossards with no Coureur node in the results file are skipped, so no node is ever
            ' created here.
            If (Not CoureurNode Is Nothing) Then
                If locTypeCourse = "QCM" Then
                    CoureurNode.Attributes("Erreur").Value = DataGridViewCourse.Rows(iCount).Cells(4).Value
                    CoureurNode.Attributes("Point").Value = DataGridViewCourse.Rows(iCount).Cells(5).Value
                    CoureurNode.Attributes("Classement").Value = DataGridViewCourse.Rows(iCount).Cells(6).Value
                End If
            End If
        Next

        ' The save happens before the menu is re-enabled and before Calcul_ClassInd runs for this
        ' category.
        xmlDocSaisiePts.Save(sNameAcces)

        FormMenuGENE.Enabled = True
        FormMenuGENE.Activate()

        Calcul_ClassInd(locCategorie)
    End Sub
End Class
