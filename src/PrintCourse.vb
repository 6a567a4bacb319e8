' Builds a printable ranking report for one category and one event type, and shows it in a print
' preview. The constructor splits its key argument into a category part and a type suffix, looks
' up the category name and the data file in FormMenuGENE dictionaries, may ask the user to pick a
' series, and sets the title label. The Load handler picks the grid columns from the event type,
' fills rows by joining LstCoureurs.xml with the event file on Dossard, then sorts and sizes the
' columns. BeginPrint cuts the grid into page tiles across columns and rows, and PrintPage draws
' one tile per call, keeping its place in a static index. The main menu form stays disabled from
' construction until this form closes, and the form closes itself after the preview dialog
' returns.
Imports System.Xml


Public Class PrintCourse

    ''' <summary>
    ''' Category name looked up from FormMenuGENE.dictionaryCategories3; it is also used as an
    ''' element name inside the XPath queries against both XML files.
    ''' </summary>
    Private locVariable As String
    ''' <summary>
    ''' Constructor argument with its last "_" segment removed; it is the lookup key for the
    ''' category name.
    ''' </summary>
    Private locVariable1 As String
    ''' <summary>
    ''' Last "_" segment of the constructor argument; only its test for ROUTE, POINTS, SCRATCH or
    ''' ELIMINATION decides whether a series is chosen.
    ''' </summary>
    Private locVariable2 As String
    ''' <summary>
    ''' Key of the matching dictionaryNomFicCourse entry, used as the file name of the event XML
    ''' under sGlobalDirectoryPathDATA.
    ''' </summary>
    Private locVariable3 As String
    ''' <summary>
    ''' Value of the matching dictionaryNomFicCourse entry; every type-specific Select Case keys on
    ''' it, and it prefixes the extra column names (for example "JEUX_Temps").
    ''' </summary>
    Private locVariable4 As String
    ''' <summary>
    ''' Chosen series letter "A" to "E", or empty when no series applies; when set, it filters the
    ''' rows loaded from the event file.
    ''' </summary>
    Private locVariable5 As String
    ''' <summary>
    ''' Total width of the columns on the last column band, set by BeginPrint and used by PrintPage
    ''' to center the table horizontally.
    ''' </summary>
    Dim iLongueurWith As Integer
    ''' <summary>
    ''' With every field set to an empty string, none of the type cases in the Load handler match,
    ''' so only the four fixed columns are created.
    ''' </summary>
    Public Sub New()

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        locVariable = ""
        locVariable1 = ""
        locVariable2 = ""
        locVariable3 = ""
        locVariable4 = ""
        locVariable5 = ""
    End Sub
    ''' <summary>
    ''' The argument is read but never reassigned here, so ByRef has no effect on the caller's
    ''' string.
    ''' </summary>
    Public Sub New(ByRef pVariable As String)

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        Dim TabResult As String() = pVariable.Split("_")
        ' Example: "CAT_ROUTE" splits into {"CAT","ROUTE"}, so locVariable2 is "ROUTE"; an
        ' argument with no "_" gives a one-element array, and locVariable2 is then the whole
        ' string.
        locVariable2 = TabResult(TabResult.Length - 1)
        ' Replace removes every occurrence of "_" plus the suffix, not only the trailing one;
        ' "CAT_ROUTE" gives "CAT", and an argument without "_" is left unchanged.
        locVariable1 = pVariable.Replace("_" & locVariable2, "")
        locVariable = FormMenuGENE.dictionaryCategories3(locVariable1)

        ' Every key containing "_<category>_<suffix>" overwrites the two fields, so the last match
        ' in enumeration order wins; with no match they keep their default Nothing.
        For Each kvdpAct As KeyValuePair(Of String, String) In FormMenuGENE.dictionaryNomFicCourse

            If kvdpAct.Key.Contains("_" & locVariable1 & "_" + locVariable2) = True Then
                locVariable3 = kvdpAct.Key
                locVariable4 = kvdpAct.Value
            End If

        Next

        ' iCodeSerie ends up as the highest series letter found (A=1 to E=5), or 0 when no rider
        ' was read or the type has no series.
        Dim sSerie As String = ""
        Dim iCodeSerie As Integer = 0
        ' These are substring tests, so any suffix containing one of the four words also goes
        ' through series selection.
        If (locVariable2.Contains("ROUTE") = True) Or (locVariable2.Contains("POINTS") = True) Or (locVariable2.Contains("SCRATCH") = True) Or (locVariable2.Contains("ELIMINATION") = True) Then
            Dim xmlDocSerie As New XmlDocument
            ' The event file is loaded here only to count series; the Load handler loads it again
            ' for the grid data.
            xmlDocSerie.Load(FormMenuGENE.sGlobalDirectoryPathDATA & "\" & locVariable3)

            Dim iOverallSerieCount As Integer = 0
            Dim iSerieACount As Integer = 0
            Dim iSerieBCount As Integer = 0
            Dim iSerieCCount As Integer = 0
            Dim iSerieDCount As Integer = 0
            Dim iSerieECount As Integer = 0

            Dim nodeCourseur As XmlNode
            ' Each matching Coureur is expected to carry a Serie attribute; a missing one makes
            ' Attributes("Serie") return Nothing and .Value throw.
            For Each nodeCourseur In xmlDocSerie.SelectNodes("//COUREURS/" & locVariable & "/Coureur")
                iOverallSerieCount = iOverallSerieCount + 1
                Select Case nodeCourseur.Attributes("Serie").Value
                    Case "A"
                        iSerieACount = iSerieACount + 1
                        ' Each radio button on FormSelectSerie is made visible only when at least
                        ' one rider in that series exists, so the dialog offers only series that
                        ' are present.
                        FormSelectSerie.RadioButtonSerieA.Visible = True
                    Case "B"
                        iSerieBCount = iSerieBCount + 1
                        FormSelectSerie.RadioButtonSerieB.Visible = True
                    Case "C"
                        iSerieCCount = iSerieCCount + 1
                        FormSelectSerie.RadioButtonSerieC.Visible = True
                    Case "D"
                        iSerieDCount = iSerieDCount + 1
                        FormSelectSerie.RadioButtonSerieD.Visible = True
                    Case "E"
                        iSerieECount = iSerieECount + 1
                        FormSelectSerie.RadioButtonSerieE.Visible = True
                End Select
            Next
            ' The checks run from E down to A, so the first non-zero count gives the highest
            ' series; riders in A and C give 3.
            If iSerieECount <> 0 Then
                iCodeSerie = 5
            ElseIf iSerieDCount <> 0 Then
                iCodeSerie = 4
            ElseIf iSerieCCount <> 0 Then
                iCodeSerie = 3
            ElseIf iSerieBCount <> 0 Then
                iCodeSerie = 2
            ElseIf iSerieACount <> 0 Then
                iCodeSerie = 1
            End If

            ' The dialog appears only when some rider is outside series A. For example, 10 riders
            ' with 7 in A and 3 in B give 10 <> 7, so it opens. With every rider in A, or with no
            ' riders (0 = 0), the series is "A" without asking.
            If iOverallSerieCount <> iSerieACount Then
                FormSelectSerie.ShowDialog()
                ' A returned text other than the five listed labels leaves sSerie empty, which
                ' later turns off series filtering.
                Select Case FormSelectSerie.MyTextValue
                    Case "Serie A"
                        sSerie = "A"
                    Case "Serie B"
                        sSerie = "B"
                    Case "Serie C"
                        sSerie = "C"
                    Case "Serie D"
                        sSerie = "D"
                    Case "Serie E"
                        sSerie = "E"
                End Select
            Else
                sSerie = "A"
            End If
        Else
            sSerie = ""
        End If
        locVariable5 = sSerie
        ' The series suffix is added only when a series was chosen and the highest series present
        ' is B or above; when all riders are in A, the series is "A" but iCodeSerie is 1, so the
        ' title has no suffix.
        If (String.IsNullOrEmpty(locVariable5) = True) Or (iCodeSerie < 2) Then
            Me.LabelEtat.Text = locVariable & " : " & "Classement " & locVariable2
        Else
            Me.LabelEtat.Text = locVariable & " : " & "Classement " & locVariable2 & " (Serie " & locVariable5 & ")"
        End If

        ' The main menu stays disabled until the FormClosing handler re-enables it, so it cannot
        ' be used while the report is open.
        FormMenuGENE.Enabled = False
        ' The form starts hidden; the Load handler ends with a modal print preview, and that
        ' dialog is what the user works with.
        Me.Visible = False
    End Sub

    ''' <summary>
    ''' Empty; all setup happens in DataGridViewReport_Load, which also handles Me.Load.
    ''' </summary>
    Private Sub PrintCourse_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

    End Sub

    ''' <summary>
    ''' Undoes the disabling done in the parameterized constructor and brings the menu form back to
    ''' the front.
    ''' </summary>
    Private Sub PrintCourse_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        FormMenuGENE.Enabled = True
        FormMenuGENE.Activate()
    End Sub

    ''' <summary>
    ''' Builds and fills the grid, then shows the print preview and queues the form's closing. The
    ''' column widths set here are what BeginPrint later uses to paginate.
    ''' </summary>
    Private Sub DataGridViewReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The wait cursor is reset to the default once the grid is filled, just before the preview
        ' opens.
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' Set formatting control properties that affect printing, 
        ' such as row height and selection mode.
        DataGridViewReport.RowTemplate.Height = 25
        DataGridViewReport.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        DataGridViewReport.ColumnHeadersHeight = 40
        DataGridViewReport.ReadOnly = False
        DataGridViewReport.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewReport.AllowUserToResizeColumns = False
        DataGridViewReport.AllowUserToResizeRows = False
        DataGridViewReport.AllowUserToAddRows = False

        DataGridViewReport.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 14, FontStyle.Bold, GraphicsUnit.Pixel)
        DataGridViewReport.RowsDefaultCellStyle.Font = New Font("Arial", 12, FontStyle.Regular, GraphicsUnit.Pixel)

        ' Create Grid Body
        DataGridViewReport.ColumnCount = 4
        DataGridViewReport.Columns(0).Name = "Dossard"
        DataGridViewReport.Columns(0).HeaderText = "DOSS"
        DataGridViewReport.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewReport.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        DataGridViewReport.Columns(0).ReadOnly = True
        DataGridViewReport.Columns(1).Name = "Coureur"
        DataGridViewReport.Columns(1).HeaderText = "COUREUR"
        DataGridViewReport.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewReport.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewReport.Columns(1).ReadOnly = True
        DataGridViewReport.Columns(2).Name = "Club"
        DataGridViewReport.Columns(2).HeaderText = "CLUB"
        DataGridViewReport.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewReport.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        DataGridViewReport.Columns(2).ReadOnly = True
        DataGridViewReport.Columns(3).Name = "Categorie"
        DataGridViewReport.Columns(3).HeaderText = "CATEG"
        DataGridViewReport.Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewReport.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        DataGridViewReport.Columns(3).ReadOnly = True

        ' Extra columns are appended after the fixed four and addressed from the end with
        ' ColumnCount - n. For JEUX, ColumnCount goes from 4 to 10, and indexes 4 to 9 receive
        ' Temps, P5s, P10s, P30s, TTemps and Classement. A type not listed adds no columns.
        Select Case locVariable4
            Case "JEUX"
                DataGridViewReport.ColumnCount = DataGridViewReport.ColumnCount + 6
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 6).Name = locVariable4 + "_Temps"
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 6).HeaderText = "TEMPS (00:00,000)"
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 6).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 6).ReadOnly = True
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 5).Name = locVariable4 + "_P5s"
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 5).HeaderText = "5s"
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 5).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 5).ReadOnly = True
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 4).Name = locVariable4 + "_P10s"
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 4).HeaderText = "10s"
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 4).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 4).ReadOnly = True
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 3).Name = locVariable4 + "_P30s"
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 3).HeaderText = "30s"
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 3).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 3).ReadOnly = True
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 2).Name = locVariable4 + "_TTemps"
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 2).HeaderText = "TOTAL (00:00,000)"
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 2).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 2).ReadOnly = True
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).Name = locVariable4 + "_Classement"
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).HeaderText = "PLACE"
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).ReadOnly = True
            ' QCM has no PLACE column; its ranking comes from the POINTS column, which is also the
            ' sort key further down.
            Case "QCM"
                DataGridViewReport.ColumnCount = DataGridViewReport.ColumnCount + 2
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 2).Name = locVariable4 + "_Erreur"
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 2).HeaderText = "ERREUR(S)"
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 2).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 2).ReadOnly = True
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).Name = locVariable4 + "_Point"
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).HeaderText = "POINTS"
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).ReadOnly = True
            Case "MECA"
                DataGridViewReport.ColumnCount = DataGridViewReport.ColumnCount + 8
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 8).Name = locVariable4 + "_Temps"
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 8).HeaderText = "TEMPS (00:00,000)"
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 8).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 8).ReadOnly = True
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 7).Name = locVariable4 + "_P15sBMP"
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 7).HeaderText = "BMP 15s"
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 7).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 7).ReadOnly = True
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 6).Name = locVariable4 + "_P15sBMS"
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 6).HeaderText = "BMS 15s"
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 6).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 6).ReadOnly = True
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 5).Name = locVariable4 + "_P15sRNS"
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 5).HeaderText = "RNS 15s"
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 5).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 5).ReadOnly = True
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 4).Name = locVariable4 + "_P15sRMMS"
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 4).HeaderText = "RMMS 15s"
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 4).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 4).ReadOnly = True
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 3).Name = locVariable4 + "_P60sRNM"
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 3).HeaderText = "RNM 60s"
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 3).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 3).ReadOnly = True
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 2).Name = locVariable4 + "_TTemps"
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 2).HeaderText = "TOTAL (00:00,000)"
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 2).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 2).ReadOnly = True
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).Name = locVariable4 + "_Classement"
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).HeaderText = "PLACE"
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).ReadOnly = True
            Case "CYCLO_T"
                DataGridViewReport.ColumnCount = DataGridViewReport.ColumnCount + 2
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 2).Name = locVariable4 + "_Temps"
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 2).HeaderText = "TEMPS (00:00,000)"
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 2).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 2).ReadOnly = True
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).Name = locVariable4 + "_Classement"
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).HeaderText = "PLACE"
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).ReadOnly = True
            ' These types show only the place, with no time column.
            Case "CYCLO_P", "VITESSE_P"
                DataGridViewReport.ColumnCount = DataGridViewReport.ColumnCount + 1
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).Name = locVariable4 + "_Classement"
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).HeaderText = "PLACE"
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).ReadOnly = True
            Case "VITESSE_T", "VITESSE"
                DataGridViewReport.ColumnCount = DataGridViewReport.ColumnCount + 2
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 2).Name = locVariable4 + "_Temps"
                ' This time header differs from the other types' "00:00,000" format.
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 2).HeaderText = "TEMPS (0,000)"
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 2).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 2).ReadOnly = True
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).Name = locVariable4 + "_Classement"
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).HeaderText = "PLACE"
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).ReadOnly = True
            Case "ROUTE", "POINTS", "SCRATCH", "ELIMINATION"
                DataGridViewReport.ColumnCount = DataGridViewReport.ColumnCount + 1
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).Name = locVariable4 + "_Classement"
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).HeaderText = "PLACE"
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                DataGridViewReport.Columns(DataGridViewReport.ColumnCount - 1).ReadOnly = True
        End Select
       
        ' Auto-sizing runs before the fixed widths are applied below, so only the columns without
        ' a fixed width keep their auto size.
        DataGridViewReport.AutoResizeColumns()

        Dim xmlFileResult As New XmlDocument

        ' LstCoureurs.xml supplies the identity fields (name, first name, club, category); the
        ' event file locVariable3 supplies the results. The two are matched on Dossard.
        xmlFileResult.Load(FormMenuGENE.sGlobalDirectoryPathDATA & "\LstCoureurs.xml")
        Dim xmlFileResultSpe As New XmlDocument
        xmlFileResultSpe.Load(FormMenuGENE.sGlobalDirectoryPathDATA & "\" & locVariable3)

        Dim nodeCourseur As XmlNode
        Dim nodeClassement As XmlNode
        ' Riders are read from the rider list for this category, and each one is kept only if the
        ' event file has a Coureur with the same Dossard (and the same Serie when a series was
        ' chosen).
        For Each nodeCourseur In xmlFileResult.SelectNodes("//COUREURS/" & locVariable & "/Coureur")
            If String.IsNullOrEmpty(locVariable5) = True Then
                nodeClassement = xmlFileResultSpe.SelectSingleNode("/COUREURS/" & locVariable & "/Coureur[@Dossard='" & nodeCourseur.Attributes("Dossard").Value & "']")
            Else
                nodeClassement = xmlFileResultSpe.SelectSingleNode("/COUREURS/" & locVariable & "/Coureur[@Dossard='" & nodeCourseur.Attributes("Dossard").Value & "' and @Serie='" & locVariable5 & "']")
            End If
            ' A rider with no entry in the event file (or not in the chosen series) gets no row.
            If nodeClassement Is Nothing Then
            Else
                ' Dossard is stored as an integer. The name is Nom plus the first name with its
                ' first letter upper-cased and the rest lower-cased, so Prenom "aBC" becomes
                ' "Abc". The fifth value "" goes into the first type-specific column when one
                ' exists.
                DataGridViewReport.Rows.Add(CInt(nodeCourseur.Attributes("Dossard").Value), _
                                            nodeCourseur.Attributes("Nom").Value & " " & Microsoft.VisualBasic.Left(nodeCourseur.Attributes("Prenom").Value, 1).ToUpper & Mid(nodeCourseur.Attributes("Prenom").Value, 2).ToLower, _
                                            nodeCourseur.Attributes("Club").Value, _
                                            nodeCourseur.Attributes("Categorie").Value, _
                                            "")
            End If
        Next
        ' Rows whose category contains "-F" get a pink background; PrintPage tests for exactly
        ' Color.Pink to fill those rows on paper.
        For i As Integer = 0 To DataGridViewReport.Rows.Count - 1
            If DataGridViewReport.Rows(i).Cells("Categorie").Value IsNot Nothing Then
                If DataGridViewReport.Rows(i).Cells("Categorie").Value.Contains("-F") Then
                    DataGridViewReport.Rows(i).DefaultCellStyle.BackColor = Color.Pink
                End If
            End If
        Next

        ' Each row's event node is fetched again by Dossard only, without the Serie filter. A row
        ' exists only if such a node was found above, so nodeClassement is not Nothing here.
        For Each Row As Object In DataGridViewReport.Rows
            nodeClassement = xmlFileResultSpe.SelectSingleNode("/COUREURS/" & locVariable & "/Coureur[@Dossard='" & Row.Cells("Dossard").value & "']")
            Select Case locVariable4
                Case "JEUX"
                    Row.Cells(locVariable4 + "_Temps").value = nodeClassement.Attributes("Temps").Value
                    Row.Cells(locVariable4 + "_P5s").value = nodeClassement.Attributes("P5s").Value
                    Row.Cells(locVariable4 + "_P10s").value = nodeClassement.Attributes("P10s").Value
                    Row.Cells(locVariable4 + "_P30s").value = nodeClassement.Attributes("P30s").Value
                    Row.Cells(locVariable4 + "_TTemps").value = nodeClassement.Attributes("TTemps").Value
                    ' An empty Classement becomes 999 so unranked riders sort after ranked ones.
                    ' Storing integers makes the sort numeric: "2", "" and "1" become 2, 999 and
                    ' 1, then sort to 1, 2, 999, where a text sort would place "10" before "2".
                    If String.IsNullOrEmpty(nodeClassement.Attributes("Classement").Value) Then
                        Row.Cells(locVariable4 + "_Classement").value = 999
                    Else
                        Row.Cells(locVariable4 + "_Classement").value = CInt(nodeClassement.Attributes("Classement").Value)
                    End If
                Case "QCM"
                    Row.Cells(locVariable4 + "_Erreur").value = nodeClassement.Attributes("Erreur").Value
                    ' For QCM, Point plays the ranking role: an empty value becomes 999, and the
                    ' column is sorted ascending.
                    If String.IsNullOrEmpty(nodeClassement.Attributes("Point").Value) Then
                        Row.Cells(locVariable4 + "_Point").value = 999
                    Else
                        Row.Cells(locVariable4 + "_Point").value = CInt(nodeClassement.Attributes("Point").Value)
                    End If
                Case "MECA"
                    Row.Cells(locVariable4 + "_Temps").value = nodeClassement.Attributes("Temps").Value
                    Row.Cells(locVariable4 + "_P15sBMP").value = nodeClassement.Attributes("P15sBMP").Value
                    Row.Cells(locVariable4 + "_P15sBMS").value = nodeClassement.Attributes("P15sBMS").Value
                    Row.Cells(locVariable4 + "_P15sRNS").value = nodeClassement.Attributes("P15sRNS").Value
                    Row.Cells(locVariable4 + "_P15sRMMS").value = nodeClassement.Attributes("P15sRMMS").Value
                    Row.Cells(locVariable4 + "_P60sRNM").value = nodeClassement.Attributes("P60sRNM").Value
                    Row.Cells(locVariable4 + "_TTemps").value = nodeClassement.Attributes("TTemps").Value
                    If String.IsNullOrEmpty(nodeClassement.Attributes("Classement").Value) Then
                        Row.Cells(locVariable4 + "_Classement").value = 999
                    Else
                        Row.Cells(locVariable4 + "_Classement").value = CInt(nodeClassement.Attributes("Classement").Value)
                    End If
                Case "CYCLO_T"
                    Row.Cells(locVariable4 + "_Temps").value = nodeClassement.Attributes("Temps").Value
                    If String.IsNullOrEmpty(nodeClassement.Attributes("Classement").Value) Then
                        Row.Cells(locVariable4 + "_Classement").value = 999
                    Else
                        Row.Cells(locVariable4 + "_Classement").value = CInt(nodeClassement.Attributes("Classement").Value)
                    End If
                Case "CYCLO_P", "VITESSE_P"
                    If String.IsNullOrEmpty(nodeClassement.Attributes("Classement").Value) Then
                        Row.Cells(locVariable4 + "_Classement").value = 999
                    Else
                        Row.Cells(locVariable4 + "_Classement").value = CInt(nodeClassement.Attributes("Classement").Value)
                    End If
                Case "VITESSE_T", "VITESSE"
                    Row.Cells(locVariable4 + "_Temps").value = nodeClassement.Attributes("Temps").Value
                    If String.IsNullOrEmpty(nodeClassement.Attributes("Classement").Value) Then
                        Row.Cells(locVariable4 + "_Classement").value = 999
                    Else
                        Row.Cells(locVariable4 + "_Classement").value = CInt(nodeClassement.Attributes("Classement").Value)
                    End If
                Case "ROUTE", "POINTS", "SCRATCH", "ELIMINATION"
                    If String.IsNullOrEmpty(nodeClassement.Attributes("Classement").Value) Then
                        Row.Cells(locVariable4 + "_Classement").value = 999
                    Else
                        Row.Cells(locVariable4 + "_Classement").value = CInt(nodeClassement.Attributes("Classement").Value)
                    End If
            End Select



        Next
        ' NotSortable stops clicks on column headers from re-ordering the rows, while the
        ' programmatic Sort below still applies.
        For Each Column As Object In DataGridViewReport.Columns
            Column.SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        ' QCM is ordered by points and every other type by place, both ascending, so the 999
        ' fill-ins end up last.
        Select Case locVariable4
            Case "QCM"
                DataGridViewReport.Sort(DataGridViewReport.Columns(locVariable4 + "_Point"), System.ComponentModel.ListSortDirection.Ascending)
            Case Else
                DataGridViewReport.Sort(DataGridViewReport.Columns(locVariable4 + "_Classement"), System.ComponentModel.ListSortDirection.Ascending)
        End Select

        ' These fixed pixel widths override the auto size, and BeginPrint sums them against the
        ' 830 page width to decide how many columns fit on a page.
        DataGridViewReport.Columns("Dossard").Width = 40
        DataGridViewReport.Columns("Club").Width = 80
        DataGridViewReport.Columns("Categorie").Width = 50
        ' Each width applies only if that type's column was created; the checks by name leave
        ' other types unaffected.
        If DataGridViewReport.Columns.Contains("JEUX_Temps") = True Then DataGridViewReport.Columns("JEUX_Temps").Width = 70
        If DataGridViewReport.Columns.Contains("JEUX_P5s") = True Then DataGridViewReport.Columns("JEUX_P5s").Width = 40
        If DataGridViewReport.Columns.Contains("JEUX_P10s") = True Then DataGridViewReport.Columns("JEUX_P10s").Width = 40
        If DataGridViewReport.Columns.Contains("JEUX_P30s") = True Then DataGridViewReport.Columns("JEUX_P30s").Width = 40
        If DataGridViewReport.Columns.Contains("JEUX_TTemps") = True Then DataGridViewReport.Columns("JEUX_TTemps").Width = 70
        If DataGridViewReport.Columns.Contains("JEUX_Classement") = True Then DataGridViewReport.Columns("JEUX_Classement").Width = 50
        If DataGridViewReport.Columns.Contains("QCM_Erreur") = True Then DataGridViewReport.Columns("QCM_Erreur").Width = 80
        If DataGridViewReport.Columns.Contains("QCM_Point") = True Then DataGridViewReport.Columns("QCM_Point").Width = 80
        If DataGridViewReport.Columns.Contains("MECA_Temps") = True Then DataGridViewReport.Columns("MECA_Temps").Width = 70
        If DataGridViewReport.Columns.Contains("MECA_P15sBMP") = True Then DataGridViewReport.Columns("MECA_P15sBMP").Width = 40
        If DataGridViewReport.Columns.Contains("MECA_P15sBMS") = True Then DataGridViewReport.Columns("MECA_P15sBMS").Width = 40
        If DataGridViewReport.Columns.Contains("MECA_P15sRNS") = True Then DataGridViewReport.Columns("MECA_P15sRNS").Width = 40
        If DataGridViewReport.Columns.Contains("MECA_P15sRMMS") = True Then DataGridViewReport.Columns("MECA_P15sRMMS").Width = 40
        If DataGridViewReport.Columns.Contains("MECA_P60sRNM") = True Then DataGridViewReport.Columns("MECA_P60sRNM").Width = 40
        If DataGridViewReport.Columns.Contains("MECA_TTemps") = True Then DataGridViewReport.Columns("MECA_TTemps").Width = 70
        If DataGridViewReport.Columns.Contains("MECA_Classement") = True Then DataGridViewReport.Columns("MECA_Classement").Width = 50
        If DataGridViewReport.Columns.Contains("CYCLO_T_Temps") = True Then DataGridViewReport.Columns("CYCLO_T_Temps").Width = 70
        If DataGridViewReport.Columns.Contains("CYCLO_T_Classement") = True Then DataGridViewReport.Columns("CYCLO_T_Classement").Width = 50
        If DataGridViewReport.Columns.Contains("CYCLO_P_Classement") = True Then DataGridViewReport.Columns("CYCLO_P_Classement").Width = 50
        If DataGridViewReport.Columns.Contains("VITESSE_P_Classement") = True Then DataGridViewReport.Columns("VITESSE_P_Classement").Width = 50
        If DataGridViewReport.Columns.Contains("VITESSE_T_Temps") = True Then DataGridViewReport.Columns("VITESSE_T_Temps").Width = 60
        If DataGridViewReport.Columns.Contains("VITESSE_T_Classement") = True Then DataGridViewReport.Columns("VITESSE_T_Classement").Width = 50
        If DataGridViewReport.Columns.Contains("VITESSE_Temps") = True Then DataGridViewReport.Columns("VITESSE_Temps").Width = 60
        If DataGridViewReport.Columns.Contains("VITESSE_Classement") = True Then DataGridViewReport.Columns("VITESSE_Classement").Width = 50
        If DataGridViewReport.Columns.Contains("ROUTE_Classement") = True Then DataGridViewReport.Columns("ROUTE_Classement").Width = 50
        If DataGridViewReport.Columns.Contains("POINTS_Classement") = True Then DataGridViewReport.Columns("POINTS_Classement").Width = 50
        If DataGridViewReport.Columns.Contains("SCRATCH_Classement") = True Then DataGridViewReport.Columns("SCRATCH_Classement").Width = 50
        If DataGridViewReport.Columns.Contains("ELIMINATION_Classement") = True Then DataGridViewReport.Columns("ELIMINATION_Classement").Width = 50
        System.Windows.Forms.Cursor.Current = Cursors.Default

        ' Create the print preview dialog control (PrintPreview) and configure its position and listed properties
        Dim printPV As New PrintPreviewDialog()
        ' Setting Document ties the preview to PrintDocument1, so showing the dialog raises
        ' BeginPrint and then PrintPage until HasMorePages is False.
        printPV.Document = PrintDocument1 'Assign PrintDocument to the print preview control (PrintPreview)
        printPV.WindowState = FormWindowState.Normal
        printPV.StartPosition = FormStartPosition.CenterScreen
        printPV.ClientSize = New System.Drawing.Size(800, 600)
        printPV.PrintPreviewControl.Zoom = 1.0

        'Open print preview dialog box
        printPV.ShowDialog()
        ' After the modal preview returns, the dialog is disposed, and closing the form is queued
        ' so it runs after Load finishes; that close raises FormClosing, which re-enables the main
        ' menu.
        printPV.Dispose()
        BeginInvoke(New MethodInvoker(AddressOf Close))          ' Mono : Close pendant Load est sans effet
    End Sub

#Region "Declaration"
    ''' <summary>
    ''' One printed page tile: how many columns and rows it holds, and the grid column and row index
    ''' it starts from.
    ''' </summary>
    Private Structure pageDetails
        Public columns, rows, startCol, startRow As Integer
    End Structure
   
    ''' <summary>
    ''' Tiles keyed by page number in row-major order: each vertical band uses maxPagesWide
    ''' consecutive keys. With 2 pages wide and 3 tall, keys 0 and 1 are the first band, 2 and 3 the
    ''' second, and 4 and 5 the third.
    ''' </summary>
    Private pages As Dictionary(Of Integer, pageDetails)

    ''' <summary>
    ''' Number of column tiles per band, computed once the column pass ends.
    ''' </summary>
    Private maxPagesWide As Integer
    ''' <summary>
    ''' Number of vertical bands, computed as the page count divided by maxPagesWide.
    ''' </summary>
    Private maxPagesTall As Integer

#End Region

#Region "Page Printing"

    ''' <summary>
    ''' Rebuilds the tile table for every print run: a column pass first fixes each tile's startCol
    ''' and column count, then a row pass copies that column layout into every band and sets
    ''' startRow and the row count.
    ''' </summary>
    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint

        pages = New Dictionary(Of Integer, pageDetails)
        Dim pageWidth As Integer = 0
        Dim pageHeight As Integer = 0

        ' With zero margins and OriginAtMargins, the Graphics origin sits at the page corner, so
        ' all coordinates in PrintPage are measured from there.
        PrintDocument1.OriginAtMargins = True
        PrintDocument1.DefaultPageSettings.Margins = New System.Drawing.Printing.Margins(0, 0, 0, 0)

        'Set orientation of printing here
        PrintDocument1.DefaultPageSettings.Landscape = False
        'Set width and height of page here
        pageWidth = 830
        ' The usable height leaves room for the title drawn at the top of every page plus 50 more
        ' units.
        pageHeight = 1170 - LabelEtat.Height - 50

        Dim page As Integer = 0
        ' Tile 0 must exist before the loops, because they read and overwrite pages.Item(page).
        pages.Add(page, New pageDetails)

        'Page start may have to be moved back to before this if statement, 
        'depending on page formatting requirements
        Dim iLongueurWithLoc As Integer = 0
        Dim iLongueurWith1Count As Integer = 0
        ' Columns are packed greedily while the running width stays strictly under pageWidth. With
        ' running width 800, a 70-wide column gives 870, so the current tile is closed with its
        ' count and a new tile starts at that column, with the width reset to that column alone.
        For i As Integer = 0 To DataGridViewReport.Columns.Count - 1 Step 1

            If iLongueurWithLoc + DataGridViewReport.Columns(i).Width < pageWidth Then
                iLongueurWithLoc += DataGridViewReport.Columns(i).Width
                iLongueurWith1Count += 1
            Else
                pages.Item(page) = New pageDetails With {.columns = iLongueurWith1Count, .rows = 0, .startCol = pages.Item(page).startCol}
                iLongueurWithLoc = DataGridViewReport.Columns(i).Width
                iLongueurWith1Count = 1
                page += 1
                pages.Add(page, New pageDetails With {.startCol = i})
            End If

            ' The last column's tile is written here only if no overflow wrote it already; for a
            ' grid that fits on one page, this is where tile 0 gets its column count.
            If i = DataGridViewReport.Columns.Count - 1 Then
                'If last column
                If pages.Item(page).columns = 0 Then
                    'Write current columns to page
                    pages.Item(page) = New pageDetails With {.columns = iLongueurWith1Count, .rows = 0, .startCol = pages.Item(page).startCol}
                End If
            End If

        Next
        ' This width covers only the last column band, so PrintPage centers every band by it; with
        ' one band it is the full table width.
        iLongueurWith = iLongueurWithLoc

        'Get max number of pages wide
        maxPagesWide = pages.Keys.Max + 1
        'Set next page
        page = 0

        Dim iHauteurHeight1Count As Integer = 0
        ' The running height starts at the header height, because every page repeats the column
        ' headers above its rows.
        Dim iHauteurHeightLoc As Integer = 0 + DataGridViewReport.ColumnHeadersHeight 'Negative of grid width/height
        For i As Integer = 0 To DataGridViewReport.Rows.Count - 1
            ' Rows are packed greedily like columns; on overflow, every tile in the current band
            ' gets the same row count, and a new band is created whose tiles copy columns and
            ' startCol from band 0 and start at row i.
            If iHauteurHeightLoc + DataGridViewReport.Rows(i).Height < pageHeight Then
                iHauteurHeightLoc += DataGridViewReport.Rows(i).Height
                iHauteurHeight1Count += 1
            Else
                'Write current rows to page(s)
                'Start from iHauteurHeight1Count so that page count calculation can be made with data from current page w/ same vertical header
                pages.Item(page) = New pageDetails With {.columns = pages.Item(page).columns, .rows = iHauteurHeight1Count, .startCol = pages.Item(page).startCol, .startRow = pages.Item(page).startRow}
                'Add other pages which may not have been defined yet
                For w As Integer = 1 To maxPagesWide - 1
                    ' Tiles to the right in the band take startRow from the band's first tile, so
                    ' all tiles of a band show the same rows.
                    pages.Item(page + w) = New pageDetails With {.columns = pages.Item(page + w).columns, .rows = iHauteurHeight1Count, .startCol = pages.Item(page + w).startCol, .startRow = pages.Item(page).startRow}
                Next
                'Increment page by max pages wide so that if there is more than 1 page
                'the vertical grouping of the pages begins after previous vertical portion
                page += maxPagesWide
                'Add page(s) since page grouping does not occur until pages are added
                For h As Integer = 0 To maxPagesWide - 1
                    ' New keys are added at page + h; this relies on page having just been
                    ' advanced by maxPagesWide, so the keys stay contiguous.
                    pages.Add(page + h, New pageDetails With {.columns = pages.Item(h).columns, .rows = 0, .startCol = pages.Item(h).startCol, .startRow = i})
                Next
                ' The new page already holds the header and row i, so the count restarts at 1.
                iHauteurHeightLoc = DataGridViewReport.Rows(i).Height + DataGridViewReport.ColumnHeadersHeight
                iHauteurHeight1Count = 1
            End If

            ' After the last row, tiles of the final band that were not written by an overflow
            ' receive the remaining row count. With no rows at all the loop never runs, every tile
            ' keeps 0 rows, and only headers print.
            If i = DataGridViewReport.Rows.Count - 1 Then
                'If last row
                'Go through all pages needed to display last row
                For w As Integer = 0 To maxPagesWide - 1
                    If pages.Item(page + w).rows = 0 Then
                        'Write current rows to page
                        pages.Item(page + w) = New pageDetails With {.columns = pages.Item(page + w).columns, .rows = iHauteurHeight1Count, .startCol = pages.Item(page + w).startCol, .startRow = pages.Item(page + w).startRow}
                    End If
                Next
            End If

        Next

        'Get max number of pages tall
        maxPagesTall = pages.Count \ maxPagesWide

    End Sub

    ''' <summary>
    ''' Draws one tile per call: the title, that tile's column headers, then its cells. The static
    ''' index keeps the next tile between calls, and the loop exits after the first tile it draws
    ''' whenever more remain.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim srect As Rectangle

        Dim pageWidth As Integer = 0
        Dim pageHeight As Integer = 0

        'Set width and height of page here
        pageWidth = 830
        'No need for height

        'Print titles at top and center of every page
        ' Set bounds of title
        Dim topCenterRect As New Rectangle(0, 20, pageWidth, LabelEtat.Height)
        ' Set alignment format of title
        Dim topCenterFormat As New StringFormat
        ' This centered format is reused for the header cells and the data cells, so all grid text
        ' prints centered in its rectangle.
        topCenterFormat.Alignment = StringAlignment.Center
        topCenterFormat.LineAlignment = StringAlignment.Center
        ' Print Title
        e.Graphics.DrawString(LabelEtat.Text, LabelEtat.Font, Brushes.Black, topCenterRect, topCenterFormat)

        ' The static index below lives for the life of this form instance and is reset to 0 after
        ' the last tile, so a second print from the preview starts again at tile 0.
        Dim srectStartX As Integer = 0
        Dim srectStartY As Integer = 0
        'Set rectangle x and y of headers
        Static iIndexColonne As Integer = 0

        srect = New Rectangle(srectStartX, srectStartY, DataGridViewReport.RowHeadersWidth, DataGridViewReport.ColumnHeadersHeight)

        For Index2 As Integer = iIndexColonne To pages.Count - 1 'Every page

            'Set rectangle x and y here so that if data area body starts before end of page, margin between vertical headers and body is still centered on page
            srectStartX = (pageWidth - 5 - iLongueurWith) / 2
            'Set rectangle x and y of body
            srectStartY = topCenterRect.Bottom

            'Print horizontal column headers for each page
            For i As Integer = pages.Item(Index2).startCol To pages.Item(Index2).startCol + pages.Item(Index2).columns - 1
                'width of rectangle based on column width and height based on header height
                srect = New Rectangle(srectStartX, srectStartY, DataGridViewReport.Columns(i).Width, DataGridViewReport.ColumnHeadersHeight)
                ' Header cells get a light fill and a black border, and their text is drawn in the
                ' grid's own font, not the header font set at load.
                e.Graphics.FillRectangle(Drawing.SystemBrushes.ControlLight, srect)
                e.Graphics.DrawRectangle(Pens.Black, srect)
                e.Graphics.DrawString(DataGridViewReport.Columns(i).HeaderCell.Value.ToString, DataGridViewReport.Font, Brushes.Black, srect, topCenterFormat)
                'Increment by column width to get next column header's x position
                srectStartX += DataGridViewReport.Columns(i).Width
            Next

            'Increment by column header height before printing cell values to get cell values' y position
            srectStartY = topCenterRect.Bottom + DataGridViewReport.ColumnHeadersHeight

            ' Rows are taken from this tile's startRow, and the x position is reset on each row so
            ' every row lines up under the headers.
            For j As Integer = pages.Item(Index2).startRow To pages.Item(Index2).startRow + pages.Item(Index2).rows - 1
                'Set rectangle x and y here so that if data area body starts before end of page, margin between vertical headers and body is still centered on page
                srectStartX = (pageWidth - 5 - iLongueurWith) / 2
                For i As Integer = pages.Item(Index2).startCol To pages.Item(Index2).startCol + pages.Item(Index2).columns - 1
                    srect = New Rectangle(srectStartX, srectStartY, DataGridViewReport.Columns(i).Width, DataGridViewReport.Rows(j).Height)
                    ' Only rows marked pink at load are filled; the test compares with the exact
                    ' color assigned there.
                    If DataGridViewReport.Rows(j).DefaultCellStyle.BackColor = Color.Pink Then
                        e.Graphics.FillRectangle(Brushes.Pink, srect)
                    End If
                    e.Graphics.DrawRectangle(Drawing.Pens.Black, srect)
                    'Print cell values
                    If String.IsNullOrEmpty(DataGridViewReport.Item(i, j).Value) Then
                        e.Graphics.DrawString("", DataGridViewReport.Font, Brushes.Black, srect, topCenterFormat)
                    Else
                        e.Graphics.DrawString(DataGridViewReport.Item(i, j).Value.ToString, DataGridViewReport.Font, Brushes.Black, srect, topCenterFormat)
                    End If
                    'Increment by column width to get next cell's x position
                    srectStartX += DataGridViewReport.Columns(i).Width
                Next
                'Increment by row height to get next row's y position
                srectStartY += DataGridViewReport.Rows(j).Height
            Next
            'Reaching the Else portion of this if statement causes it to exit the printing process

            If Index2 <> pages.Count - 1 Then
                'Increment index and trigger e.HasMorePages
                iIndexColonne = Index2 + 1
                ' Setting HasMorePages and leaving makes the print system call this handler again
                ' for the next tile, so the For loop in effect handles one tile per call.
                e.HasMorePages = True
                Exit Sub
            Else
                'Reset index
                iIndexColonne = 0
            End If

        Next

    End Sub

#End Region
End Class
