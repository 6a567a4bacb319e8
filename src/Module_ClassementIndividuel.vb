' Builds the individual ranking for one category and writes it back into LstCoureurs.xml. It finds
' the enabled course files for the category from the main form's menus, then loads every rider of
' the category into an in-memory table. Each rider's rank or points from each course file are
' added into one total. The table is sorted by that total and then by per-course tie-breakers, and
' consecutive ranks are written to riders with a valid total.
Imports System.Xml

Module Module_ClassementIndividuel

    Public Function Calcul_ClassInd(ByVal sCategorie As String) As Boolean


        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' The category's tag has its dashes turned into underscores so it can be compared with
        ' menu item names, which hold the tag after the "ToolStripMenuItem_Course_" prefix.
        Dim sTagCategorie As String = FormMenuGENE.dictionaryCategories2(sCategorie)
        sTagCategorie = sTagCategorie.Replace("-", "_")
        Dim dico_Parcours As New Dictionary(Of String, String)
        'Récupération des fichiers parcours présent pour la catégorie
        For Each TSMI_Course In FormMenuGENE.ToolStripMenuItem_Course.DropDownItems.OfType(Of ToolStripMenuItem)()
            If sTagCategorie = TSMI_Course.Name.Replace("ToolStripMenuItem_Course_", "") Then

                For Each TSMI_Parcours In TSMI_Course.DropDownItems.OfType(Of ToolStripMenuItem)()
                    If TSMI_Parcours.Enabled = True Then
                        Dim sNom = TSMI_Parcours.Name
                        Dim tabResult = sNom.Split("_")
                        ' The course choice is the text after the last underscore of the course
                        ' menu item's name.
                        Dim sChoix = tabResult(tabResult.Length - 1)
                        For Each dic_cursor In FormMenuGENE.dictionaryNomFicCourse
                            ' A data file is kept when its key contains "_<tag>_<choice>".
                            ' Dictionary.Add throws if two enabled items select the same file.
                            If dic_cursor.Key.Contains("_" & sTagCategorie & "_" & sChoix) Then
                                dico_Parcours.Add(dic_cursor.Key, dic_cursor.Value)
                            End If
                        Next
                    End If
                Next

            End If
        Next

        '-----------------
        'Création de la DATATABLE qui contiendra tout les coureurs de la catégorie
        '-----------------
        Dim DT As New DataTable
        DT.Columns.Add("Dossard", GetType(Integer))
        DT.Columns.Add("Point", GetType(Integer))

        For Each kvp In dico_Parcours
            Dim sType = kvp.Value
            Select Case sType

                ' Timed or ranked events give a rank column and points-based events give a points
                ' column. Both are summed into Point below, so one column is added per course
                ' type, and a second course of the same type would make Columns.Add throw on the
                ' duplicate name.
                Case "JEUX", "MECA", "CYCLO_P", "CYCLO_T", "VITESSE_P", "VITESSE_T", "VITESSE"
                    DT.Columns.Add(sType & "_Classement", GetType(Integer))


                Case "QCM", "ROUTE", "POINTS", "SCRATCH", "ELIMINATION"
                    DT.Columns.Add(sType & "_Point", GetType(Integer))

            End Select
        Next

        '-----------------
        'Chargement des coureurs dans la DATATABLE
        '-----------------
        Dim xD_Coureur As New XmlDocument
        Dim sFicPath = FormMenuGENE.sGlobalDirectoryPathDATA & "\LstCoureurs.xml"
        xD_Coureur.Load(sFicPath)

        For Each xN_Coureur As XmlNode In xD_Coureur.SelectNodes("//COUREURS/" & sCategorie & "/Coureur")
            ' Each row starts with Point 0. The per-course columns stay DBNull until the loop
            ' below fills them.
            DT.Rows.Add(xN_Coureur.Attributes("Dossard").Value, 0)
        Next

        '-----------------
        'Alimentation des Points par coureur
        '-----------------
        Dim xDOC As New XmlDocument

        For Each kvp In dico_Parcours
            xDOC.Load(FormMenuGENE.sGlobalDirectoryPathDATA & "\" & kvp.Key)

            For Each DR As DataRow In DT.Rows
                ' Each course file is expected to contain every rider of the category with
                ' Classement and Point attributes, since the node is used without a Nothing check.
                Dim xN_Coureur = xDOC.SelectSingleNode("/COUREURS/" & sCategorie & "/Coureur[@Dossard='" & DR("Dossard") & "']")
                Dim sType = kvp.Value

                Select Case sType
                    Case "JEUX", "MECA", "CYCLO_P", "CYCLO_T", "VITESSE_P", "VITESSE_T", "VITESSE"

                        If System.String.IsNullOrEmpty(xN_Coureur.Attributes("Classement").Value) Then
                            ' A missing rank counts as 999, so any missing result pushes the total
                            ' to 999 or more. For example, ranks 3 and 5 total 8, but 3 plus a
                            ' missing rank totals 1002, and that rider's ranking is cleared
                            ' further down.
                            DR(sType & "_Classement") = 999
                        Else
                            DR(sType & "_Classement") = xN_Coureur.Attributes("Classement").Value
                        End If

                        DR("Point") += DR(sType & "_Classement")

                    Case "QCM", "ROUTE", "POINTS", "SCRATCH", "ELIMINATION"

                        If System.String.IsNullOrEmpty(xN_Coureur.Attributes("Point").Value) Then
                            DR(sType & "_Point") = 999
                        Else
                            DR(sType & "_Point") = CInt(xN_Coureur.Attributes("Point").Value)
                        End If

                        DR("Point") += DR(sType & "_Point")
                End Select


            Next
        Next

        '-----------------
        'Tri de la DATATABLE
        '-----------------

        '--------------------------------------
        '-- Récupération de l'ordre des champs à trier
        '--------------------------------------
        Dim sOrdrTrt = "Point"
        ' Left untyped because it holds a KeyValuePair. When nothing matches, FirstOrDefault
        ' returns the default pair, whose Key is Nothing, and that is how each block below detects
        ' an absent course type.
        Dim result

        result = dico_Parcours.Where(Function(x) x.Value = "JEUX").FirstOrDefault
        If Not result.Key Is Nothing Then
            ' Tie-breakers are appended in a fixed order: JEUX, CYCLO_P, CYCLO_T, MECA, ROUTE,
            ' QCM, POINTS, SCRATCH, ELIMINATION. VITESSE columns count toward Point but never
            ' break ties.
            sOrdrTrt = sOrdrTrt & ", JEUX_Classement"
        End If

        result = dico_Parcours.Where(Function(x) x.Value = "CYCLO_P").FirstOrDefault
        If Not result.Key Is Nothing Then
            sOrdrTrt = sOrdrTrt & ", CYCLO_P_Classement"
        End If

        result = dico_Parcours.Where(Function(x) x.Value = "CYCLO_T").FirstOrDefault
        If Not result.Key Is Nothing Then
            sOrdrTrt = sOrdrTrt & ", CYCLO_T_Classement"
        End If

        result = dico_Parcours.Where(Function(x) x.Value = "MECA").FirstOrDefault
        If Not result.Key Is Nothing Then
            sOrdrTrt = sOrdrTrt & ", MECA_Classement"
        End If

        result = dico_Parcours.Where(Function(x) x.Value = "ROUTE").FirstOrDefault
        If Not result.Key Is Nothing Then
            sOrdrTrt = sOrdrTrt & ", ROUTE_Point"
        End If

        result = dico_Parcours.Where(Function(x) x.Value = "QCM").FirstOrDefault
        If Not result.Key Is Nothing Then
            sOrdrTrt = sOrdrTrt & ", QCM_Point"
        End If

        result = dico_Parcours.Where(Function(x) x.Value = "POINTS").FirstOrDefault
        If Not result.Key Is Nothing Then
            sOrdrTrt = sOrdrTrt & ", POINTS_Point"
        End If

        result = dico_Parcours.Where(Function(x) x.Value = "SCRATCH").FirstOrDefault
        If Not result.Key Is Nothing Then
            sOrdrTrt = sOrdrTrt & ", SCRATCH_Point"
        End If

        result = dico_Parcours.Where(Function(x) x.Value = "ELIMINATION").FirstOrDefault
        If Not result.Key Is Nothing Then
            sOrdrTrt = sOrdrTrt & ", ELIMINATION_Point"
        End If

        ' With no direction given, every column sorts ascending, so the lowest total comes first.
        ' The loop below walks rows in this view order, not insertion order.
        DT.DefaultView.Sort = sOrdrTrt

        '-----------------
        'Alimentation du fichier LstCoureurs.xml
        '-----------------

        Dim xN_Coureur_Init As XmlNode
        sFicPath = FormMenuGENE.sGlobalDirectoryPathDATA & "\LstCoureurs.xml"
        ' The file is reloaded so the attributes are written onto a freshly loaded document before
        ' it is saved.
        xD_Coureur.Load(sFicPath)
        Dim I As Integer = 0

        For Each DRV As DataRowView In DT.DefaultView

            xN_Coureur_Init = xD_Coureur.SelectSingleNode("/COUREURS/" & sCategorie & "/Coureur[@Dossard='" & DRV("Dossard") & "']")

            If Not xN_Coureur_Init Is Nothing Then

                ' A total of 0 (no contributing course) or of 999 or more (a missing result)
                ' blanks the rider's Classement and Point. Only the other riders advance I, so
                ' blanked riders take no rank number.
                If DRV("Point") = 0 Or DRV("Point") >= 999 Then
                    xN_Coureur_Init.Attributes("Classement").Value = ""
                    xN_Coureur_Init.Attributes("Point").Value = ""
                Else
                    I += 1
                    ' Riders with equal totals and equal tie-breakers still get distinct
                    ' consecutive ranks, in the order the view returns them.
                    xN_Coureur_Init.Attributes("Classement").Value = I
                    xN_Coureur_Init.Attributes("Point").Value = DRV("Point")
                End If
            End If
        Next

        ' The whole document is saved over LstCoureurs.xml, replacing every earlier Classement and
        ' Point for this category.
        xD_Coureur.Save(sFicPath)

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Function


End Module
