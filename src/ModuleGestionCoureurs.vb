' Builds the XML working files for a race meeting from the attendance spreadsheet. Import_Coureurs
' first empties the data folder. It then reads each selected category sheet of LstCoureurs.xls
' into LstCoureurs.xml, tallying riders per club and per age group as it goes. From the checked
' event boxes in FormMenuGENE.PanelGrilles it maps event names to category codes, then writes
' LstClubs.xml with the club tallies and, in team mode, empty scoring slots per event. Last, each
' checked event gets its own copy of the rider list, cut down to its categories and given that
' event's result attributes.
Imports System.IO
Imports System.Xml

Module ModuleGestionCoureurs

#Region "Création du fichier lstCoureurs.Xml"


    ''' <summary>
    ''' Every setting comes from FormMenuGENE fields and controls. Reaching the end returns Nothing,
    ''' which a Boolean caller receives as False.
    ''' </summary>
    Function Import_Coureurs() As Boolean
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Dim FichierSourceCoureurs As String

        Dim MySet As New System.Data.DataSet
        ' Maps a club name in upper case to seven counters joined by ';': 0 PL, 1 PO, 2 PU, 3 BJ
        ' boys, 4 BJ girls, 5 MI boys, 6 MI girls. LstClubs.xml reads them back by these indexes.
        Dim myClub As New Dictionary(Of String, String)
        ' Maps an event name to the ';'-joined category codes that run it, e.g. VITESSE -> PO;PU.
        ' It is filled from the checkboxes and turned into the Course elements of each club.
        Dim myCourseAmodifer As New Dictionary(Of String, String)
        Dim FichierDestinationCoureurs As String
        Dim CopyCoureur As Object

        ' Emptying the data folder first lets the File.Copy calls further down, which do not
        ' overwrite, succeed when the import is run again.
        For Each myFile As String In Directory.GetFiles(FormMenuGENE.sGlobalDirectoryPathDATA)
            File.Delete(myFile)
        Next

        Dim settings = New XmlWriterSettings() With {
            .Indent = True
        }

        ' This file is written and closed before anything else because it is the template copied
        ' for every event.
        Dim writer As XmlWriter = XmlWriter.Create(FormMenuGENE.sGlobalDirectoryPathDATA & "\LstCoureurs.xml", settings)
        writer.WriteStartDocument()   '<?xml version="1.0" encoding="utf-8"
        writer.WriteStartElement("COUREURS") ' Nom de la Racine

        For Each MyCategorie In FormMenuGENE.dictionaryCategories1
            ' Only categories whose flag is -1 get an element and a sheet read. The key serves
            ' both as the XML element name and as the Excel sheet name.
            If MyCategorie.Value = -1 Then
                Try
                    writer.WriteStartElement(MyCategorie.Key) ' benjamins-f
                    ' The same DataSet is reused across categories, so its rows are cleared to
                    ' keep one sheet's riders from being written under the next category.
                    MySet.Clear()

                    ' HDR=Yes takes the first sheet row as column names, which the Présence filter
                    ' relies on. IMEX=1 reads mixed columns as text.
                    Using MyConnectionOleDb As New System.Data.OleDb.OleDbConnection("Provider=" & FormMenuGENE.sGlobalProviderOleDb & ";Data Source=" & FormMenuGENE.sGlobalDirectoryPathINFIC & "\LstCoureurs.xls" & ";Extended Properties=" & Chr(34) & "Excel 8.0;HDR=Yes;IMEX=1" & Chr(34))
                        Using Adaptor As New System.Data.OleDb.OleDbDataAdapter("select * from [" + MyCategorie.Key + "$] WHERE Présence = 'X' or Présence = 'x' ", MyConnectionOleDb)
                            Adaptor.Fill(MySet)
                        End Using
                    End Using

                    ' Columns are read by position: 0 bib, 1 surname, 2 first name, 3 club, 4
                    ' year, 5 licence, 6 category.
                    For MyRow = 0 To MySet.Tables(0).Rows.Count - 1
                        ' A present row without a numeric bib is left out: every event finds its
                        ' riders by bib.
                        If Not IsNumeric(MySet.Tables(0).Rows(MyRow).Item(0).ToString) Then Continue For
                        writer.WriteStartElement("Coureur")
                        ' Point and Classement start empty here. The per-event copies remove them
                        ' and set their own.
                        writer.WriteAttributeString("Point", "", "")
                        writer.WriteAttributeString("Classement", "", "")
                        writer.WriteAttributeString("Categorie", "", MySet.Tables(0).Rows(MyRow).Item(6).ToString.ToUpper)
                        writer.WriteAttributeString("Licence", "", MySet.Tables(0).Rows(MyRow).Item(5).ToString)

                        writer.WriteAttributeString("Annee", "", MySet.Tables(0).Rows(MyRow).Item(4).ToString)
                        writer.WriteAttributeString("Club", "", MySet.Tables(0).Rows(MyRow).Item(3).ToString.ToUpper)
                        ' Only the first letter is upper-cased, so 'jEAN' becomes 'Jean'. A
                        ' one-letter name becomes that letter in upper case, and an empty one
                        ' stays empty.
                        writer.WriteAttributeString("Prenom", "", Left(MySet.Tables(0).Rows(MyRow).Item(2).ToString, 1).ToUpper & Mid(MySet.Tables(0).Rows(MyRow).Item(2).ToString, 2).ToLower)
                        writer.WriteAttributeString("Nom", "", MySet.Tables(0).Rows(MyRow).Item(1).ToString.ToUpper)
                        writer.WriteAttributeString("Dossard", "", CInt(MySet.Tables(0).Rows(MyRow).Item(0).ToString))
                        writer.WriteEndElement() '/Coureur

                        ' A club seen for the first time starts with seven zero counters.
                        If myClub.ContainsKey(MySet.Tables(0).Rows(MyRow).Item(3).ToString.ToUpper) = True Then
                        Else
                            myClub.Add(MySet.Tables(0).Rows(MyRow).Item(3).ToString.ToUpper, "0;0;0;0;0;0;0")
                        End If

                        ' The counters are text. The late-bound += below turns the chosen one into
                        ' a number, and Join writes it back as text, so a club with three BJ boys
                        ' holds '0;0;0;3;0;0;0'.
                        CopyCoureur = myClub(MySet.Tables(0).Rows(MyRow).Item(3).ToString.ToUpper).Split(";")

                        ' The tests run in order on the upper-cased category, so the first code
                        ' found wins. -F marks girls for BJ and MI. A category with none of these
                        ' codes is written to the file but not counted.
                        If MySet.Tables(0).Rows(MyRow).Item(6).ToString.ToUpper.Contains("PL") Then
                            CopyCoureur(0) += 1
                        ElseIf MySet.Tables(0).Rows(MyRow).Item(6).ToString.ToUpper.Contains("PO") Then
                            CopyCoureur(1) += 1
                        ElseIf MySet.Tables(0).Rows(MyRow).Item(6).ToString.ToUpper.Contains("PU") Then
                            CopyCoureur(2) += 1
                        ElseIf MySet.Tables(0).Rows(MyRow).Item(6).ToString.ToUpper.Contains("BJ") Then
                            If MySet.Tables(0).Rows(MyRow).Item(6).ToString.ToUpper.Contains("-F") Then
                                CopyCoureur(4) += 1
                            Else
                                CopyCoureur(3) += 1
                            End If
                        ElseIf MySet.Tables(0).Rows(MyRow).Item(6).ToString.ToUpper.Contains("MI") Then
                            If MySet.Tables(0).Rows(MyRow).Item(6).ToString.ToUpper.Contains("-F") Then
                                CopyCoureur(6) += 1
                            Else
                                CopyCoureur(5) += 1
                            End If
                        End If

                        myClub(MySet.Tables(0).Rows(MyRow).Item(3).ToString.ToUpper) = Join(CopyCoureur, ";")
                    Next MyRow
                    writer.WriteEndElement() '/benjamins-f
                Catch ex As Exception
                    ' A sheet that cannot be read ends its category there. The category is closed
                    ' so that the next categories are not written inside it.
                    writer.WriteEndElement()
                End Try
            End If
        Next

        writer.WriteEndElement()
        writer.WriteEndDocument()
        writer.Close()


        Dim NumberCoureur As Integer = 0
        ' This is the same filter as the per-event copy below, narrowed to the four team codes. A
        ' name splits on '_' into CheckBox, ROUTE or PISTE, the code, then either a gender and the
        ' event name or the event name alone.
        For Each myinfoCourse As CheckBox In FormMenuGENE.PanelGrilles.Controls.OfType(Of CheckBox)()
            If ((myinfoCourse.Name.Contains("CheckBox_ROUTE_") Or myinfoCourse.Name.Contains("CheckBox_PISTE_")) And myinfoCourse.Checked And Not myinfoCourse.Name.Contains("_S_")) Then
                If (myinfoCourse.Name.Contains("_PO_") Or myinfoCourse.Name.Contains("_PU_") Or myinfoCourse.Name.Contains("_BE_") Or myinfoCourse.Name.Contains("_MI_")) Then

                    ' Gendered events are keyed by the fifth part, so CheckBox_ROUTE_BE_G_X adds
                    ' BE under X.
                    If myinfoCourse.Name.Contains("_BE_G_") Or myinfoCourse.Name.Contains("_MI_G_") Then
                        If myCourseAmodifer.ContainsKey(Split(myinfoCourse.Name, "_")(4)) = True Then
                            myCourseAmodifer(Split(myinfoCourse.Name, "_")(4)) = myCourseAmodifer(Split(myinfoCourse.Name, "_")(4)) & ";" & Split(myinfoCourse.Name, "_")(2)
                        Else
                            myCourseAmodifer.Add(Split(myinfoCourse.Name, "_")(4), Split(myinfoCourse.Name, "_")(2))
                        End If
                    Else
                        ' The matching _F_ box is skipped, so BE or MI is added once per gendered
                        ' event. Other names take the fourth part as the event, e.g.
                        ' CheckBox_PISTE_PO_VITESSE adds PO under VITESSE.
                        If myinfoCourse.Name.Contains("_BE_F_") Or myinfoCourse.Name.Contains("_MI_F_") Then
                        ElseIf myCourseAmodifer.ContainsKey(Split(myinfoCourse.Name, "_")(3)) = True Then
                            myCourseAmodifer(Split(myinfoCourse.Name, "_")(3)) = myCourseAmodifer(Split(myinfoCourse.Name, "_")(3)) & ";" & Split(myinfoCourse.Name, "_")(2)
                        Else
                            myCourseAmodifer.Add(Split(myinfoCourse.Name, "_")(3), Split(myinfoCourse.Name, "_")(2))
                        End If
                    End If

                End If
            End If
        Next

        writer = XmlWriter.Create(FormMenuGENE.sGlobalDirectoryPathDATA & "\LstClubs.xml", settings)
        writer.WriteStartDocument()   '<?xml version="1.0" encoding="utf-8"
        writer.WriteStartElement("CLUBS") ' Nom de la Racine

        For Each MyClubs In myClub
            CopyCoureur = MyClubs.Value.Split(";")
            writer.WriteStartElement("Club")
            If FormMenuGENE.RadioButtonEquipeOUI.Checked = True Then
                writer.WriteAttributeString("Point", "", "")
                writer.WriteAttributeString("Classement", "", "")
                writer.WriteAttributeString("PointArbitre", "", "")
            End If
            ' EquipeComplete counts team slots over the enabled categories. MI-G and MI add one
            ' each when non-zero. BE-G, BE and PU add one for a single rider and two for more. PO
            ' adds one, and MI-F and PL add nothing. With BENJAMINS-G, PUPILLES and POUSSINS
            ' enabled, 3 BJ boys, 1 PU and 2 PO give 2 + 1 + 1 = 4.
            Dim MaxCoureursMI As Integer = 0
            ' Indexing dictionaryCategories1 by key throws KeyNotFoundException for an absent
            ' name, so each category name looked up here must be present. A non-zero value means
            ' the category is in use.
            If FormMenuGENE.dictionaryCategories1("MINIMES-F") <> 0 Then
                NumberCoureur = CopyCoureur(6)
                writer.WriteAttributeString("MI-F", "", NumberCoureur)
            End If
            If FormMenuGENE.dictionaryCategories1("MINIMES-G") <> 0 Then
                NumberCoureur = CopyCoureur(5)
                writer.WriteAttributeString("MI-G", "", NumberCoureur)
                If NumberCoureur <> 0 Then MaxCoureursMI += 1
            End If

            If FormMenuGENE.dictionaryCategories1("MINIMES") <> 0 Then
                NumberCoureur = CInt(CopyCoureur(5)) + CInt(CopyCoureur(6))
                writer.WriteAttributeString("MI", "", NumberCoureur)
                If NumberCoureur <> 0 Then MaxCoureursMI += 1
            End If


            If FormMenuGENE.dictionaryCategories1("BENJAMINS-F") <> 0 Then
                NumberCoureur = CopyCoureur(4)
                writer.WriteAttributeString("BE-F", "", NumberCoureur)
            End If
            If FormMenuGENE.dictionaryCategories1("BENJAMINS-G") <> 0 Then
                NumberCoureur = CopyCoureur(3)
                writer.WriteAttributeString("BE-G", "", NumberCoureur)
                If NumberCoureur <> 0 Then
                    If NumberCoureur = 1 Then
                        MaxCoureursMI += 1
                    Else
                        MaxCoureursMI += 2
                    End If
                End If
            End If
            If FormMenuGENE.dictionaryCategories1("BENJAMINS") <> 0 Then
                NumberCoureur = CInt(CopyCoureur(3)) + CInt(CopyCoureur(4))
                writer.WriteAttributeString("BE", "", NumberCoureur)
                If NumberCoureur <> 0 Then
                    If NumberCoureur = 1 Then
                        MaxCoureursMI += 1
                    Else
                        MaxCoureursMI += 2
                    End If
                End If
            End If

            If FormMenuGENE.dictionaryCategories1("PUPILLES") <> 0 Then
                NumberCoureur = CopyCoureur(2)
                writer.WriteAttributeString("PU", "", NumberCoureur)
                If NumberCoureur <> 0 Then
                    If NumberCoureur = 1 Then
                        MaxCoureursMI += 1
                    Else
                        MaxCoureursMI += 2
                    End If
                End If
            End If

            If FormMenuGENE.dictionaryCategories1("POUSSINS") <> 0 Then
                NumberCoureur = CopyCoureur(1)
                writer.WriteAttributeString("PO", "", NumberCoureur)
                If NumberCoureur <> 0 Then
                    MaxCoureursMI += 1
                End If
            End If

            If FormMenuGENE.dictionaryCategories1("PRE-LICENCIES") <> 0 Then
                NumberCoureur = CopyCoureur(0)
                writer.WriteAttributeString("PL", "", NumberCoureur)
            End If

            If FormMenuGENE.RadioButtonEquipeOUI.Checked = True Then
                writer.WriteAttributeString("EquipeComplete", "", CStr(MaxCoureursMI))
            End If

            ' Name is written after the counts, so it follows them among the Club attributes.
            writer.WriteAttributeString("Name", "", MyClubs.Key)

            If FormMenuGENE.RadioButtonEquipeOUI.Checked = True Then
                ' Each club gets one Course per event in myCourseAmodifer. PU and BE get two point
                ' and place slots, PO and MI one.
                For Each MyCourse In myCourseAmodifer
                    writer.WriteStartElement("Course")
                    writer.WriteAttributeString("Name", "", MyCourse.Key)
                    For Each MyInfoCategorie As String In Split(MyCourse.Value, ";")
                        If MyInfoCategorie = "PO" Then
                            writer.WriteAttributeString("PtsPO", "", "")
                            writer.WriteAttributeString("PlacePO", "", "")
                        End If
                        If MyInfoCategorie = "PU" Then
                            writer.WriteAttributeString("PtsPU1", "", "")
                            writer.WriteAttributeString("PlacePU1", "", "")
                            writer.WriteAttributeString("PtsPU2", "", "")
                            writer.WriteAttributeString("PlacePU2", "", "")
                        End If
                        If MyInfoCategorie = "BE" Then
                            writer.WriteAttributeString("PtsBE1", "", "")
                            writer.WriteAttributeString("PlaceBE1", "", "")
                            writer.WriteAttributeString("PtsBE2", "", "")
                            writer.WriteAttributeString("PlaceBE2", "", "")
                        End If
                        If MyInfoCategorie = "MI" Then
                            writer.WriteAttributeString("PtsMI", "", "")
                            writer.WriteAttributeString("PlaceMI", "", "")
                        End If
                    Next
                    writer.WriteAttributeString("PtsRetenu", "", "")
                    writer.WriteAttributeString("PtsProvisoire", "", "")
                    writer.WriteEndElement()
                Next
            End If

            writer.WriteEndElement() '/Club
        Next MyClubs


        writer.WriteEndElement()
        writer.WriteEndDocument()
        writer.Close()

        ' Shell starts taskkill and returns without waiting. The command forcibly ends processes
        ' by the image name Excel.exe.
        Shell("taskkill /F /IM Excel.exe")

        FichierSourceCoureurs = FormMenuGENE.sGlobalDirectoryPathDATA & "\LstCoureurs.xml"
        For Each myinfoCourse As CheckBox In FormMenuGENE.PanelGrilles.Controls.OfType(Of CheckBox)()
            If ((myinfoCourse.Name.Contains("CheckBox_ROUTE_") Or myinfoCourse.Name.Contains("CheckBox_PISTE_")) And myinfoCourse.Checked And Not myinfoCourse.Name.Contains("_S_")) Then
                ' The copy is named after the checkbox without its CheckBox_ prefix, e.g.
                ' PISTE_PO_VITESSE.xml.
                FichierDestinationCoureurs = FormMenuGENE.sGlobalDirectoryPathDATA & "\" & After(myinfoCourse.Name, "CheckBox_") & ".xml"
                File.Copy(FichierSourceCoureurs, FichierDestinationCoureurs)

                ' The copy is edited through the COM MSXML DOM by late binding. Async false makes
                ' Load finish before nodes are selected.
                Dim oXML = CreateObject("Microsoft.XMLDOM")
                oXML.Async = "false"
                oXML.Load(FichierDestinationCoureurs)

                For Each myCategorie In FormMenuGENE.dictionaryCategories2
                    ' And binds tighter than Or. A category matches when its code has no '_' and
                    ' equals the third name part, or when it equals the third part, a dash and the
                    ' fourth. So BE and BE-G both match CheckBox_ROUTE_BE_G_X, while PO-VITESSE
                    ' does not match CheckBox_PISTE_PO_VITESSE.
                    If myCategorie.Value.IndexOf("_") = -1 And myCategorie.Value = myinfoCourse.Name.Split("_")(2) Or myCategorie.Value = myinfoCourse.Name.Split("_")(2) & "-" & myinfoCourse.Name.Split("_")(3) Then
                        For Each graphNode1 As Object In oXML.selectNodes("/COUREURS/" & myCategorie.Key & "/Coureur")
                            ' Only Licence and Dossard survive. Names, club and category remain in
                            ' LstCoureurs.xml, and the event file keys riders by bib.
                            graphNode1.removeAttribute("Annee")

                            graphNode1.removeAttribute("Club")
                            graphNode1.removeAttribute("Prenom")
                            graphNode1.removeAttribute("Nom")
                            graphNode1.removeAttribute("Categorie")

                            graphNode1.removeAttribute("Point")
                            graphNode1.removeAttribute("Classement")
                            ' Order matters here. _VITESSE_P and _CYCLO_P are tested before the
                            ' plain _VITESSE. _ROUTE comes last because every road box name
                            ' contains it, so a road event with none of the earlier markers gets
                            ' Serie A, Classement and Point. A piste name matching none of these
                            ' gets no result attributes.
                            If myinfoCourse.Name.Contains("_JEUX") Then
                                graphNode1.SetAttribute("Temps", "")
                                graphNode1.SetAttribute("P5s", "")
                                graphNode1.SetAttribute("P10s", "")
                                graphNode1.SetAttribute("P30s", "")
                                graphNode1.SetAttribute("TTemps", "")
                                graphNode1.SetAttribute("Classement", "")
                            ElseIf myinfoCourse.Name.Contains("_QCM") Then
                                graphNode1.SetAttribute("Erreur", "")
                                graphNode1.SetAttribute("Point", "")
                                graphNode1.SetAttribute("Classement", "")
                            ElseIf myinfoCourse.Name.Contains("_MECA") Then
                                graphNode1.SetAttribute("Temps", "")
                                graphNode1.SetAttribute("P15sBMP", "")
                                graphNode1.SetAttribute("P15sBMS", "")
                                graphNode1.SetAttribute("P15sRNS", "")
                                graphNode1.SetAttribute("P15sRMMS", "")
                                graphNode1.SetAttribute("P60sRNM", "")
                                graphNode1.SetAttribute("TTemps", "")
                                graphNode1.SetAttribute("Classement", "")
                            ElseIf myinfoCourse.Name.Contains("_CYCLO_P") Or myinfoCourse.Name.Contains("_VITESSE_P") Then
                                graphNode1.SetAttribute("Classement", "")
                            ElseIf myinfoCourse.Name.Contains("_VITESSE_T") Or myinfoCourse.Name.Contains("_VITESSE") Or myinfoCourse.Name.Contains("_CYCLO_T") Then
                                graphNode1.SetAttribute("Temps", "")
                                graphNode1.SetAttribute("Classement", "")
                            ElseIf myinfoCourse.Name.Contains("_ROUTE") Or myinfoCourse.Name.Contains("_POINTS") Or myinfoCourse.Name.Contains("_SCRATCH") Or myinfoCourse.Name.Contains("_ELIMINATION") Then
                                graphNode1.SetAttribute("Serie", "A")
                                graphNode1.SetAttribute("Classement", "")
                                graphNode1.SetAttribute("Point", "")
                            End If
                        Next
                    Else
                        ' In MSXML, removeAll on a selection detaches the selected nodes, so a
                        ' category that does not run this event disappears from its file.
                        oXML.selectNodes("/COUREURS/" & myCategorie.Key).removeAll()
                    End If
                Next

                ' The save goes over the copy, leaving LstCoureurs.xml as it was for the next
                ' event.
                oXML.save(FichierDestinationCoureurs)
            End If

        Next


        ' The cursor is restored only here, after every event file has been saved.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        Return Nothing
    End Function
#End Region


End Module
