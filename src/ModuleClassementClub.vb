''' <summary>
''' Computes a club ranking from race results kept in XML files, and provides helpers that copy a
''' DataGridView. Calcul_ClassClub runs in fixed phases, and each phase saves LstClubs.xml before
''' the next one reloads it. First it clears earlier club results. It then gathers registered riders
''' of the POUSSINS, PUPILLES, BENJAMINS and MINIMES families with their clubs and reads each
''' rider's result from the per-race files into a DataTable. Next it keeps the best results per club
''' in slot attributes on each event node, sums these into per-event and per-club scores, and writes
''' a Classement rank on every club. TrouveClub finds a club node by name for the merge and ranking
''' phases, while Clone and CloneWithValues build a new grid with the same settings and columns that
''' either shares the source's DataSource or copies its unbound rows.
''' </summary>
Module ModuleClassementClub

    ''' <summary>
    ''' Always returns False once it finishes. Exceptions from loads, missing attributes or
    ''' non-numeric values propagate to the caller, and any phase already saved stays saved in
    ''' LstClubs.xml.
    ''' </summary>
    Public Function Calcul_ClassClub() As Boolean

        ' Cursor.Current is set back to Cursors.Default only at the very end of the function.
        Cursor.Current = Cursors.WaitCursor

        ' The club list is loaded once per phase. The rider registry is loaded once. The third
        ' document is reused and reloaded for each race result file.
        Dim xmlLstClubs As New Xml.XmlDocument
        Dim xmlLstCoureurs As New Xml.XmlDocument
        Dim xmlLstCoureursCourse As New Xml.XmlDocument
        Dim xpathLstCLubs As String
        Dim xpathLstCoureurs As String

        ' Both files live in FormMenuGENE.sGlobalDirectoryPathDATA. The race result files read
        ' later come from the same directory and are named by the keys of dictionaryNomFicCourse.
        xpathLstCLubs = FormMenuGENE.sGlobalDirectoryPathDATA & "\LstClubs.xml"
        xpathLstCoureurs = FormMenuGENE.sGlobalDirectoryPathDATA & "\LstCoureurs.xml"

        '' ********************************************** NETTOYE TOUT LES COUREURS DU CLUB **************************************************************
        xmlLstClubs.Load(xpathLstCLubs)
        ' Reset phase: every Club loses its Classement and Point, and each child event node loses
        ' its slot results. The merge phase treats an empty Pts value as an empty slot, so results
        ' from a previous run must not survive into its comparisons.
        For Each xnodClub As Xml.XmlNode In xmlLstClubs.SelectNodes("//CLUBS/Club")
            xnodClub.Attributes("Classement").Value = ""
            xnodClub.Attributes("Point").Value = ""
            For Each xnodeChilds As Xml.XmlNode In xnodClub.ChildNodes
                ' Only the slot pairs that an event node actually carries are cleared, and a node
                ' may carry any mix of PO, PU1/PU2, BE1/BE2 and MI. The Pts attribute is expected
                ' to be present whenever its Place partner is.
                If xnodeChilds.Attributes("PlacePO") IsNot Nothing Then
                    xnodeChilds.Attributes("PtsPO").Value = ""
                    xnodeChilds.Attributes("PlacePO").Value = ""
                End If
                If xnodeChilds.Attributes("PlacePU1") IsNot Nothing Then
                    xnodeChilds.Attributes("PtsPU1").Value = ""
                    xnodeChilds.Attributes("PlacePU1").Value = ""
                End If
                If xnodeChilds.Attributes("PlacePU2") IsNot Nothing Then
                    xnodeChilds.Attributes("PtsPU2").Value = ""
                    xnodeChilds.Attributes("PlacePU2").Value = ""
                End If
                If xnodeChilds.Attributes("PlaceBE1") IsNot Nothing Then
                    xnodeChilds.Attributes("PtsBE1").Value = ""
                    xnodeChilds.Attributes("PlaceBE1").Value = ""
                End If
                If xnodeChilds.Attributes("PlaceBE2") IsNot Nothing Then
                    xnodeChilds.Attributes("PtsBE2").Value = ""
                    xnodeChilds.Attributes("PlaceBE2").Value = ""
                End If
                If xnodeChilds.Attributes("PlaceMI") IsNot Nothing Then
                    xnodeChilds.Attributes("PtsMI").Value = ""
                    xnodeChilds.Attributes("PlaceMI").Value = ""
                End If
                ' PtsProvisoire and PtsRetenu are read without a presence check, so every child
                ' node must carry them.
                xnodeChilds.Attributes("PtsProvisoire").Value = ""
                xnodeChilds.Attributes("PtsRetenu").Value = ""
            Next
        Next
        ' Saved now so that the reload before the merge phase starts from the cleared state.
        xmlLstClubs.Save(xpathLstCLubs)

        '' ********************************************** RECUPERE LES INFO COUREURS/CLUB **************************************************************

        Dim dicCategoriesCourse As New Dictionary(Of String, String)
        ' Each row holds one rider's category, bib number and club. Columns named "<type>_Point"
        ' and "<type>_Place" are added below for each race type found, so a rider's results are
        ' indexed by race type rather than by file.
        Dim dtCoureurList As New DataTable
        dtCoureurList.Columns.Add("Categorie", GetType(String))
        dtCoureurList.Columns.Add("Dossard", GetType(Integer))
        dtCoureurList.Columns.Add("Club", GetType(String))

        xmlLstCoureurs.Load(xpathLstCoureurs)
        ' A category takes part only if its value in dictionaryCategories1 is -1 and its name is
        ' one of the six listed. Every Coureur under that category element in LstCoureurs.xml
        ' becomes a row, and the DataTable converts Dossard to Integer on insert, so a non-numeric
        ' bib fails here.
        For Each cat1 As KeyValuePair(Of String, Integer) In FormMenuGENE.dictionaryCategories1
            If cat1.Value = -1 Then
                If cat1.Key = "POUSSINS" Or
                cat1.Key = "PUPILLES" Or
                cat1.Key = "BENJAMINS" Or
                cat1.Key = "BENJAMINS-G" Or
                cat1.Key = "MINIMES" Or
                cat1.Key = "MINIMES-G" Then
                    For Each xnodcoureurs As Xml.XmlNode In xmlLstCoureurs.SelectNodes("//COUREURS/" & cat1.Key & "/Coureur")
                        dtCoureurList.Rows.Add(cat1.Key, xnodcoureurs.Attributes("Dossard").Value, xnodcoureurs.Attributes("Club").Value)
                    Next
                End If
            End If
        Next

        ' Builds dicCategoriesCourse from the race files: the key is the file name and the value
        ' is the race type, taken as the text before the first underscore of the dictionary value
        ' (for example "ROUTE" from "ROUTE_x"). Files containing _BE_F_ or _MI_F_ are skipped, and
        ' so are files without one of the four category markers.
        For Each cc As KeyValuePair(Of String, String) In FormMenuGENE.dictionaryNomFicCourse
            If cc.Key.Contains("_PO_") Or cc.Key.Contains("_PU_") Or cc.Key.Contains("_BE_") Or cc.Key.Contains("_MI_") Then
                If cc.Key.Contains("_BE_F_") Or cc.Key.Contains("_MI_F_") Then
                    Continue For
                Else
                    Dim categCourse As String
                    categCourse = Split(cc.Value, "_")(0)
                    ' Each file name is added only once, because the names come from the keys of
                    ' another dictionary.
                    dicCategoriesCourse.Add(cc.Key, categCourse)
                    ' Columns are added once per race type, so files of the same type share one
                    ' pair of columns. A later file therefore overwrites an earlier one for a
                    ' rider found in both.
                    If dtCoureurList.Columns(categCourse & "_Point") Is Nothing Then dtCoureurList.Columns.Add(categCourse & "_Point", GetType(Integer))
                    If dtCoureurList.Columns(categCourse & "_Place") Is Nothing Then dtCoureurList.Columns.Add(categCourse & "_Place", GetType(Integer))
                End If
            End If
        Next


        ' Result phase: for each rider, every race file of the rider's category is opened and the
        ' rider is looked up by bib. In VB, And binds tighter than Or, so the condition is a list
        ' of category/marker pairs. BENJAMINS matches any _BE_ file, _BE_G_ files included, while
        ' BENJAMINS-G matches only _BE_G_. MINIMES and MINIMES-G behave the same way with _MI_.
        For Each voCoureur As DataRow In dtCoureurList.Rows
            For Each cat2 As KeyValuePair(Of String, String) In dicCategoriesCourse
                If voCoureur("Categorie") = "POUSSINS" And cat2.Key.Contains("_PO_") Or
                voCoureur("Categorie") = "PUPILLES" And cat2.Key.Contains("_PU_") Or
                voCoureur("Categorie") = "BENJAMINS" And cat2.Key.Contains("_BE_") Or
                voCoureur("Categorie") = "BENJAMINS-G" And cat2.Key.Contains("_BE_G_") Or
                voCoureur("Categorie") = "MINIMES" And cat2.Key.Contains("_MI_") Or
                voCoureur("Categorie") = "MINIMES-G" And cat2.Key.Contains("_MI_G_") Then

                    Dim xnodcoureurs As Xml.XmlNode
                    ' The result file is reloaded for every rider and file pair. The document
                    ' object is reused, so each Load replaces its whole content.
                    xmlLstCoureursCourse.Load(FormMenuGENE.sGlobalDirectoryPathDATA & "\" & cat2.Key)
                    ' The path uses the rider's registry category, so a result file must hold the
                    ' rider under the same category element name. A rider absent from the file
                    ' keeps DBNull in that type's columns and is skipped in the merge phase.
                    xnodcoureurs = xmlLstCoureursCourse.SelectSingleNode("/COUREURS/" & voCoureur("Categorie") & "/Coureur[@Dossard='" & voCoureur("Dossard") & "']")
                    If xnodcoureurs IsNot Nothing Then
                        Dim type1 As String
                        type1 = cat2.Value
                        ' Lower numbers are better throughout, and an empty result becomes 999,
                        ' which loses to any real result below it. JEUX, MECA, CYCLO and VITESSE
                        ' use Classement as both score and place, and ROUTE, POINTS, SCRATCH and
                        ' ELIMINATION use Point for both. QCM scores with Point but places with
                        ' Classement, and any other type leaves the columns DBNull.
                        Select Case type1
                            Case "JEUX", "MECA", "CYCLO", "VITESSE"
                                If String.IsNullOrEmpty(xnodcoureurs.Attributes("Classement").Value) Then
                                    voCoureur(cat2.Value & "_Point") = 999
                                    voCoureur(cat2.Value & "_Place") = 999
                                Else
                                    voCoureur(cat2.Value & "_Point") = xnodcoureurs.Attributes("Classement").Value
                                    voCoureur(cat2.Value & "_Place") = xnodcoureurs.Attributes("Classement").Value
                                End If
                                ' Copies the score into the place column; for these types both
                                ' columns already hold the same Classement value.
                                voCoureur(cat2.Value & "_Place") = voCoureur(cat2.Value & "_Point")
                            Case "ROUTE", "POINTS", "SCRATCH", "ELIMINATION"
                                If String.IsNullOrEmpty(xnodcoureurs.Attributes("Point").Value) Then
                                    voCoureur(cat2.Value & "_Point") = 999
                                    voCoureur(cat2.Value & "_Place") = 999
                                Else
                                    voCoureur(cat2.Value & "_Point") = CInt(xnodcoureurs.Attributes("Point").Value)
                                    voCoureur(cat2.Value & "_Place") = CInt(xnodcoureurs.Attributes("Point").Value)
                                End If
                            Case "QCM"
                                If String.IsNullOrEmpty(xnodcoureurs.Attributes("Point").Value) Then
                                    voCoureur(cat2.Value & "_Point") = 999
                                    voCoureur(cat2.Value & "_Place") = 999
                                Else
                                    voCoureur(cat2.Value & "_Point") = CInt(xnodcoureurs.Attributes("Point").Value)
                                    voCoureur(cat2.Value & "_Place") = CInt(xnodcoureurs.Attributes("Classement").Value)
                                End If
                        End Select

                    End If

                End If
            Next
        Next

        ' Merge phase: reloads the cleared club list saved above.
        xmlLstClubs.Load(xpathLstCLubs)

        Dim xnodClubs As Xml.XmlNode
        ' Merges each rider's results into the event nodes of the rider's club. A child node's
        ' Name attribute is a race type, and it selects the "<type>_Point" and "<type>_Place"
        ' columns of the rider row.
        For Each voCoureur As DataRowView In dtCoureurList.DefaultView
            ' Riders whose club is not found in LstClubs.xml are skipped.
            xnodClubs = TrouveClub(xmlLstClubs, voCoureur("Club"))
            If xnodClubs IsNot Nothing Then
                For Each xnodeChilds As Xml.XmlNode In xnodClubs.ChildNodes
                    Dim voCoureurName As Object = xnodeChilds.Attributes("Name").Value
                    ' DBNull means the rider has no result of this type: either no file of that
                    ' type covers the category, or the rider was not found in it.
                    If IsDBNull(voCoureur.Item(voCoureurName & "_Point")) Then Continue For
                    ' POUSSINS keep a single slot, PO, holding the lowest score seen for the club.
                    ' The test is strictly greater, so on a tie the rider merged first stays.
                    If voCoureur("Categorie") = "POUSSINS" Then
                        If xnodeChilds.Attributes("PtsPO") IsNot Nothing Then
                            If String.IsNullOrEmpty(xnodeChilds.Attributes("PtsPO").Value) Then
                                xnodeChilds.Attributes("PtsPO").Value = voCoureur.Item(voCoureurName & "_Point")
                                xnodeChilds.Attributes("PlacePO").Value = voCoureur.Item(voCoureurName & "_Place")
                            Else
                                If CInt(xnodeChilds.Attributes("PtsPO").Value) > CInt(voCoureur.Item(voCoureurName & "_Point")) Then
                                    xnodeChilds.Attributes("PtsPO").Value = voCoureur.Item(voCoureurName & "_Point")
                                    xnodeChilds.Attributes("PlacePO").Value = voCoureur.Item(voCoureurName & "_Place")
                                End If
                            End If
                        End If
                    End If
                    ' PUPILLES keep the two lowest scores, with the best in PU1 and the second in
                    ' PU2. Example: with PU1=5 and PU2=8, a new 3 takes PU1 and pushes 5 into PU2,
                    ' giving 3 and 5. A new 6 replaces PU2, giving 5 and 6, and a new 9 changes
                    ' nothing.
                    If voCoureur("Categorie") = "PUPILLES" Then
                        If xnodeChilds.Attributes("PtsPU1") IsNot Nothing Then
                            ' PU1 is tested for emptiness through PlacePU1, which is always
                            ' written together with PtsPU1.
                            If String.IsNullOrEmpty(xnodeChilds.Attributes("PlacePU1").Value) Then
                                xnodeChilds.Attributes("PtsPU1").Value = voCoureur.Item(voCoureurName & "_Point")
                                xnodeChilds.Attributes("PlacePU1").Value = voCoureur.Item(voCoureurName & "_Place")
                            Else
                                If CInt(xnodeChilds.Attributes("PtsPU1").Value) > CInt(voCoureur.Item(voCoureurName & "_Point")) Then
                                    xnodeChilds.Attributes("PtsPU2").Value = xnodeChilds.Attributes("PtsPU1").Value
                                    xnodeChilds.Attributes("PlacePU2").Value = xnodeChilds.Attributes("PlacePU1").Value

                                    xnodeChilds.Attributes("PtsPU1").Value = voCoureur.Item(voCoureurName & "_Point")
                                    xnodeChilds.Attributes("PlacePU1").Value = voCoureur.Item(voCoureurName & "_Place")
                                Else
                                    If String.IsNullOrEmpty(xnodeChilds.Attributes("PtsPU2").Value) Then
                                        xnodeChilds.Attributes("PtsPU2").Value = voCoureur.Item(voCoureurName & "_Point")
                                        xnodeChilds.Attributes("PlacePU2").Value = voCoureur.Item(voCoureurName & "_Place")
                                    Else
                                        If CInt(xnodeChilds.Attributes("PtsPU2").Value) > CInt(voCoureur.Item(voCoureurName & "_Point")) Then
                                            xnodeChilds.Attributes("PtsPU2").Value = voCoureur.Item(voCoureurName & "_Point")
                                            xnodeChilds.Attributes("PlacePU2").Value = voCoureur.Item(voCoureurName & "_Place")
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                    ' BENJAMINS and BENJAMINS-G share the BE1/BE2 pair and use the same two-best
                    ' logic as PUPILLES, so the club keeps its two lowest scores across both
                    ' categories.
                    If voCoureur("Categorie") = "BENJAMINS" Or voCoureur("Categorie") = "BENJAMINS-G" Then
                        If xnodeChilds.Attributes("PlaceBE1") IsNot Nothing Then
                            If String.IsNullOrEmpty(xnodeChilds.Attributes("PtsBE1").Value) Then
                                xnodeChilds.Attributes("PtsBE1").Value = voCoureur.Item(voCoureurName & "_Point")
                                xnodeChilds.Attributes("PlaceBE1").Value = voCoureur.Item(voCoureurName & "_Place")
                            Else
                                If CInt(xnodeChilds.Attributes("PtsBE1").Value) > CInt(voCoureur.Item(voCoureurName & "_Point")) Then
                                    xnodeChilds.Attributes("PtsBE2").Value = xnodeChilds.Attributes("PtsBE1").Value
                                    xnodeChilds.Attributes("PlaceBE2").Value = xnodeChilds.Attributes("PlaceBE1").Value

                                    xnodeChilds.Attributes("PtsBE1").Value = voCoureur.Item(voCoureurName & "_Point")
                                    xnodeChilds.Attributes("PlaceBE1").Value = voCoureur.Item(voCoureurName & "_Place")
                                Else
                                    If String.IsNullOrEmpty(xnodeChilds.Attributes("PtsBE2").Value) Then
                                        xnodeChilds.Attributes("PtsBE2").Value = voCoureur.Item(voCoureurName & "_Point")
                                        xnodeChilds.Attributes("PlaceBE2").Value = voCoureur.Item(voCoureurName & "_Place")
                                    Else
                                        If CInt(xnodeChilds.Attributes("PtsBE2").Value) > CInt(voCoureur.Item(voCoureurName & "_Point")) Then
                                            xnodeChilds.Attributes("PtsBE2").Value = voCoureur.Item(voCoureurName & "_Point")
                                            xnodeChilds.Attributes("PlaceBE2").Value = voCoureur.Item(voCoureurName & "_Place")
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                    ' MINIMES and MINIMES-G share the single MI slot, which keeps the lowest score
                    ' of either category.
                    If voCoureur("Categorie") = "MINIMES" Or voCoureur("Categorie") = "MINIMES-G" Then
                        If xnodeChilds.Attributes("PlaceMI") IsNot Nothing Then
                            If String.IsNullOrEmpty(xnodeChilds.Attributes("PtsMI").Value) Then
                                xnodeChilds.Attributes("PtsMI").Value = voCoureur.Item(voCoureurName & "_Point")
                                xnodeChilds.Attributes("PlaceMI").Value = voCoureur.Item(voCoureurName & "_Place")
                            Else
                                If CInt(xnodeChilds.Attributes("PtsMI").Value) > CInt(voCoureur.Item(voCoureurName & "_Point")) Then
                                    xnodeChilds.Attributes("PtsMI").Value = voCoureur.Item(voCoureurName & "_Point")
                                    xnodeChilds.Attributes("PlaceMI").Value = voCoureur.Item(voCoureurName & "_Place")
                                End If
                            End If
                        End If
                    End If
                Next
            End If
        Next
        ' Saved so that the scoring phase reads the merged slots back from the file.
        xmlLstClubs.Save(xpathLstCLubs)

        '' ********************************************** CALCUL SCORE **************************************************************

        xmlLstClubs.Load(xpathLstCLubs)

        ' Per-club accumulators are reset at the start of each club, and per-event ones at the
        ' start of each child node.
        Dim voNbEquipeComplete As Integer = 0
        Dim pointClubPourCompare As Integer = 0
        Dim nbPlaceDe1 As Integer = 0
        Dim nbPlaceDe2 As Integer = 0
        Dim nbPlaceDe3 As Integer = 0
        Dim pointCoureurCategorie As Integer = 0
        Dim pointCoureur As Integer = 0
        Dim pointECompCoureurCategorie As Integer = 0
        Dim nElimine As Integer = 0
        Dim pointElimine As Integer = 0
        Dim indexElimine As Integer = 0
        Dim xmlSelect As Xml.XmlNode = Nothing
        Dim xmlSelect2 As Xml.XmlNode = Nothing
        ' Holds the current event's filled slots. Its Place column actually stores the slot's Pts
        ' value, so a descending sort puts the worst score first.
        Dim dtCoureurPoint As New DataTable
        dtCoureurPoint.Columns.Add("Categorie", GetType(String))
        dtCoureurPoint.Columns.Add("Place", GetType(Integer))

        ' The two retained tables hold copies of dtCoureurPoint for up to two events held back
        ' while a group of events is being completed. xmlSelect and xmlSelect2 point to those
        ' events' nodes.
        Dim dtCoureurPointRetenu1 As New DataTable
        dtCoureurPointRetenu1.Columns.Add("Categorie", GetType(String))
        dtCoureurPointRetenu1.Columns.Add("Place", GetType(Integer))
        Dim dtCoureurPointRetenu2 As New DataTable
        dtCoureurPointRetenu2.Columns.Add("Categorie", GetType(String))
        dtCoureurPointRetenu2.Columns.Add("Place", GetType(Integer))

        ' One row per club, holding the values used as sort keys for the final ranking.
        Dim dtClubs As New DataTable
        dtClubs.Columns.Add("Club", GetType(String))
        dtClubs.Columns.Add("Equipe", GetType(Integer))
        dtClubs.Columns.Add("Points", GetType(Integer))
        dtClubs.Columns.Add("PlaceDe1", GetType(Integer))  ' Place Du Premier
        dtClubs.Columns.Add("PlaceDe2", GetType(Integer))  ' Place Du Deuxieme
        dtClubs.Columns.Add("PlaceDe3", GetType(Integer))  ' Place Du Troisieme

        For Each voClub As Xml.XmlNode In xmlLstClubs.SelectNodes("//CLUBS/Club")
            pointClubPourCompare = 0
            nbPlaceDe1 = 0
            nbPlaceDe2 = 0
            nbPlaceDe3 = 0
            indexElimine = 0
            pointElimine = 0
            nElimine = 0
            dtCoureurPointRetenu1.Clear()
            dtCoureurPointRetenu2.Clear()

            ' For each event node, every slot with a Place value adds its score to pointCoureur,
            ' adds a row to dtCoureurPoint and counts as one result. A node with no filled slots
            ' scores 0.
            For Each xnodeChilds As Xml.XmlNode In voClub.ChildNodes
                pointCoureurCategorie = 0
                pointCoureur = 0
                pointECompCoureurCategorie = 0
                dtCoureurPoint.Clear()

                If xnodeChilds.Attributes("PlacePO") IsNot Nothing Then
                    '' _PO_
                    If xnodeChilds.Attributes("PlacePO").Value <> "" Then
                        dtCoureurPoint.Rows.Add("PO", CInt(xnodeChilds.Attributes("PtsPO").Value))
                        pointCoureur += CInt(xnodeChilds.Attributes("PtsPO").Value)
                        pointECompCoureurCategorie += 1
                        ' nbPlaceDe1, nbPlaceDe2 and nbPlaceDe3 count a club's 1st, 2nd and 3rd
                        ' places across all slots. They feed PlaceDe1, PlaceDe2 and PlaceDe3 as
                        ' tie-breakers.
                        If CInt(xnodeChilds.Attributes("PlacePO").Value) = 1 Then nbPlaceDe1 += 1
                        If CInt(xnodeChilds.Attributes("PlacePO").Value) = 2 Then nbPlaceDe2 += 1
                        If CInt(xnodeChilds.Attributes("PlacePO").Value) = 3 Then nbPlaceDe3 += 1
                    End If
                End If
                If xnodeChilds.Attributes("PlacePU1") IsNot Nothing Then
                    '' _PU_
                    If xnodeChilds.Attributes("PlacePU1").Value <> "" Then
                        dtCoureurPoint.Rows.Add("PU1", CInt(xnodeChilds.Attributes("PtsPU1").Value))
                        pointCoureur += CInt(xnodeChilds.Attributes("PtsPU1").Value)
                        pointECompCoureurCategorie += 1
                        If CInt(xnodeChilds.Attributes("PlacePU1").Value) = 1 Then nbPlaceDe1 += 1
                        If CInt(xnodeChilds.Attributes("PlacePU1").Value) = 2 Then nbPlaceDe2 += 1
                        If CInt(xnodeChilds.Attributes("PlacePU1").Value) = 3 Then nbPlaceDe3 += 1
                    End If
                End If
                If xnodeChilds.Attributes("PlacePU2") IsNot Nothing Then
                    '' _PU_
                    If xnodeChilds.Attributes("PlacePU2").Value <> "" Then
                        dtCoureurPoint.Rows.Add("PU2", CInt(xnodeChilds.Attributes("PtsPU2").Value))
                        pointCoureur += CInt(xnodeChilds.Attributes("PtsPU2").Value)
                        pointECompCoureurCategorie += 1
                        If CInt(xnodeChilds.Attributes("PlacePU2").Value) = 1 Then nbPlaceDe1 += 1
                        If CInt(xnodeChilds.Attributes("PlacePU2").Value) = 2 Then nbPlaceDe2 += 1
                        If CInt(xnodeChilds.Attributes("PlacePU2").Value) = 3 Then nbPlaceDe3 += 1
                    End If
                End If
                If xnodeChilds.Attributes("PlaceBE1") IsNot Nothing Then
                    '' _BE_
                    If xnodeChilds.Attributes("PlaceBE1").Value <> "" Then
                        dtCoureurPoint.Rows.Add("BE1", CInt(xnodeChilds.Attributes("PtsBE1").Value))
                        pointCoureur += CInt(xnodeChilds.Attributes("PtsBE1").Value)
                        pointECompCoureurCategorie += 1
                        If CInt(xnodeChilds.Attributes("PlaceBE1").Value) = 1 Then nbPlaceDe1 += 1
                        If CInt(xnodeChilds.Attributes("PlaceBE1").Value) = 2 Then nbPlaceDe2 += 1
                        If CInt(xnodeChilds.Attributes("PlaceBE1").Value) = 3 Then nbPlaceDe3 += 1
                    End If
                End If
                If xnodeChilds.Attributes("PlaceBE2") IsNot Nothing Then
                    '' _BE_
                    If xnodeChilds.Attributes("PlaceBE2").Value <> "" Then
                        dtCoureurPoint.Rows.Add("BE2", CInt(xnodeChilds.Attributes("PtsBE2").Value))
                        pointCoureur += CInt(xnodeChilds.Attributes("PtsBE2").Value)
                        pointECompCoureurCategorie += 1
                        If CInt(xnodeChilds.Attributes("PlaceBE2").Value) = 1 Then nbPlaceDe1 += 1
                        If CInt(xnodeChilds.Attributes("PlaceBE2").Value) = 2 Then nbPlaceDe2 += 1
                        If CInt(xnodeChilds.Attributes("PlaceBE2").Value) = 3 Then nbPlaceDe3 += 1
                    End If
                End If
                If xnodeChilds.Attributes("PlaceMI") IsNot Nothing Then
                    '' _MI_
                    If xnodeChilds.Attributes("PlaceMI").Value <> "" Then
                        dtCoureurPoint.Rows.Add("MI", CInt(xnodeChilds.Attributes("PtsMI").Value))
                        pointCoureur += CInt(xnodeChilds.Attributes("PtsMI").Value)
                        pointECompCoureurCategorie += 1
                        If CInt(xnodeChilds.Attributes("PlaceMI").Value) = 1 Then nbPlaceDe1 += 1
                        If CInt(xnodeChilds.Attributes("PlaceMI").Value) = 2 Then nbPlaceDe2 += 1
                        If CInt(xnodeChilds.Attributes("PlaceMI").Value) = 3 Then nbPlaceDe3 += 1
                    End If
                End If

                '_____________________________________________ CALCUL SEULEMENT POUR LES RESULTAT AVEC 3 Points Retenus ---------------------------------------------------------------------------------------------

                If FormMenuGENE.dictionaryNbCatCourse(xnodeChilds.Attributes("Name").Value) = 4 Then
                    ' The enclosing test picks events whose dictionaryNbCatCourse count is exactly
                    ' 4, and these are scored alone. With all 6 slots filled, the worst score is
                    ' dropped; otherwise the plain sum counts. Example: scores 2, 5, 1, 7, 3 and 4
                    ' sum to 22, the view yields 7 first, and the event counts 15.
                    If pointECompCoureurCategorie = 6 Then
                        ' The descending sort makes the first row of the view the largest score,
                        ' and the loop reads only that row.
                        dtCoureurPoint.DefaultView.Sort = "Place DESC"
                        For Each y As System.Data.DataRowView In dtCoureurPoint.DefaultView
                            pointCoureurCategorie = pointCoureur - y("Place")
                            Exit For
                        Next
                    Else
                        pointCoureurCategorie = pointCoureur
                    End If
                    ' Adds the event's retained score to the club total.
                    pointClubPourCompare = pointClubPourCompare + pointCoureurCategorie
                Else
                    ' Events with any other count are grouped. Their counts are summed in
                    ' pointElimine and their filled slots in nElimine until the counts reach
                    ' exactly 4.
                    pointElimine += FormMenuGENE.dictionaryNbCatCourse(xnodeChilds.Attributes("Name").Value)
                    nElimine += pointECompCoureurCategorie
                    ' Reached on the event that completes the group. If the group has 6 filled
                    ' slots in total, the single worst score across the current event and the held
                    ' events is dropped from whichever event holds it.
                    If pointElimine = 4 Then
                        If nElimine = 6 Then
                            ' Reads the worst score of each of the three tables from the top of a
                            ' descending view. An empty table leaves its value at 0.
                            dtCoureurPoint.DefaultView.Sort = "Place DESC"
                            Dim grandValeurDeLaCase As Integer = 0
                            For Each rowv As System.Data.DataRowView In dtCoureurPoint.DefaultView
                                grandValeurDeLaCase = rowv("Place")
                                Exit For
                            Next

                            dtCoureurPointRetenu1.DefaultView.Sort = "Place DESC"
                            Dim grandValeurRetenu1 As Integer = 0
                            For Each rowv As System.Data.DataRowView In dtCoureurPointRetenu1.DefaultView
                                grandValeurRetenu1 = rowv("Place")
                                Exit For
                            Next
                            dtCoureurPointRetenu2.DefaultView.Sort = "Place DESC"
                            Dim grandValeurRetenu2 As Integer = 0
                            For Each rowv As System.Data.DataRowView In dtCoureurPointRetenu2.DefaultView
                                grandValeurRetenu2 = rowv("Place")
                                Exit For
                            Next
                            ' Ties favour the current event over the held ones, and the first held
                            ' event over the second.
                            If grandValeurDeLaCase >= grandValeurRetenu1 Then
                                If grandValeurDeLaCase >= grandValeurRetenu2 Then
                                    ' Example: a held event scores 4, 6 and 2 (sum 12) and the
                                    ' current event scores 3, 9 and 1 (sum 13). The worst score,
                                    ' 9, is in the current event, so it keeps 13 - 9 = 4, and the
                                    ' club gains 4 plus the held event's 12, which is 16.
                                    pointCoureurCategorie = pointCoureur - grandValeurDeLaCase
                                    xnodeChilds.Attributes("PtsRetenu").Value = pointCoureurCategorie
                                Else
                                    ' When a held event has the worst score, its stored PtsRetenu
                                    ' is lowered by that score; this value was set to the event's
                                    ' full sum when it was held. The current event keeps its full
                                    ' sum.
                                    pointCoureurCategorie = CInt(xmlSelect2.Attributes("PtsRetenu").Value) - grandValeurRetenu2
                                    xmlSelect2.Attributes("PtsRetenu").Value = pointCoureurCategorie
                                    pointCoureurCategorie = pointCoureur
                                End If
                            Else
                                If grandValeurRetenu1 >= grandValeurRetenu2 Then
                                    pointCoureurCategorie = CInt(xmlSelect.Attributes("PtsRetenu").Value) - grandValeurRetenu1
                                    xmlSelect.Attributes("PtsRetenu").Value = pointCoureurCategorie
                                    pointCoureurCategorie = pointCoureur
                                Else
                                    pointCoureurCategorie = CInt(xmlSelect2.Attributes("PtsRetenu").Value) - grandValeurRetenu2
                                    xmlSelect2.Attributes("PtsRetenu").Value = pointCoureurCategorie
                                    pointCoureurCategorie = pointCoureur
                                End If
                            End If
                        Else
                            ' With fewer than 6 filled slots in the group, nothing is dropped, and
                            ' every event keeps its full sum.
                            pointCoureurCategorie = pointCoureur
                        End If
                        ' The group's total enters the club score only here: the current event's
                        ' retained value, plus the PtsRetenu of the first held event and, when two
                        ' were held, of the second.
                        pointClubPourCompare = pointClubPourCompare + pointCoureurCategorie
                        pointClubPourCompare += CInt(xmlSelect.Attributes("PtsRetenu").Value)
                        If indexElimine = 2 Then pointClubPourCompare += CInt(xmlSelect2.Attributes("PtsRetenu").Value)
                        ' The next group starts again from nothing.
                        pointElimine = 0 : nElimine = 0 : indexElimine = 0
                        dtCoureurPointRetenu1.Clear() : dtCoureurPointRetenu2.Clear()
                    Else
                        ' This event is not the one that completes the group, so it is held back.
                        ' The first held event is kept in xmlSelect with its results copied to
                        ' dtCoureurPointRetenu1, the second in xmlSelect2 with
                        ' dtCoureurPointRetenu2. Its points are not added to pointClubPourCompare
                        ' here; they are added when the group completes.
                        If indexElimine = 0 Then
                            xmlSelect = xnodeChilds   'chemin vers le point minimun pour déclaré le club eliminer
                            dtCoureurPointRetenu1 = dtCoureurPoint.Copy
                        Else
                            xmlSelect2 = xnodeChilds   'chemin vers le point minimun pour déclaré le club eliminer
                            dtCoureurPointRetenu2 = dtCoureurPoint.Copy
                        End If
                        indexElimine = indexElimine + 1
                        ' The held event's PtsRetenu is set to its full sum below and may be
                        ' lowered when the group completes.
                        pointCoureurCategorie = pointCoureur
                    End If
                End If
                ' PtsRetenu stores the score that counts toward the club, and PtsProvisoire stores
                ' the plain sum of the filled slots before any drop.
                xnodeChilds.Attributes("PtsRetenu").Value = pointCoureurCategorie
                xnodeChilds.Attributes("PtsProvisoire").Value = pointCoureur
            Next
            ' The club's Point is its event total plus PointArbitre when that attribute is not
            ' empty. PointArbitre is read without a presence check, so every Club must carry it.
            If voClub.Attributes("PointArbitre").Value <> "" Then
                voClub.Attributes("Point").Value = pointClubPourCompare + CInt(voClub.Attributes("PointArbitre").Value)
            Else
                voClub.Attributes("Point").Value = pointClubPourCompare
            End If

            ' EquipeComplete feeds the first sort key, with 6 counted as 5. Clubs at 5 and 6
            ' therefore tie on that key and are separated by points.
            If CInt(voClub.Attributes("EquipeComplete").Value) = 6 Then
                voNbEquipeComplete = 5
            Else
                voNbEquipeComplete = CInt(voClub.Attributes("EquipeComplete").Value)
            End If
            ' Point is read back from the attribute just written, so the PointArbitre bonus is
            ' included in the ranking.
            dtClubs.Rows.Add(voClub.Attributes("Name").Value, voNbEquipeComplete, CInt(voClub.Attributes("Point").Value), nbPlaceDe1, nbPlaceDe2, nbPlaceDe3)
        Next
        ' Saved before ranking; the reload below works on this saved state.
        xmlLstClubs.Save(xpathLstCLubs)

        ' Ranking order is more complete teams first, then fewer points, then more first, second
        ' and third places. Example: two clubs both at Equipe 5 with 40 points are separated by
        ' their counts of first places.
        dtClubs.DefaultView.Sort = "Equipe DESC, Points ASC, PlaceDe1 DESC, PlaceDe2 DESC, PlaceDe3 DESC"
        Dim noeudClub As Xml.XmlNode
        xmlLstClubs.Load(xpathLstCLubs)

        ' Ranks run from 1 in sort order. The counter advances even when a club is not found, so
        ' each rank matches the club's position in the sorted table, and clubs equal on every key
        ' still get distinct consecutive ranks.
        Dim ClassementEnumerator As Integer = 1
        For Each voClub As DataRowView In dtClubs.DefaultView
            noeudClub = TrouveClub(xmlLstClubs, voClub("Club"))
            If noeudClub IsNot Nothing Then
                noeudClub.Attributes("Classement").Value = ClassementEnumerator
            End If
            ClassementEnumerator = ClassementEnumerator + 1
        Next
        xmlLstClubs.Save(xpathLstCLubs)

        Cursor.Current = Cursors.Default

        ' The return value carries no outcome; the computed results exist only in LstClubs.xml.
        Return False

    End Function

    ''' <summary>
    ''' Scans all Club elements in document order and returns the first whose Name equals nomClub
    ''' converted with Convert.ToString. Club elements without a Name are skipped, and Nothing is
    ''' returned when no club matches.
    ''' </summary>
    Private Function TrouveClub(ByVal xmlDoc As Xml.XmlDocument, ByVal nomClub As Object) As Xml.XmlNode
        For Each xnodClub As Xml.XmlNode In xmlDoc.SelectNodes("//CLUBS/Club")
            If xnodClub.Attributes("Name") IsNot Nothing AndAlso xnodClub.Attributes("Name").Value = Convert.ToString(nomClub) Then
                Return xnodClub
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns a new DataGridView that copies a fixed set of behaviour, layout and style properties
    ''' from grid, plus clones of its columns, and its data when cloneSource is True. Properties not
    ''' listed here, such as Dock or Location, keep their defaults, and the new grid is not placed
    ''' on any form.
    ''' </summary>
    Public Function Clone(ByVal grid As DataGridView, ByVal cloneSource As Boolean) As DataGridView

        Dim clon2 As DataGridView
        Clon2 = New DataGridView()

        Clon2.AllowUserToAddRows = grid.AllowUserToAddRows
        Clon2.AllowUserToDeleteRows = grid.AllowUserToDeleteRows
        Clon2.AllowUserToOrderColumns = grid.AllowUserToOrderColumns
        Clon2.AllowUserToResizeColumns = grid.AllowUserToResizeColumns
        Clon2.AllowUserToResizeRows = grid.AllowUserToResizeRows
        ' Cell styles and the font are cloned rather than shared, so later style edits on one grid
        ' do not change the other.
        Clon2.AlternatingRowsDefaultCellStyle = grid.AlternatingRowsDefaultCellStyle.Clone()
        Clon2.AutoScrollOffset = grid.AutoScrollOffset
        Clon2.AutoSize = grid.AutoSize
        Clon2.AutoSizeColumnsMode = grid.AutoSizeColumnsMode
        Clon2.AutoSizeRowsMode = grid.AutoSizeRowsMode
        Clon2.BackgroundColor = grid.BackgroundColor
        Clon2.BorderStyle = grid.BorderStyle
        Clon2.CausesValidation = grid.CausesValidation
        Clon2.CellBorderStyle = grid.CellBorderStyle
        Clon2.ColumnHeadersBorderStyle = grid.ColumnHeadersBorderStyle
        Clon2.ColumnHeadersDefaultCellStyle = grid.ColumnHeadersDefaultCellStyle.Clone()
        Clon2.ColumnHeadersHeight = grid.ColumnHeadersHeight
        Clon2.ColumnHeadersHeightSizeMode = grid.ColumnHeadersHeightSizeMode
        Clon2.ColumnHeadersVisible = grid.ColumnHeadersVisible
        Clon2.EditMode = grid.EditMode
        Clon2.Enabled = grid.Enabled
        Clon2.EnableHeadersVisualStyles = grid.EnableHeadersVisualStyles
        ' Only the Alignment of DefaultCellStyle is copied, not the whole style.
        Clon2.DefaultCellStyle.Alignment = grid.DefaultCellStyle.Alignment
        Clon2.Font = CType(grid.Font.Clone(), Font)
        Clon2.ForeColor = grid.ForeColor
        Clon2.GridColor = grid.GridColor
        Clon2.MultiSelect = grid.MultiSelect
        Clon2.ReadOnly = grid.ReadOnly
        Clon2.RowHeadersBorderStyle = grid.RowHeadersBorderStyle
        Clon2.RowHeadersDefaultCellStyle = grid.RowHeadersDefaultCellStyle.Clone()
        Clon2.RowHeadersVisible = grid.RowHeadersVisible
        Clon2.RowHeadersWidth = grid.RowHeadersWidth
        Clon2.RowHeadersWidthSizeMode = grid.RowHeadersWidthSizeMode
        Clon2.ScrollBars = grid.ScrollBars
        Clon2.RowsDefaultCellStyle = grid.RowsDefaultCellStyle.Clone()
        Clon2.SelectionMode = grid.SelectionMode
        Clon2.ShowCellErrors = grid.ShowCellErrors
        Clon2.ShowCellToolTips = grid.ShowCellToolTips
        Clon2.ShowEditingIcon = grid.ShowEditingIcon
        Clon2.ShowRowErrors = grid.ShowRowErrors
        Clon2.AutoGenerateColumns = grid.AutoGenerateColumns
        Clon2.Height = grid.Height
        Clon2.Width = grid.Width

        ' Columns are cloned one by one because a column object can belong to only one grid. Their
        ' definitions are copied, not any cell data.
        For Each col As DataGridViewColumn In grid.Columns

            Clon2.Columns.Add(DirectCast(col.Clone(), DataGridViewColumn))

        Next

        If cloneSource Then

            ' A bound source is shared, not copied, so both grids show and edit the same data
            ' object.
            If grid.DataSource IsNot Nothing Then

                clon2.DataSource = grid.DataSource
            Else
                ' row iteration needs to be after the column definitions
                For Each dgvr As DataGridViewRow In grid.Rows

                    ' Skips the placeholder new row of a grid that allows adding rows, so it is
                    ' not copied as a data row.
                    If Not dgvr.IsNewRow Then

                        ' CloneWithValues is needed because cloning a row alone gives cells
                        ' without their values.
                        Clon2.Rows.Add(CloneWithValues(dgvr))

                    End If

                Next
            End If
        End If

        Return Clon2

    End Function

    ''' <summary>
    ''' Returns a copy of row whose cells point to the same Value objects as the original, so
    ''' reference values are shared, not deep-copied. Like the clones above, the new row belongs to
    ''' no grid until it is added.
    ''' </summary>
    Public Function CloneWithValues(ByVal row As DataGridViewRow) As DataGridViewRow
        Dim clonedRow As DataGridViewRow = DirectCast(row.Clone(), DataGridViewRow)
        Dim i As Integer = 0
        ' For a row with no cells, nMax is -1 and the loop does not run.
        Dim nMax As Integer = CInt(row.Cells.Count - 1)
        For i = 0 To nMax
            clonedRow.Cells(i).Value = row.Cells(i).Value
        Next
        Return clonedRow
    End Function
End Module
