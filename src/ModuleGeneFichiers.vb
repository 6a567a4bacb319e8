''' <summary>
''' Builds the competition results as an Excel workbook and a PDF in three passes that share the
''' folder paths and category dictionaries held on FormMenuGENE. First, Excel automation fills a
''' workbook made from RESULTAT_TEMPLATE.xlt with one sheet per published category and a CL-CLUB
''' sheet, then saves it as Resultat.xlsx. Second, the saved file is opened through the ACE OLE DB
''' provider, and each race XML file listed in dictionaryNomFicCourse writes its scores into that
''' race's column block, matched by bib number. Third, Excel reopens the file, removes event column
''' blocks that stayed empty, adjusts widths, saves and exports Resultat.pdf. Each pass needs the
''' file written and closed by the pass before it.
''' </summary>
Module ModuleGeneFichiers

    ''' <summary>
    ''' Runs the whole export in one call and shows no progress. The return value comes from Return
    ''' Nothing at the end, which converts to False for a Boolean, so callers always receive False
    ''' whether or not the export succeeded.
    ''' </summary>
    Function GeneFichierEXCEL() As Boolean
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Dim strSQLCom As String
        ' Forcibly ends every running Excel process, whoever started it, before automation begins,
        ' so no Excel instance still holds the Resultat files that are deleted below.
        Shell("taskkill /F /IM Excel.exe", AppWinStyle.MinimizedFocus)

        ' Shell is called without waiting, so it returns at once. The two-second pause gives
        ' taskkill time to end the processes before files are deleted and a new Excel instance is
        ' created.
        System.Threading.Thread.Sleep(2000)

        'Open a workbook
        Dim xlApp As Microsoft.Office.Interop.Excel.Application
        ' Row cursor reused for every sheet. It is reset to 4 for category sheets and to 3 for
        ' CL-CLUB, and after each loop it points at the first row below the written data.
        Dim rowIndex As Integer = 0

        Dim xmlNodeClub, xmlNodeCoureur As Xml.XmlNode
        ' Holds LstCoureurs.xml for the category sheets, and is later reloaded with each race file
        ' in the OLE DB pass.
        Dim xmlCoureurList As New Xml.XmlDocument
        Dim dataTableClubs, dataTableCategories As DataTable
        Dim MyWorksheet As Microsoft.Office.Interop.Excel.Worksheet
        Dim xmlNomClubs As Xml.XmlDocument
        ' Riders are stored as COUREURS/<category>/Coureur elements whose attributes (Dossard,
        ' Classement, Prenom, Nom, Licence, Club, Annee, Categorie, Point) feed the category
        ' sheets.
        xmlCoureurList.Load(FormMenuGENE.sGlobalDirectoryPathDATA & "\LstCoureurs.xml")

        ' Removes every file in the output folder whose name contains "Resultat" (case-sensitive),
        ' so a previous xlsx or pdf cannot block SaveAs or the PDF export.
        For Each resultatFic As String In System.IO.Directory.GetFiles(FormMenuGENE.sGlobalDirectoryPathOUTFIC)
            If System.IO.Path.GetFileName(resultatFic).Contains("Resultat") Then
                System.IO.File.Delete(resultatFic)
            End If
        Next

        xlApp = New Microsoft.Office.Interop.Excel.Application

        ' Stops the template's workbook and sheet event handlers from running while cells are
        ' written and sheets deleted.
        xlApp.EnableEvents = False
        ' Creates a new unsaved workbook from the template. The template must already contain one
        ' sheet named after each key of dictionaryCategories1, plus a sheet named CL-CLUB.
        Dim myWorkbook As Microsoft.Office.Interop.Excel.Workbook = xlApp.Workbooks.Add(FormMenuGENE.sGlobalDirectoryPathINI & "\RESULTAT_TEMPLATE.xlt")

        ' Used only to order a category's bib numbers by ranking. Classement is typed Integer so
        ' the sort is numeric: 10 comes after 9, not after 1.
        dataTableCategories = New DataTable
        dataTableCategories.Columns.Add("Dossard", GetType(Integer))
        dataTableCategories.Columns.Add("Classement", GetType(Integer))


        'for each category we insert the list of riders in its own excel worksheet
        For Each kvpcategorie As KeyValuePair(Of String, Integer) In FormMenuGENE.dictionaryCategories1
            ' Only categories whose dictionary value is -1 get a filled sheet. Any other value
            ' removes that category's sheet from the workbook in the Else branch.
            If kvpcategorie.Value = -1 Then
                ' Clear keeps the two columns and drops the rows left by the previous category.
                dataTableCategories.Clear()
                For Each xmlNodeCoureur In xmlCoureurList.SelectNodes("//COUREURS/" & kvpcategorie.Key & "/Coureur")
                    ' A rider with an empty Classement is given 999 so that ranked riders sort
                    ' before unranked ones. Classements "2", "" and "1" sort as 1, 2, 999. A
                    ' non-numeric Dossard or Classement makes CInt throw, and nothing in this
                    ' function catches it here.
                    If String.IsNullOrEmpty(xmlNodeCoureur.Attributes("Classement").Value) Then
                        dataTableCategories.Rows.Add(CInt(xmlNodeCoureur.Attributes("Dossard").Value), 999)
                    Else
                        dataTableCategories.Rows.Add(CInt(xmlNodeCoureur.Attributes("Dossard").Value), CInt(xmlNodeCoureur.Attributes("Classement").Value))
                    End If
                Next
                ' The sort applies to DefaultView, which the loop below enumerates; the underlying
                ' rows keep insertion order.
                dataTableCategories.DefaultView.Sort = "Classement"

                ' Category sheets keep a header in rows 1 to 3, so rider rows start at row 4.
                MyWorksheet = myWorkbook.Worksheets.Item(kvpcategorie.Key)
                rowIndex = 4
                For Each MyRow As DataRowView In dataTableCategories.DefaultView
                    ' Looks the rider up again by bib number to read all attributes in sorted
                    ' order. If a bib number appears twice in a category, SelectSingleNode returns
                    ' the first match for both rows.
                    xmlNodeClub = xmlCoureurList.SelectSingleNode("/COUREURS/" & kvpcategorie.Key & "/Coureur[@Dossard='" & MyRow("Dossard") & "']")
                    If xmlNodeClub IsNot Nothing Then
                        ' The text value from the XML is written, not the 999 used for sorting, so
                        ' unranked riders show "--" in column A.
                        If xmlNodeClub.Attributes("Classement").Value <> "" Then
                            MyWorksheet.Range("A" & rowIndex).Value = xmlNodeClub.Attributes("Classement").Value
                        Else
                            MyWorksheet.Range("A" & rowIndex).Value = "--"
                        End If
                        ' Column C holds the bib number. The OLE DB pass later finds each rider's
                        ' row through this column, addressed as F3.
                        MyWorksheet.Range("C" & rowIndex).Value = CInt(xmlNodeClub.Attributes("Dossard").Value)
                        ' Capitalises the first name (first letter upper, the rest lower) and
                        ' appends the surname unchanged: "aBC" and "XYZ" give "Abc XYZ".
                        MyWorksheet.Range("D" & rowIndex).Value = Strings.Left(xmlNodeClub.Attributes("Prenom").Value, 1).ToUpper _
                                                                          & Strings.Mid(xmlNodeClub.Attributes("Prenom").Value, 2).ToLower _
                                                                          & " " & xmlNodeClub.Attributes("Nom").Value
                        ' The licence text goes through Module_MenuGENE.FormatLicence before being
                        ' written.
                        MyWorksheet.Range("E" & rowIndex).Value = Module_MenuGENE.FormatLicence(xmlNodeClub.Attributes("Licence").Value)
                        MyWorksheet.Range("F" & rowIndex).Value = xmlNodeClub.Attributes("Club").Value
                        MyWorksheet.Range("G" & rowIndex).Value = xmlNodeClub.Attributes("Annee").Value
                        MyWorksheet.Range("H" & rowIndex).Value = xmlNodeClub.Attributes("Categorie").Value
                        If xmlNodeClub.Attributes("Point").Value <> "" Then
                            MyWorksheet.Range("I" & rowIndex).Value = xmlNodeClub.Attributes("Point").Value
                        Else
                            MyWorksheet.Range("I" & rowIndex).Value = "--"
                        End If

                        ' Any category containing "-F", such as BENJAMINS-F, gets its whole row
                        ' A:AQ shaded with Excel colour index 38. AQ is the last column used by
                        ' the race blocks.
                        If xmlNodeClub.Attributes("Categorie").Value Like "*-F*" Then
                            MyWorksheet.Range("A" & rowIndex & ":AQ" & rowIndex).Interior.ColorIndex = 38
                        End If
                        rowIndex += 1
                    End If
                Next
                ' rowIndex equal to 5 means exactly one rider was written. A 999 is placed in C5
                ' as an extra placeholder row, and the formatting pass deletes row 5 when C5 still
                ' holds 999. With no riders at all, rowIndex stays at 4 and no placeholder is
                ' written.
                If rowIndex = 5 Then
                    MyWorksheet.Range("C" & rowIndex).Value = 999
                    rowIndex += 1
                End If


                ' Deletes the unused template rows from the first empty row down to row 250,
                ' shifting cells up. Rows the template prepares beyond 250 would remain.
                MyWorksheet.Range("A" & rowIndex & ":AQ" & 250).Delete()

                ' Fits the name (D) and club (F) columns to their content. F is the column the
                ' formatting pass later widens to 40 on wide sheets.
                MyWorksheet.Columns("D:D").EntireColumn.AutoFit()
                MyWorksheet.Columns("F:F").EntireColumn.AutoFit()


            Else
                ' Suppresses Excel's confirmation prompt for the sheet deletion, then turns alerts
                ' back on right after.
                xlApp.DisplayAlerts = False
                myWorkbook.Worksheets(kvpcategorie.Key).delete()
                xlApp.DisplayAlerts = True
            End If
        Next

        xmlNomClubs = New Xml.XmlDocument
        ' Clubs are read from CLUBS/Club elements. Name is the key, and the other attributes hold
        ' the ranking and the points per category.
        xmlNomClubs.Load(FormMenuGENE.sGlobalDirectoryPathDATA & "\LstClubs.xml")

        dataTableClubs = New DataTable
        dataTableClubs.Columns.Add("Name", GetType(String))
        dataTableClubs.Columns.Add("Classement", GetType(Integer))

        dataTableClubs.Clear()
        For Each xmlNodeClub In xmlNomClubs.SelectNodes("//CLUBS/Club")
            ' A missing Classement attribute and an empty one are both treated as 999, so those
            ' clubs sort after every ranked club.
            If xmlNodeClub.Attributes("Classement") IsNot Nothing Then

                If String.IsNullOrEmpty(xmlNodeClub.Attributes("Classement").Value) Then
                    dataTableClubs.Rows.Add(xmlNodeClub.Attributes("Name").Value, 999)
                Else
                    dataTableClubs.Rows.Add(xmlNodeClub.Attributes("Name").Value, CInt(xmlNodeClub.Attributes("Classement").Value))
                End If
            Else
                dataTableClubs.Rows.Add(xmlNodeClub.Attributes("Name").Value, 999)
            End If
        Next

        ' With team ranking enabled, clubs are listed by ranking; otherwise they are listed
        ' alphabetically by Name.
        If FormMenuGENE.RadioButtonEquipeOUI.Checked Then
            dataTableClubs.DefaultView.Sort = "Classement"
        Else
            dataTableClubs.DefaultView.Sort = "Name"
        End If

        ' The club sheet's data starts at row 3, one row higher than on the category sheets.
        MyWorksheet = myWorkbook.Worksheets.Item("CL-CLUB")
        rowIndex = 3
        For Each MyRow As DataRowView In dataTableClubs.DefaultView

            ' Reuses xmlNodeCoureur to hold the club node, found again by Name so that every
            ' attribute can be read in sorted order.
            xmlNodeCoureur = xmlNomClubs.SelectSingleNode("/CLUBS/Club[@Name='" & MyRow("Name") & "']")
            If xmlNodeCoureur IsNot Nothing Then
                ' Column C holds the club name; the team figures go in B, D, E and F, and the
                ' per-category counts in H to P.
                MyWorksheet.Range("C" & rowIndex).Value = xmlNodeCoureur.Attributes("Name").Value

                'rempli les PL
                If xmlNodeCoureur.Attributes("PL") IsNot Nothing Then
                    ' Each per-category count (PL, PO, PU, BE, BE-G, BE-F, MI, MI-G, MI-F) goes to
                    ' one column from H to P, and a missing, empty or "0" value leaves the cell
                    ' blank. Or evaluates both sides, which works here because the attribute is
                    ' already known to exist.
                    If String.IsNullOrEmpty(xmlNodeCoureur.Attributes("PL").Value) Or xmlNodeCoureur.Attributes("PL").Value = "0" Then
                        MyWorksheet.Range("H" & rowIndex).Value = ""
                    Else
                        MyWorksheet.Range("H" & rowIndex).Value = xmlNodeCoureur.Attributes("PL").Value
                    End If
                Else
                    MyWorksheet.Range("H" & rowIndex).Value = ""
                End If
                'rempli les PO
                If xmlNodeCoureur.Attributes("PO") IsNot Nothing Then
                    If String.IsNullOrEmpty(xmlNodeCoureur.Attributes("PO").Value) Or xmlNodeCoureur.Attributes("PO").Value = "0" Then
                        MyWorksheet.Range("I" & rowIndex).Value = ""
                    Else
                        MyWorksheet.Range("I" & rowIndex).Value = xmlNodeCoureur.Attributes("PO").Value
                    End If
                Else
                    MyWorksheet.Range("I" & rowIndex).Value = ""
                End If
                'rempli les PU
                If xmlNodeCoureur.Attributes("PU") IsNot Nothing Then
                    If String.IsNullOrEmpty(xmlNodeCoureur.Attributes("PU").Value) Or xmlNodeCoureur.Attributes("PU").Value = "0" Then
                        MyWorksheet.Range("J" & rowIndex).Value = ""
                    Else
                        MyWorksheet.Range("J" & rowIndex).Value = xmlNodeCoureur.Attributes("PU").Value
                    End If
                Else
                    MyWorksheet.Range("J" & rowIndex).Value = ""
                End If
                'rempli les BE
                If xmlNodeCoureur.Attributes("BE") IsNot Nothing Then
                    If String.IsNullOrEmpty(xmlNodeCoureur.Attributes("BE").Value) Or xmlNodeCoureur.Attributes("BE").Value = "0" Then
                        MyWorksheet.Range("K" & rowIndex).Value = ""
                    Else
                        MyWorksheet.Range("K" & rowIndex).Value = xmlNodeCoureur.Attributes("BE").Value
                    End If
                Else
                    MyWorksheet.Range("K" & rowIndex).Value = ""
                End If
                'rempli les BE-G
                If xmlNodeCoureur.Attributes("BE-G") IsNot Nothing Then
                    If String.IsNullOrEmpty(xmlNodeCoureur.Attributes("BE-G").Value) Or xmlNodeCoureur.Attributes("BE-G").Value = "0" Then
                        MyWorksheet.Range("L" & rowIndex).Value = ""
                    Else
                        MyWorksheet.Range("L" & rowIndex).Value = xmlNodeCoureur.Attributes("BE-G").Value
                    End If
                Else
                    MyWorksheet.Range("L" & rowIndex).Value = ""
                End If
                'rempli les BE-F
                If xmlNodeCoureur.Attributes("BE-F") IsNot Nothing Then
                    If String.IsNullOrEmpty(xmlNodeCoureur.Attributes("BE-F").Value) Or xmlNodeCoureur.Attributes("BE-F").Value = "0" Then
                        MyWorksheet.Range("M" & rowIndex).Value = ""
                    Else
                        MyWorksheet.Range("M" & rowIndex).Value = xmlNodeCoureur.Attributes("BE-F").Value
                    End If
                Else
                    MyWorksheet.Range("M" & rowIndex).Value = ""
                End If
                'rempli les MI
                If xmlNodeCoureur.Attributes("MI") IsNot Nothing Then
                    If String.IsNullOrEmpty(xmlNodeCoureur.Attributes("MI").Value) Or xmlNodeCoureur.Attributes("MI").Value = "0" Then
                        MyWorksheet.Range("N" & rowIndex).Value = ""
                    Else
                        MyWorksheet.Range("N" & rowIndex).Value = xmlNodeCoureur.Attributes("MI").Value
                    End If
                Else
                    MyWorksheet.Range("N" & rowIndex).Value = ""
                End If
                'rempli les MI-G
                If xmlNodeCoureur.Attributes("MI-G") IsNot Nothing Then
                    If String.IsNullOrEmpty(xmlNodeCoureur.Attributes("MI-G").Value) Or xmlNodeCoureur.Attributes("MI-G").Value = "0" Then
                        MyWorksheet.Range("O" & rowIndex).Value = ""
                    Else
                        MyWorksheet.Range("O" & rowIndex).Value = xmlNodeCoureur.Attributes("MI-G").Value
                    End If
                Else
                    MyWorksheet.Range("O" & rowIndex).Value = ""
                End If
                'rempli les MI-F
                If xmlNodeCoureur.Attributes("MI-F") IsNot Nothing Then
                    If String.IsNullOrEmpty(xmlNodeCoureur.Attributes("MI-F").Value) Or xmlNodeCoureur.Attributes("MI-F").Value = "0" Then
                        MyWorksheet.Range("P" & rowIndex).Value = ""
                    Else
                        MyWorksheet.Range("P" & rowIndex).Value = xmlNodeCoureur.Attributes("MI-F").Value
                    End If
                Else
                    MyWorksheet.Range("P" & rowIndex).Value = ""
                End If

                'Equipe Complete
                If xmlNodeCoureur.Attributes("EquipeComplete") IsNot Nothing Then
                    ' Missing, empty or "0" shows "--". A count of 5 or 6 shows "COMPLET", and any
                    ' other number is written as is: "3" gives 3, "6" gives COMPLET. A non-numeric
                    ' value makes CInt throw.
                    If String.IsNullOrEmpty(xmlNodeCoureur.Attributes("EquipeComplete").Value) Or xmlNodeCoureur.Attributes("EquipeComplete").Value = "0" Then
                        MyWorksheet.Range("E" & rowIndex).Value = "--"
                    Else
                        If CInt(xmlNodeCoureur.Attributes("EquipeComplete").Value) = 5 Or CInt(xmlNodeCoureur.Attributes("EquipeComplete").Value) = 6 Then
                            MyWorksheet.Range("E" & rowIndex).Value = "COMPLET"
                        Else
                            MyWorksheet.Range("E" & rowIndex).Value = xmlNodeCoureur.Attributes("EquipeComplete").Value
                        End If

                    End If
                Else
                    MyWorksheet.Range("E" & rowIndex).Value = "--"
                End If
                'rempli les point Arbitre
                If xmlNodeCoureur.Attributes("PointArbitre") IsNot Nothing Then
                    ' Unlike the category counts, the team columns (F referee points, D points, B
                    ' ranking) show "--" instead of a blank for a missing, empty or "0" value.
                    If String.IsNullOrEmpty(xmlNodeCoureur.Attributes("PointArbitre").Value) Or xmlNodeCoureur.Attributes("PointArbitre").Value = "0" Then
                        MyWorksheet.Range("F" & rowIndex).Value = "--"
                    Else
                        MyWorksheet.Range("F" & rowIndex).Value = xmlNodeCoureur.Attributes("PointArbitre").Value
                    End If
                Else
                    MyWorksheet.Range("F" & rowIndex).Value = "--"
                End If

                'rempli les points
                If xmlNodeCoureur.Attributes("Point") IsNot Nothing Then
                    If String.IsNullOrEmpty(xmlNodeCoureur.Attributes("Point").Value) Or xmlNodeCoureur.Attributes("Point").Value = "0" Then
                        MyWorksheet.Range("D" & rowIndex).Value = "--"
                    Else
                        MyWorksheet.Range("D" & rowIndex).Value = xmlNodeCoureur.Attributes("Point").Value
                    End If
                Else
                    MyWorksheet.Range("D" & rowIndex).Value = "--"
                End If

                'rempli le classement/place par points
                If xmlNodeCoureur.Attributes("Classement") IsNot Nothing Then
                    If String.IsNullOrEmpty(xmlNodeCoureur.Attributes("Classement").Value) Or xmlNodeCoureur.Attributes("Classement").Value = "0" Then
                        MyWorksheet.Range("B" & rowIndex).Value = "--"
                    Else
                        MyWorksheet.Range("B" & rowIndex).Value = xmlNodeCoureur.Attributes("Classement").Value
                    End If
                Else
                    MyWorksheet.Range("B" & rowIndex).Value = "--"
                End If

                rowIndex += 1
            End If
        Next

        ' Removes the leftover template rows in A:Q down to row 200 below the last club.
        MyWorksheet.Range("A" & rowIndex & ":Q" & 200).Delete()

        ' The row just below the table is reduced to a height of 5.
        MyWorksheet.Rows(rowIndex).RowHeight = 5
        MyWorksheet.Columns("C:C").EntireColumn.AutoFit()

        ' Columns are removed for categories whose dictionary value is 0, working from P back to
        ' H. Deleting from the right keeps the letters still to be tested valid: if H were deleted
        ' first, the MINIMES-F data in P would shift to O. A key missing from the dictionary
        ' throws KeyNotFoundException.
        If FormMenuGENE.dictionaryCategories1("MINIMES-F") = 0 Then
            MyWorksheet.Columns("P:P").Delete
        End If
        If FormMenuGENE.dictionaryCategories1("MINIMES-G") = 0 Then
            MyWorksheet.Columns("O:O").Delete
        End If
        If FormMenuGENE.dictionaryCategories1("MINIMES") = 0 Then
            MyWorksheet.Columns("N:N").Delete
        End If
        If FormMenuGENE.dictionaryCategories1("BENJAMINS-F") = 0 Then
            MyWorksheet.Columns("M:M").Delete
        End If
        If FormMenuGENE.dictionaryCategories1("BENJAMINS-G") = 0 Then
            MyWorksheet.Columns("L:L").Delete
        End If
        If FormMenuGENE.dictionaryCategories1("BENJAMINS") = 0 Then
            MyWorksheet.Columns("K:K").Delete
        End If
        If FormMenuGENE.dictionaryCategories1("PUPILLES") = 0 Then
            MyWorksheet.Columns("J:J").Delete
        End If
        If FormMenuGENE.dictionaryCategories1("POUSSINS") = 0 Then
            MyWorksheet.Columns("I:I").Delete
        End If
        If FormMenuGENE.dictionaryCategories1("PRE-LICENCIES") = 0 Then
            MyWorksheet.Columns("H:H").delete
        End If
        ' Without team ranking, the team columns D:F (points, referee points, complete team) are
        ' removed first, then B. D:F goes first so its letters still name the original columns.
        If FormMenuGENE.RadioButtonEquipeNON.Checked Then
            Dim oldEquipe As Object

            'supprime les 2/3 donées sur les equipes
            oldEquipe = MyWorksheet.Range("B" & rowIndex + 1).Value
            MyWorksheet.Columns("D:F").Delete
            MyWorksheet.Columns("B:B").Delete()
            MyWorksheet.Range("B" & rowIndex + 1).Value = oldEquipe
            MyWorksheet.Range("B" & rowIndex + 1).HorizontalAlignment = 3
        End If

        ' Saves the filled workbook. It must be closed and Excel ended before the OLE DB provider
        ' opens the same file below.
        myWorkbook.SaveAs(FormMenuGENE.sGlobalDirectoryPathOUTFIC & "\Resultat.xlsx")
        myWorkbook.Close()
        xlApp.Quit()

        myWorkbook = Nothing
        myWorkbook = Nothing
        xlApp = Nothing

        ' Ends any Excel process still holding Resultat.xlsx and waits two seconds, so the
        ' provider can open the file.
        Shell("taskkill /F /IM Excel.exe", AppWinStyle.MinimizedFocus)
        System.Threading.Thread.Sleep(2000)


        ' Declared outside Try so that Finally can close the connection when an update throws.
        Dim conn As System.Data.OleDb.OleDbConnection = Nothing
        Try
            Dim xlconn As New System.Data.OleDb.OleDbCommand
            ' With HDR=Yes the first sheet row is read as headers, and a column whose header cell
            ' is empty is named F plus its position. So F3 is column C, where the bib numbers were
            ' written, and F10 to F43 are the race columns J to AQ, provided row 1 is blank there.
            ' Each sheet is addressed as [name$].
            conn = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & FormMenuGENE.sGlobalDirectoryPathOUTFIC & "\Resultat.xlsx;Extended Properties=""Excel 12.0;HDR=Yes""")
            conn.Open()
            xlconn.Connection = conn

            ' Keys are race file names and values are race types. The type suffix is removed to
            ' find the category code: "A_B_ROUTE.xml" with value "ROUTE" gives "A_B", parts A and
            ' B, and a lookup of "B" in dictionaryCategories3. Three parts, as in "A_B_C", look up
            ' "B_C". Only parts 1 and 2 are ever used.
            For Each kvpNomFic As KeyValuePair(Of String, String) In FormMenuGENE.dictionaryNomFicCourse
                Dim nomCat As String
                Dim nomFic As String
                nomFic = kvpNomFic.Key.Replace("_" & kvpNomFic.Value & ".xml", "")
                ' A name without an underscore leaves a single part, so nomParts(1) throws. The
                ' Catch below reports it and skips the remaining race files.
                Dim nomParts() As String = nomFic.Split("_"c)
                nomCat = ""
                If nomParts.Length = 2 Then
                    nomCat = FormMenuGENE.dictionaryCategories3(nomParts(1))
                Else
                    nomCat = FormMenuGENE.dictionaryCategories3(nomParts(1) & "_" & nomParts(2))
                End If
                ' Overwrites the rider list loaded at the start, which is no longer needed at this
                ' point.
                xmlCoureurList.Load(FormMenuGENE.sGlobalDirectoryPathDATA & "\" & kvpNomFic.Key)
                For Each xmlNodeCoureur In xmlCoureurList.SelectNodes("//COUREURS/" & nomCat & "/Coureur")

                    ' ---------------------------------------------------------------------------
                    'switch course in function of nom course
                    ' ---------------------------------------------------------------------------
                    Select Case kvpNomFic.Value
                        Case "JEUX"
                            ' Each race type writes its own column block: JEUX J:O, QCM P:Q, MECA
                            ' R:Y, CYCLO_T Z:AA, CYCLO_P AB, VITESSE AC:AD, VITESSE_P AE, ROUTE
                            ' AF:AH, POINTS AI:AK, SCRATCH AL:AN, ELIMINATION AO:AQ. The OLE DB
                            ' "?" markers are positional and the parameter names are ignored, so
                            ' the AddWithValue calls must follow the order of the markers.
                            xlconn.Parameters.Clear()
                            If xmlNodeCoureur.Attributes("Classement").Value <> "" Then
                                strSQLCom = "Update [" & nomCat & "$] set F10 = ?, " & _
                                                                                  "F11 = ?, " & _
                                                                                  "F12 = ?, " & _
                                                                                  "F13 = ?, " & _
                                                                                  "F14 = ?, " & _
                                                                                  "F15 = ? " & _
                                                                                  "where F3 = " & CInt(xmlNodeCoureur.Attributes("Dossard").Value)
                                xlconn.Parameters.AddWithValue("@F10", xmlNodeCoureur.Attributes("Temps").Value)
                                xlconn.Parameters.AddWithValue("@F11", xmlNodeCoureur.Attributes("P5s").Value)
                                xlconn.Parameters.AddWithValue("@F12", xmlNodeCoureur.Attributes("P10s").Value)
                                xlconn.Parameters.AddWithValue("@F13", xmlNodeCoureur.Attributes("P30s").Value)
                                xlconn.Parameters.AddWithValue("@F14", xmlNodeCoureur.Attributes("TTemps").Value)
                                xlconn.Parameters.AddWithValue("@F15", xmlNodeCoureur.Attributes("Classement").Value)
                            Else
                                ' A rider with no ranking gets "--" in every column of the block.
                                ' This also stops the formatting pass from treating the block as
                                ' empty when the first listed rider is unranked.
                                strSQLCom = "Update [" & nomCat & "$] set F10 = '--', F11 = '--', F12 = '--', F13 = '--', F14 = '--', F15 = '--' " & _
                                            "where F3 = " & CInt(xmlNodeCoureur.Attributes("Dossard").Value)
                            End If

                        Case "QCM"
                            xlconn.Parameters.Clear()
                            ' QCM decides between results and "--" from Point rather than from
                            ' Classement.
                            If xmlNodeCoureur.Attributes("Point").Value <> "" Then
                                strSQLCom = "Update [" & nomCat & "$] set F16 = ?, " & _
                                                                            "F17 = ? " & _
                                                                            "where F3 = " & CInt(xmlNodeCoureur.Attributes("Dossard").Value)
                                xlconn.Parameters.AddWithValue("@F16", xmlNodeCoureur.Attributes("Erreur").Value)
                                xlconn.Parameters.AddWithValue("@F17", xmlNodeCoureur.Attributes("Point").Value)
                            Else
                                strSQLCom = "Update [" & nomCat & "$] set F16 = '--', F17 = '--' " & _
                                            "where F3 = " & CInt(xmlNodeCoureur.Attributes("Dossard").Value)
                            End If
                        Case "MECA"
                            xlconn.Parameters.Clear()
                            If xmlNodeCoureur.Attributes("Classement").Value <> "" Then
                                strSQLCom = "Update [" & nomCat & "$] set F18 = ?, " & _
                                                                          "F19 = ?, " & _
                                                                          "F20 = ?, " & _
                                                                          "F21 = ?, " & _
                                                                          "F22 = ?, " & _
                                                                          "F23 = ?, " & _
                                                                          "F24 = ?, " & _
                                                                          "F25 = ? " & _
                                                                          "where F3 = " & CInt(xmlNodeCoureur.Attributes("Dossard").Value)
                                xlconn.Parameters.AddWithValue("@F18", xmlNodeCoureur.Attributes("Temps").Value)
                                xlconn.Parameters.AddWithValue("@F19", xmlNodeCoureur.Attributes("P15sBMP").Value)
                                xlconn.Parameters.AddWithValue("@F20", xmlNodeCoureur.Attributes("P15sBMS").Value)
                                xlconn.Parameters.AddWithValue("@F21", xmlNodeCoureur.Attributes("P15sRNS").Value)
                                xlconn.Parameters.AddWithValue("@F22", xmlNodeCoureur.Attributes("P15sRMMS").Value)
                                xlconn.Parameters.AddWithValue("@F23", xmlNodeCoureur.Attributes("P60sRNM").Value)
                                xlconn.Parameters.AddWithValue("@F24", xmlNodeCoureur.Attributes("TTemps").Value)
                                xlconn.Parameters.AddWithValue("@F25", xmlNodeCoureur.Attributes("Classement").Value)
                            Else
                                strSQLCom = "Update [" & nomCat & "$] set F18 = '--', F19 = '--', F20 = '--', F21 = '--', F22 = '--', F23 = '--', F24 = '--', F25 = '--' " & _
                                            "where F3 = " & CInt(xmlNodeCoureur.Attributes("Dossard").Value)
                            End If
                        Case "CYCLO_T"
                            xlconn.Parameters.Clear()
                            If xmlNodeCoureur.Attributes("Classement").Value <> "" Then
                                strSQLCom = "Update [" & nomCat & "$] set F26 = ?, " & _
                                                                            "F27 = ? " & _
                                                                            "where F3 = " & CInt(xmlNodeCoureur.Attributes("Dossard").Value)
                                xlconn.Parameters.AddWithValue("@F26", xmlNodeCoureur.Attributes("Temps").Value)
                                xlconn.Parameters.AddWithValue("@F27", xmlNodeCoureur.Attributes("Classement").Value)
                            Else
                                strSQLCom = "Update [" & nomCat & "$] set F26 = '--', F27 = '--' " & _
                                            "where F3 = " & CInt(xmlNodeCoureur.Attributes("Dossard").Value)
                            End If
                        Case "CYCLO_P"
                            xlconn.Parameters.Clear()
                            If xmlNodeCoureur.Attributes("Classement").Value <> "" Then
                                strSQLCom = "Update [" & nomCat & "$] set F28 = ? " & _
                                                                          "where F3 = " & CInt(xmlNodeCoureur.Attributes("Dossard").Value)
                                xlconn.Parameters.AddWithValue("@F28", xmlNodeCoureur.Attributes("Classement").Value)
                            Else
                                strSQLCom = "Update [" & nomCat & "$] set F28 = '--' " & _
                                            "where F3 = " & CInt(xmlNodeCoureur.Attributes("Dossard").Value)
                            End If
                        Case "VITESSE_P"
                            xlconn.Parameters.Clear()
                            If xmlNodeCoureur.Attributes("Classement").Value <> "" Then
                                strSQLCom = "Update [" & nomCat & "$] set F31 = ? " & _
                                                                          "where F3 = " & CInt(xmlNodeCoureur.Attributes("Dossard").Value)
                                xlconn.Parameters.AddWithValue("@F31", xmlNodeCoureur.Attributes("Classement").Value)
                            Else
                                strSQLCom = "Update [" & nomCat & "$] set F31 = '--' " & _
                                            "where F3 = " & CInt(xmlNodeCoureur.Attributes("Dossard").Value)
                            End If
                        ' VITESSE_T and VITESSE share the same Time and ranking columns (AC:AD).
                        ' VITESSE_P writes only AE.
                        Case "VITESSE_T", "VITESSE"
                            xlconn.Parameters.Clear()
                            If xmlNodeCoureur.Attributes("Classement").Value <> "" Then
                                strSQLCom = "Update [" & nomCat & "$] set F29 = ?, " & _
                                                                          "F30 = ? " & _
                                                                          "where F3 = " & CInt(xmlNodeCoureur.Attributes("Dossard").Value)
                                xlconn.Parameters.AddWithValue("@F29", xmlNodeCoureur.Attributes("Temps").Value)
                                xlconn.Parameters.AddWithValue("@F30", xmlNodeCoureur.Attributes("Classement").Value)
                            Else
                                strSQLCom = "Update [" & nomCat & "$] set F29 = '--', F30 = '--' " & _
                                            "where F3 = " & CInt(xmlNodeCoureur.Attributes("Dossard").Value)
                            End If
                        Case "ROUTE"
                            xlconn.Parameters.Clear()
                            If xmlNodeCoureur.Attributes("Classement").Value <> "" Then
                                strSQLCom = "Update [" & nomCat & "$] set F32 = ?, " & _
                                                                          "F33 = ?, " & _
                                                                          "F34 = ? " & _
                                                                          "where F3 = " & CInt(xmlNodeCoureur.Attributes("Dossard").Value)
                                xlconn.Parameters.AddWithValue("@F32", xmlNodeCoureur.Attributes("Serie").Value)
                                xlconn.Parameters.AddWithValue("@F33", xmlNodeCoureur.Attributes("Classement").Value)
                                xlconn.Parameters.AddWithValue("@F34", xmlNodeCoureur.Attributes("Point").Value)
                            Else
                                strSQLCom = "Update [" & nomCat & "$] set F32 = '--', F33 = '--' , F34 = '--' " & _
                                            "where F3 = " & CInt(xmlNodeCoureur.Attributes("Dossard").Value)
                            End If
                        Case "POINTS"
                            xlconn.Parameters.Clear()
                            If xmlNodeCoureur.Attributes("Classement").Value <> "" Then
                                strSQLCom = "Update [" & nomCat & "$] set F35 = ?, " & _
                                                                          "F36 = ?, " & _
                                                                          "F37 = ? " & _
                                                                          "where F3 = " & CInt(xmlNodeCoureur.Attributes("Dossard").Value)
                                xlconn.Parameters.AddWithValue("@F35", xmlNodeCoureur.Attributes("Serie").Value)
                                xlconn.Parameters.AddWithValue("@F36", xmlNodeCoureur.Attributes("Classement").Value)
                                xlconn.Parameters.AddWithValue("@F37", xmlNodeCoureur.Attributes("Point").Value)
                            Else
                                strSQLCom = "Update [" & nomCat & "$] set F35 = '--', F36 = '--' , F37 = '--' " & _
                                            "where F3 = " & CInt(xmlNodeCoureur.Attributes("Dossard").Value)
                            End If
                        Case "SCRATCH"
                            xlconn.Parameters.Clear()
                            If xmlNodeCoureur.Attributes("Classement").Value <> "" Then
                                strSQLCom = "Update [" & nomCat & "$] set F38 = ?, " & _
                                                                          "F39 = ?, " & _
                                                                          "F40 = ? " & _
                                                                          "where F3 = " & CInt(xmlNodeCoureur.Attributes("Dossard").Value)
                                xlconn.Parameters.AddWithValue("@F38", xmlNodeCoureur.Attributes("Serie").Value)
                                xlconn.Parameters.AddWithValue("@F39", xmlNodeCoureur.Attributes("Classement").Value)
                                xlconn.Parameters.AddWithValue("@F40", xmlNodeCoureur.Attributes("Point").Value)
                            Else
                                strSQLCom = "Update [" & nomCat & "$] set F38 = '--', F39 = '--' , F40 = '--' " & _
                                            "where F3 = " & CInt(xmlNodeCoureur.Attributes("Dossard").Value)
                            End If
                        Case "ELIMINATION"
                            xlconn.Parameters.Clear()
                            If xmlNodeCoureur.Attributes("Classement").Value <> "" Then
                                strSQLCom = "Update [" & nomCat & "$] set F41 = ?, " & _
                                                                          "F42 = ?, " & _
                                                                          "F43 = ? " & _
                                                                          "where F3 = " & CInt(xmlNodeCoureur.Attributes("Dossard").Value)
                                xlconn.Parameters.AddWithValue("@F41", xmlNodeCoureur.Attributes("Serie").Value)
                                xlconn.Parameters.AddWithValue("@F42", xmlNodeCoureur.Attributes("Classement").Value)
                                xlconn.Parameters.AddWithValue("@F43", xmlNodeCoureur.Attributes("Point").Value)
                            Else
                                strSQLCom = "Update [" & nomCat & "$] set F41 = '--', F42 = '--' , F43 = '--' " & _
                                            "where F3 = " & CInt(xmlNodeCoureur.Attributes("Dossard").Value)
                            End If
                    End Select
                    '---------------------------------------------------------------------------------------------------

                    xlconn.CommandText = strSQLCom
                    ' Updates every row whose column C equals the bib number. A bib number not on
                    ' the sheet updates zero rows and raises no error.
                    xlconn.ExecuteNonQuery()
                Next
            Next

            conn.Close()
        Catch ex As Exception
            ' Any failure in this pass shows the exception text and ends the pass. The formatting
            ' pass still runs on whatever was already written.
            MsgBox(ex.ToString)
        Finally
            If conn IsNot Nothing Then conn.Close()
        End Try

        ' Mise en page  ===========================================================================================
        xlApp = New Microsoft.Office.Interop.Excel.Application

        xlApp.EnableEvents = False
        ' Reopens the file that now holds the race columns written through OLE DB.
        myWorkbook = xlApp.Workbooks.Open(FormMenuGENE.sGlobalDirectoryPathOUTFIC & "\Resultat.xlsx")

        For Each kvpcategorie As KeyValuePair(Of String, Integer) In FormMenuGENE.dictionaryCategories1
            If kvpcategorie.Value = -1 Then
                MyWorksheet = myWorkbook.Worksheets.Item(kvpcategorie.Key)

                ' Row 4 is the first rider row. An empty cell in the last column of a race block
                ' means no race file filled that block, so the whole block is deleted. Blocks go
                ' from AQ back to J so the letters still to be tested do not shift: for example,
                ' if ROUTE has no data, AH4 is empty and AF:AH is removed.
                If MyWorksheet.Range("AQ4").Value Is Nothing Then
                    MyWorksheet.Columns("AO:AQ").delete()
                End If
                If MyWorksheet.Range("AN4").Value Is Nothing Then
                    MyWorksheet.Columns("AL:AN").delete()
                End If
                If MyWorksheet.Range("AK4").Value Is Nothing Then
                    MyWorksheet.Columns("AI:AK").delete()
                End If
                If MyWorksheet.Range("AH4").Value Is Nothing Then
                    MyWorksheet.Columns("AF:AH").delete()
                End If
                If MyWorksheet.Range("AE4").Value Is Nothing Then
                    MyWorksheet.Columns("AE:AE").delete()
                End If
                If MyWorksheet.Range("AD4").Value Is Nothing Then
                    MyWorksheet.Columns("AC:AD").delete()
                End If
                If MyWorksheet.Range("AB4").Value Is Nothing Then
                    MyWorksheet.Columns("AB:AB").delete()
                End If
                If MyWorksheet.Range("AA4").Value Is Nothing Then
                    MyWorksheet.Columns("Z:AA").delete()
                End If
                If MyWorksheet.Range("Y4").Value Is Nothing Then
                    MyWorksheet.Columns("R:Y").delete()
                End If
                If MyWorksheet.Range("Q4").Value Is Nothing Then
                    MyWorksheet.Columns("P:Q").delete()
                End If
                If MyWorksheet.Range("O4").Value Is Nothing Then
                    MyWorksheet.Columns("J:O").delete()
                End If

                ' Removes the placeholder row written when a category had a single rider.
                If MyWorksheet.Range("C5").Value = 999 Then
                    MyWorksheet.Rows("5").delete()
                End If

                ' Searches left from column 100 in row 4 to find the last filled column. Its
                ' address, such as "$L$1" for column 12, splits on "$" into "", "L" and "1", so
                ' strParts(1) is the column letter.
                Dim iLastCol As Integer = MyWorksheet.Cells(4, 100).End(Microsoft.Office.Interop.Excel.XlDirection.xlToLeft).Column
                Dim strParts() As String = Split(MyWorksheet.Cells(1, iLastCol).Address, "$")

                ' Sums the widths of columns A up to the last filled one. The total is stored as
                ' an Integer, so each addition is rounded.
                Dim dblWidth As Integer = 0
                For Each c In MyWorksheet.Columns("A:" & strParts(1))
                    dblWidth += c.ColumnWidth
                Next c

                ' When the used columns add up to more than 230 width units, the club column F is
                ' limited to 40.
                If dblWidth > 230 Then
                    MyWorksheet.Columns("F:F").ColumnWidth = 40
                End If
            End If
        Next
        ' Saves the pruned workbook and exports every remaining sheet to Resultat.pdf at standard
        ' quality. Setting Saved to True lets Close run without a save prompt.
        myWorkbook.Save()
        myWorkbook.ExportAsFixedFormat(Microsoft.Office.Interop.Excel.XlFixedFormatType.xlTypePDF, FormMenuGENE.sGlobalDirectoryPathOUTFIC & "\Resultat.pdf",
                                       Microsoft.Office.Interop.Excel.XlFixedFormatQuality.xlQualityStandard)
        myWorkbook.Saved = True
        myWorkbook.Close()
        xlApp.Quit()

        myWorkbook = Nothing
        myWorkbook = Nothing
        xlApp = Nothing

        ' Ends every Excel process again after Quit, this time without waiting.
        Shell("taskkill /F /IM Excel.exe", AppWinStyle.MinimizedFocus)

        ' Restores the cursor only on this path; an exception thrown outside the OLE DB Try leaves
        ' the wait cursor in place.
        System.Windows.Forms.Cursor.Current = Cursors.Default

        Return Nothing

    End Function
End Module
