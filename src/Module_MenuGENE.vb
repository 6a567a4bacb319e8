' Starts the application on the default instance of FormMenuGENE and holds shared helpers for
' strings, button images, licence formatting, print preview and page-by-page grid printing. The
' largest routine imports results from the single .xlsm workbook found in the SECOURS directory
' through Excel automation. For each checked grid box it writes sheet cells into that grid's
' runner XML file in the data directory, choosing columns by the box name and the bVersion flag.
' It then clears two attributes in LstCoureurs.xml for the categories marked -1. Excel's process
' id is captured at start so the Finally block can close the workbook, release the COM object and
' kill the process. Grid printing carries its position between successive PrintPage calls in a row
' counter passed by reference, which the caller must keep.
Imports System.Runtime.InteropServices

Module Module_MenuGENE

    ''' <summary>
    ''' Fills lpdwProcessId with the id of the process that owns the window; the import uses it to
    ''' find the Excel instance it started, so that it can kill it afterwards.
    ''' </summary>
    <DllImport("user32.dll")> Private Function GetWindowThreadProcessId(ByVal hWnd As IntPtr, ByRef lpdwProcessId As Integer) As Integer
    End Function

    ' Point d'entree : la fenetre principale est l'instance par defaut FormMenuGENE
    Sub Main()
        ' Application.Run shows the form and runs the message loop, returning only when that form
        ' closes.
        Application.Run(My.Forms.FormMenuGENE)
    End Sub

    ''' <summary>
    ''' Looks for the last occurrence of a, not the first. For example, After("CheckBox_PISTE_BE_G",
    ''' "CheckBox_") finds the marker at 0, skips its 9 characters and returns "PISTE_BE_G".
    ''' </summary>
    Function After(ByVal value As String, ByVal a As String) As String
        ' Returns String that is after a specified String.
        Dim posA As Integer = value.LastIndexOf(a)
        ' A missing marker yields an empty string rather than the whole value.
        If posA = -1 Then
            Return ""
        End If
        Dim adjustedPosA As Integer = posA + a.Length
        ' A marker that ends the value leaves nothing after it, so the result is an empty string;
        ' without this check Substring would still return "", but the case is handled explicitly.
        If adjustedPosA >= value.Length Then
            Return ""
        End If
        Return value.Substring(adjustedPosA)
    End Function

    ''' <summary>
    ''' Releases the background images that a form's Load read from files, when the form closes.
    ''' Its next Load reads them again.
    ''' </summary>
    Sub ReleaseBackgroundImage(ParamArray aButtons As Button())
        ' Each button is detached from its image before the image is disposed, so the button can't
        ' paint a disposed image; buttons without an image are skipped.
        For Each oButton As Button In aButtons
            Dim oImage As Image = oButton.BackgroundImage
            oButton.BackgroundImage = Nothing
            If oImage IsNot Nothing Then oImage.Dispose()
        Next
    End Sub

    ''' <summary>
    ''' Imports only when the SECOURS directory holds exactly one file, it ends in .xlsm, and the
    ''' user confirms. bVersion selects one of two column layouts; the True layout reads
    ''' further-right columns and also handles CYCLO_T, POINTS, SCRATCH and ELIMINATION. When the
    ''' method returns normally the result is False whatever happened, so callers learn nothing from
    ''' it.
    ''' </summary>
    Public Function ImportLogicielExcel(ByVal bVersion As Boolean) As Boolean

        ' The wait cursor is reset to Default on each early exit and at the end; an exception
        ' thrown later leaves it unreset.
        Cursor.Current = Cursors.WaitCursor

        ' Récupération du (ou des) fichier(s) collé(s) dans le répertoire "SECOURS"
        ' ------------------------------------------------------------------------
        Dim oDirInfo As New System.IO.DirectoryInfo(FormMenuGENE.sGlobalDirectoryPathSECOURS)
        ' GetFiles lists files only, so subfolders don't count towards the one-file rule; a
        ' missing directory makes it throw.
        Dim aFileInfo As IO.FileInfo() = oDirInfo.GetFiles

        ' Error 01000 with no file and error 01002 with more than one mean the loop below runs on
        ' exactly one file.
        If aFileInfo.Count = 0 Then
            MessageBox.Show("ERROR 01000 : Import Impossible - " & _
                            "Aucun fichier logiciel présent dans le répertoire : " & _
                            FormMenuGENE.sGlobalDirectoryPathSECOURS, "", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            Cursor.Current = Cursors.Default
            Exit Function
        ElseIf aFileInfo.Count > 1 Then
            MessageBox.Show("ERROR 01002 : Import Impossible - " & _
                "Plusieurs fichiers logiciel présent dans le répertoire : " & _
                FormMenuGENE.sGlobalDirectoryPathSECOURS, "", _
                MessageBoxButtons.OK, MessageBoxIcon.Error)
            Cursor.Current = Cursors.Default
            Exit Function
        End If


        ' Boucle sur les fichiers du répertoire "SECOURS"
        ' ---------------------------------------------------------------

        For Each oFileInfo In aFileInfo

            ' A wrong extension shows error 01001 and jumps to the end of the loop, skipping both
            ' the results import and the LstCoureurs cleanup.
            If oFileInfo.Extension <> ".xlsm" Then
                MessageBox.Show("ERROR 01001 : Import Impossible - " & _
                    "Le fichier logiciel présent dans le répertoire n'a pas la bonne extension : " & _
                    FormMenuGENE.sGlobalDirectoryPathSECOURS, "", _
                    MessageBoxButtons.OK, MessageBoxIcon.Error)
                GoTo next_oFichier
            End If

            ' Any answer but Yes skips the whole import, including the LstCoureurs cleanup.
            If MessageBox.Show("Voulez-vous vraiment importer le fichier " & oFileInfo.Name & " ?", _
                               "Attention vous allez perdre toutes les données saisies si vous validez l'import", _
                               MessageBoxButtons.YesNo) <> DialogResult.Yes Then GoTo next_oFichier

            ' Ouverture du classeur à importer
            ' --------------------------------
            Dim MyExcel = New Microsoft.Office.Interop.Excel.Application
            Dim nExcelPid As Integer = 0
            ' The process id is read right after Excel starts and before anything in the Try can
            ' fail, so the Finally block always has it for the taskkill.
            GetWindowThreadProcessId(New IntPtr(MyExcel.Hwnd), nExcelPid)
            Dim classeur As Microsoft.Office.Interop.Excel.Workbook = Nothing
            Dim oWorksheet As Microsoft.Office.Interop.Excel.Worksheet = Nothing
            ' The Finally block closes and kills Excel even when a sheet, cell or XML step throws;
            ' the exception then propagates, and the LstCoureurs cleanup after End Try does not
            ' run.
            Try

            ' Turning events off keeps the workbook's event macros from running while it is opened
            ' and read.
            MyExcel.EnableEvents = False

            ' Ouverture du classeur à importer
            ' --------------------------------
            classeur = MyExcel.Workbooks.Open(oFileInfo.FullName)

            ' Boucle sur les résultats à importer
            ' ------------------------------------
            For Each oControl As CheckBox In FormMenuGENE.PanelGrilles.Controls.OfType(Of CheckBox)()

                ' Only checked boxes whose name contains CheckBox_ROUTE_ or CheckBox_PISTE_ are
                ' imported, and names containing _S_ are excluded. Each such box owns one XML file
                ' and is handled independently.
                If (oControl.Name.Contains("CheckBox_ROUTE_") Or oControl.Name.Contains("CheckBox_PISTE_")) And oControl.Checked And oControl.Name.Contains("_S_") = False Then

                    ' Ouverture du fichier des données coureurs
                    ' ---------------------------------------------------------------
                    Dim fileCOUREURS As String = FormMenuGENE.sGlobalDirectoryPathDATA & "\" & After(oControl.Name, "CheckBox_") & ".xml"

                    Dim xml As New Xml.XmlDocument
                    ' A missing or malformed file throws here; XML files saved for earlier boxes
                    ' keep their changes.
                    xml.Load(fileCOUREURS)


                    ' Boucle sur les feuilles de calculs
                    ' -----------------------------------------------------------
                    For Each dictionaryCategory In FormMenuGENE.dictionaryCategories2
                        ' Split("_")(2) is the third underscore-separated part of the checkbox
                        ' name. A category is read when its value equals that part, or that part
                        ' "-" the next one (BE-G), so each box reads its own category sheets.
                        If dictionaryCategory.Value.IndexOf("_") = -1 And dictionaryCategory.Value = oControl.Name.Split("_")(2) Or dictionaryCategory.Value = oControl.Name.Split("_")(2) & "-" & oControl.Name.Split("_")(3) Then

                            ' Reached when the category value has no underscore and equals the
                            ' third name part, or when it equals the third and fourth parts joined
                            ' by "-". And binds tighter than Or, so the underscore test applies
                            ' only to the first case. The dictionary key is both the sheet name
                            ' and the XML element name used in the lookup below.
                            oWorksheet = classeur.Worksheets(dictionaryCategory.Key)

                            oWorksheet.Unprotect("<SHEET_PASSWORD>")

                            ' The last used cell's row bounds the scan; data starts at row 3.
                            Dim nRowNb As Integer = oWorksheet.Cells.SpecialCells(Microsoft.Office.Interop.Excel.XlCellType.xlCellTypeLastCell, Type.Missing).Row

                            Dim oXmlNode As Xml.XmlNode
                            For r = 3 To nRowNb
                                ' A row with an empty column A is skipped without ending the scan,
                                ' so blank rows inside the data are tolerated.
                                If oWorksheet.Range("A" & r).Value Is Nothing Then GoTo next_Coureur
                                ' Recherche du coureur dans le fichier de données
                                oXmlNode = xml.SelectSingleNode("/COUREURS/" & dictionaryCategory.Key & "/Coureur[@Dossard='" & oWorksheet.Range("A" & r).Value & "']")

                                ' The runner is looked up by the Dossard attribute equal to column
                                ' A, under the category's element. If none matches, error 01003
                                ' names the runner from columns B and C, and the row is skipped
                                ' while the import goes on.
                                If oXmlNode Is Nothing Then
                                    MessageBox.Show("ERROR 01003 : le coureur " & _
                                                    oWorksheet.Range("B" & r).Value.ToUpper & " " & oWorksheet.Range("C" & r).Value.ToUpper & " dans la catégorie " & dictionaryCategory.Key & _
                                                    " n'a pas été trouvé - résultat non importé", "", _
                                                    MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    GoTo next_Coureur
                                End If

                                ' The branches test the box name in order and the first match
                                ' wins. A name matching none leaves the node unchanged.
                                If bVersion Then

                                    ' "--" in the ranking column means no result, and every result
                                    ' attribute of the runner is blanked; otherwise times,
                                    ' penalties and ranking are copied.
                                    If oControl.Name.Contains("_JEUX") Then
                                        If oWorksheet.Range("O" & r).Value.ToString = "--" Then
                                            oXmlNode.Attributes("Temps").Value = ""
                                            oXmlNode.Attributes("P5s").Value = ""
                                            oXmlNode.Attributes("P10s").Value = ""
                                            oXmlNode.Attributes("P30s").Value = ""
                                            oXmlNode.Attributes("TTemps").Value = ""
                                            oXmlNode.Attributes("Classement").Value = ""
                                        Else

                                            Dim sTexteOri As String = ""

                                            sTexteOri = oWorksheet.Range("J" & r).Value
                                            ' The cell must hold text shaped "m:s,f"; each part is
                                            ' parsed as an integer and padded. For example,
                                            ' "1:5,25" gives minutes "01", seconds "05" and
                                            ' fraction "025", so the result is "01:05,025".
                                            oXmlNode.Attributes("Temps").Value = Format(CInt(sTexteOri.Split(":")(0)), "00") & _
                                                                                  ":" & _
                                                                                  Format(CInt((sTexteOri.Split(":")(1)).Split(",")(0)), "00") & _
                                                                                  "," & _
                                                                                  Format(CInt((sTexteOri.Split(":")(1)).Split(",")(1)), "000")

                                            ' The three penalty columns are copied unchanged.
                                            oXmlNode.Attributes("P5s").Value = oWorksheet.Range("K" & r).Value
                                            oXmlNode.Attributes("P10s").Value = oWorksheet.Range("L" & r).Value
                                            oXmlNode.Attributes("P30s").Value = oWorksheet.Range("M" & r).Value
                                            sTexteOri = oWorksheet.Range("N" & r).Value
                                            oXmlNode.Attributes("TTemps").Value = Format(CInt(sTexteOri.Split(":")(0)), "00") & _
                                                                                  ":" & _
                                                                                  Format(CInt((sTexteOri.Split(":")(1)).Split(",")(0)), "00") & _
                                                                                  "," & _
                                                                                  Format(CInt((sTexteOri.Split(":")(1)).Split(",")(1)), "000")

                                            oXmlNode.Attributes("Classement").Value = oWorksheet.Range("O" & r).Value

                                        End If

                                    ElseIf oControl.Name.Contains("_CYCLO_P") Then

                                        ' In the True layout, CYCLO_P takes only a ranking, from
                                        ' column R.
                                        If oWorksheet.Range("R" & r).Value.ToString = "--" Then
                                            oXmlNode.Attributes("Classement").Value = ""
                                        Else
                                            oXmlNode.Attributes("Classement").Value = oWorksheet.Range("R" & r).Value
                                        End If

                                    ElseIf oControl.Name.Contains("_CYCLO_T") Then
                                        ' CYCLO_T tests the ranking in column Q but takes the time
                                        ' from column P.
                                        If oWorksheet.Range("Q" & r).Value.ToString = "--" Then
                                            oXmlNode.Attributes("Temps").Value = ""
                                            oXmlNode.Attributes("Classement").Value = ""
                                        Else
                                            Dim sTexteOri As String = ""

                                            sTexteOri = oWorksheet.Range("P" & r).Value
                                            oXmlNode.Attributes("Temps").Value = Format(CInt(sTexteOri.Split(":")(0)), "00") & _
                                                                              ":" & _
                                                                              Format(CInt((sTexteOri.Split(":")(1)).Split(",")(0)), "00") & _
                                                                              "," & _
                                                                              Format(CInt((sTexteOri.Split(":")(1)).Split(",")(1)), "000")

                                            oXmlNode.Attributes("Classement").Value = oWorksheet.Range("Q" & r).Value
                                        End If

                                    ElseIf oControl.Name.Contains("_VITESSE_P") Then
                                        ' This test comes before the next branch, which also
                                        ' accepts any name containing _VITESSE and would otherwise
                                        ' capture VITESSE_P boxes.
                                        If oWorksheet.Range("U" & r).Value.ToString = "--" Then
                                            oXmlNode.Attributes("Classement").Value = ""
                                        Else
                                            oXmlNode.Attributes("Classement").Value = oWorksheet.Range("U" & r).Value
                                        End If

                                    ElseIf oControl.Name.Contains("_VITESSE_T") Or oControl.Name.Contains("_VITESSE") Then
                                        If oWorksheet.Range("T" & r).Value.ToString = "--" Then
                                            oXmlNode.Attributes("Temps").Value = ""
                                            oXmlNode.Attributes("Classement").Value = ""
                                        Else

                                            Dim sTexteOri As String = ""

                                            ' FormatNumber rounds to 3 decimals in the current
                                            ' culture, and the split then relies on a comma
                                            ' decimal separator. For example, 9.87 becomes
                                            ' "9,870", stored as "09,870".
                                            sTexteOri = FormatNumber(oWorksheet.Range("S" & r).Value, 3)
                                            oXmlNode.Attributes("Temps").Value = Format(CInt(sTexteOri.Split(",")(0)), "00") & _
                                                                                  "," & _
                                                                                  Format(CInt((sTexteOri.Split(",")(1))), "000")
                                            oXmlNode.Attributes("Classement").Value = oWorksheet.Range("T" & r).Value
                                        End If

                                    ElseIf oControl.Name.EndsWith("_ROUTE") Then
                                        ' Uses EndsWith, so only names ending in _ROUTE match;
                                        ' this keeps the earlier, more specific tests in charge of
                                        ' other ROUTE names. Serie and Point are copied even when
                                        ' the ranking is "--".
                                        oXmlNode.Attributes("Serie").Value = oWorksheet.Range("V" & r).Value

                                        If oWorksheet.Range("W" & r).Value.ToString = "--" Then
                                            oXmlNode.Attributes("Classement").Value = ""
                                        Else
                                            oXmlNode.Attributes("Classement").Value = oWorksheet.Range("W" & r).Value
                                        End If
                                        oXmlNode.Attributes("Point").Value = oWorksheet.Range("X" & r).Value


                                    ElseIf oControl.Name.Contains("_POINTS") Then
                                        ' POINTS, SCRATCH and ELIMINATION follow the ROUTE
                                        ' pattern, each on its own three columns further right:
                                        ' Y–AA, AB–AD and AE–AG.
                                        oXmlNode.Attributes("Serie").Value = oWorksheet.Range("Y" & r).Value

                                        If oWorksheet.Range("Z" & r).Value.ToString = "--" Then
                                            oXmlNode.Attributes("Classement").Value = ""
                                        Else
                                            oXmlNode.Attributes("Classement").Value = oWorksheet.Range("Z" & r).Value
                                        End If
                                        oXmlNode.Attributes("Point").Value = oWorksheet.Range("AA" & r).Value

                                    ElseIf oControl.Name.Contains("_SCRATCH") Then
                                        oXmlNode.Attributes("Serie").Value = oWorksheet.Range("AB" & r).Value

                                        If oWorksheet.Range("AC" & r).Value.ToString = "--" Then
                                            oXmlNode.Attributes("Classement").Value = ""
                                        Else
                                            oXmlNode.Attributes("Classement").Value = oWorksheet.Range("AC" & r).Value
                                        End If
                                        oXmlNode.Attributes("Point").Value = oWorksheet.Range("AD" & r).Value

                                    ElseIf oControl.Name.Contains("_ELIMINATION") Then
                                        oXmlNode.Attributes("Serie").Value = oWorksheet.Range("AE" & r).Value

                                        If oWorksheet.Range("AF" & r).Value.ToString = "--" Then
                                            oXmlNode.Attributes("Classement").Value = ""
                                        Else
                                            oXmlNode.Attributes("Classement").Value = oWorksheet.Range("AF" & r).Value
                                        End If
                                        oXmlNode.Attributes("Point").Value = oWorksheet.Range("AG" & r).Value

                                    End If
                                Else
                                    ' The False layout sits further left and handles only JEUX,
                                    ' CYCLO_P, VITESSE_P, VITESSE_T and ROUTE. Here, a name
                                    ' containing only _VITESSE matches no branch.
                                    If oControl.Name.Contains("_JEUX") Then
                                        If oWorksheet.Range("M" & r).Value.ToString = "--" Then
                                            oXmlNode.Attributes("Temps").Value = ""
                                            oXmlNode.Attributes("P5s").Value = ""
                                            oXmlNode.Attributes("P10s").Value = ""
                                            oXmlNode.Attributes("P30s").Value = ""
                                            oXmlNode.Attributes("TTemps").Value = ""
                                            oXmlNode.Attributes("Classement").Value = ""
                                        Else

                                            Dim sTexteOri As String = ""

                                            sTexteOri = oWorksheet.Range("H" & r).Value
                                            oXmlNode.Attributes("Temps").Value = Format(CInt(sTexteOri.Split(":")(0)), "00") & _
                                                                                  ":" & _
                                                                                  Format(CInt((sTexteOri.Split(":")(1)).Split(",")(0)), "00") & _
                                                                                  "," & _
                                                                                  Format(CInt((sTexteOri.Split(":")(1)).Split(",")(1)), "000")

                                            oXmlNode.Attributes("P5s").Value = oWorksheet.Range("I" & r).Value
                                            oXmlNode.Attributes("P10s").Value = oWorksheet.Range("J" & r).Value
                                            oXmlNode.Attributes("P30s").Value = oWorksheet.Range("K" & r).Value
                                            sTexteOri = oWorksheet.Range("L" & r).Value
                                            oXmlNode.Attributes("TTemps").Value = Format(CInt(sTexteOri.Split(":")(0)), "00") & _
                                                                                  ":" & _
                                                                                  Format(CInt((sTexteOri.Split(":")(1)).Split(",")(0)), "00") & _
                                                                                  "," & _
                                                                                  Format(CInt((sTexteOri.Split(":")(1)).Split(",")(1)), "000")

                                            oXmlNode.Attributes("Classement").Value = oWorksheet.Range("M" & r).Value

                                        End If
                                    ElseIf oControl.Name.Contains("_CYCLO_P") Then
                                        If oWorksheet.Range("N" & r).Value.ToString = "--" Then
                                            oXmlNode.Attributes("Classement").Value = ""
                                        Else
                                            oXmlNode.Attributes("Classement").Value = oWorksheet.Range("N" & r).Value
                                        End If
                                    ElseIf oControl.Name.Contains("_VITESSE_P") Then
                                        If oWorksheet.Range("R" & r).Value.ToString = "--" Then
                                            oXmlNode.Attributes("Classement").Value = ""
                                        Else
                                            oXmlNode.Attributes("Classement").Value = oWorksheet.Range("R" & r).Value
                                        End If
                                    ElseIf oControl.Name.Contains("_VITESSE_T") Then
                                        If oWorksheet.Range("P" & r).Value.ToString = "--" Then
                                            oXmlNode.Attributes("Temps").Value = ""
                                            oXmlNode.Attributes("Classement").Value = ""
                                        Else

                                            Dim sTexteOri As String = ""

                                            ' Same comma-based split as the True layout, reading
                                            ' the time from column O and the ranking from column
                                            ' P.
                                            sTexteOri = FormatNumber(oWorksheet.Range("O" & r).Value, 3)
                                            oXmlNode.Attributes("Temps").Value = Format(CInt(sTexteOri.Split(",")(0)), "00") & _
                                                                                  "," & _
                                                                                  Format(CInt((sTexteOri.Split(",")(1))), "000")
                                            oXmlNode.Attributes("Classement").Value = oWorksheet.Range("P" & r).Value
                                        End If
                                    ElseIf oControl.Name.EndsWith("_ROUTE") Then

                                        ' Serie, Classement and Point come from columns T, U and
                                        ' V; Serie and Point are copied even when the ranking is
                                        ' "--".
                                        oXmlNode.Attributes("Serie").Value = oWorksheet.Range("T" & r).Value

                                        If oWorksheet.Range("U" & r).Value.ToString = "--" Then
                                            oXmlNode.Attributes("Classement").Value = ""
                                        Else
                                            oXmlNode.Attributes("Classement").Value = oWorksheet.Range("U" & r).Value
                                        End If

                                        oXmlNode.Attributes("Point").Value = oWorksheet.Range("V" & r).Value


                                    End If
                                End If

' Target of the skips for empty or unknown rows, so only that row is passed over.
next_Coureur:
                            Next

                        End If
                    Next

                    ' Sauvegarde du fichier xml modifié
                    ' ----------------------------------
                    xml.Save(fileCOUREURS)
                End If


            Next

            ' Suppresion des objets Excel
            ' ---------------------------
            ' ATTENTION : veiller à bien libérer la mémoire !!! 
            ' Mot clef : ReleaseComObject()
            ' --------------------------------------------------
            Finally
            ' The workbook is Nothing if Open failed. Marking it Saved and closing with False
            ' discards any change without a save prompt.
            If classeur IsNot Nothing Then
            classeur.Saved = True
            classeur.Close(False)
            End If
            ' Quit is asked before the references are dropped, so Excel can shut down on its own.
            MyExcel.Quit()

            oWorksheet = Nothing

            classeur = Nothing

            ' Releasing the runtime wrapper drops .NET's reference. The taskkill that follows, by
            ' the id captured at start, ends the process even if other references still hold it;
            ' Shell does not wait for taskkill to finish.
            If Marshal.IsComObject(MyExcel) Then Marshal.ReleaseComObject(MyExcel)
            MyExcel = Nothing

            ' libére la mémoire occupée par les objets Excel
            Interaction.Shell("taskkill /F /PID " & nExcelPid)
            End Try


            ' Import proprement dit des données
            ' ---------------------------------------------------------------

            ' Ouverture du fichier des données coureurs
            ' ---------------------------------------------------------------
            Dim fileLstCOUREURS As String = FormMenuGENE.sGlobalDirectoryPathDATA & "\" & "LstCoureurs.xml"

            Dim xmllst As New Xml.XmlDocument
            ' Runs only after the results import finished without an exception, and only once for
            ' the single file.
            xmllst.Load(fileLstCOUREURS)


            For Each dictionaryCategory In FormMenuGENE.dictionaryCategories1
                ' Categories whose value in dictionaryCategories1 is -1 have Classement and Point
                ' cleared for each runner in LstCoureurs.xml.
                If dictionaryCategory.Value = -1 Then
                    ' The category key is used as the element name under COUREURS; a category with
                    ' no element selects no nodes, and nothing changes.
                    For Each oXmlNode As Xml.XmlNode In xmllst.SelectNodes("/COUREURS/" + dictionaryCategory.Key + "/Coureur")
                        oXmlNode.Attributes("Classement").Value = ""
                        oXmlNode.Attributes("Point").Value = ""
                    Next
                End If
            Next

            ' Sauvegarde du fichier xml modifié
            ' ----------------------------------
            xmllst.Save(fileLstCOUREURS)


' Target of the skips for a wrong extension or a refused confirmation; both bypass the import and
' the cleanup.
next_oFichier:

        Next

        ' Reached on the normal path only; the early exits reset the cursor themselves.
        Cursor.Current = Cursors.Default

        ' Returned even after a successful import.
        Return False

    End Function

    Public Function ExportLogicielExcel() As Boolean

        MessageBox.Show("EN COURS DE DEVELOPPEMENT", "", _
                        MessageBoxButtons.OK, MessageBoxIcon.Error)

        Return False

    End Function

    ''' <summary>
    ''' Reformats an 11-character numeric licence into groups of 2, 2, 3 and 4 characters:
    ''' "12345678901" becomes "12.34.567.8901". Empty, non-numeric or other-length input is returned
    ''' unchanged; Nothing compares equal to "" and is returned as Nothing.
    ''' </summary>
    Public Function FormatLicence(sLicenceIn As String) As String

        Dim sLicenceOut As String = ""

        ' Cas anormal
        If sLicenceIn = "" Or IsNumeric(sLicenceIn) = False Then
            sLicenceOut = sLicenceIn
        ElseIf sLicenceIn.Length = 11 Then
            sLicenceOut = sLicenceIn.Substring(0, 2) & "." & sLicenceIn.Substring(2, 2) & _
                            "." & sLicenceIn.Substring(4, 3) & "." & sLicenceIn.Substring(7, 4)
        Else
            sLicenceOut = sLicenceIn
        End If

        Return sLicenceOut
    End Function

    ''' <summary>
    ''' Apercu avant impression du document (PrintPreviewDialog modal).
    ''' </summary>
    Public Sub ApercuImpression(ByVal oDocument As System.Drawing.Printing.PrintDocument)
        ' The document's own PrintPage handlers draw the pages while the preview is open.
        Dim pd As New PrintPreviewDialog
        pd.Document = oDocument
        pd.WindowState = FormWindowState.Normal
        pd.StartPosition = FormStartPosition.CenterScreen
        pd.ClientSize = New System.Drawing.Size(800, 600)
        ' ShowDialog blocks until the user closes the preview, and the dialog is disposed only
        ' after that.
        pd.ShowDialog()
        pd.Dispose()
    End Sub

    ''' <summary>
    ''' Dessine une page d'une grille : le titre, les en-tetes de colonnes, puis les lignes a
    ''' partir de iLigne, reduites a la largeur de la page. iLigne passe a la ligne suivante, et
    ''' revient a 0 apres la derniere page pour un nouvel apercu.
    ''' </summary>
    Public Sub ImprimerPageGrille(ByVal oGrille As DataGridView, ByVal sTitre As String, ByVal oFontTitre As Font, ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByRef iLigne As Integer)
        ' Header and row text are centred in each cell with Arial 9, and each row is 25 units
        ' high.
        Dim format As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
        Dim oFont As New Font("Arial", 9)
        Dim iHauteur As Integer = 25
        Dim iLargeur As Integer = 0
        For Each oColonne As DataGridViewColumn In oGrille.Columns
            iLargeur += oColonne.Width
        Next
        ' Column widths are scaled down to fit the page width but never enlarged. For example, a
        ' total of 1000 on a 650-wide margin gives 0.65, so a 200-wide column prints 130 wide.
        ' Max(…, 1) avoids dividing by zero when the grid has no columns. Heights and font size
        ' are not scaled.
        Dim dEchelle As Double = Math.Min(1.0, e.MarginBounds.Width / Math.Max(iLargeur, 1))

        ' The title fills an 80-unit band at the top of the margins, and the rows start below it.
        e.Graphics.DrawString(sTitre, oFontTitre, Brushes.Black, New RectangleF(e.MarginBounds.Left, e.MarginBounds.Top, e.MarginBounds.Width, 80), format)
        Dim y As Integer = e.MarginBounds.Top + 80

        ' Ligne -1 : en-tetes de colonnes, repetes sur chaque page
        Dim iRow As Integer = -1
        ' The first pass draws the header, then iRow takes iLigne. Each data row advances iLigne,
        ' and drawing continues while rows remain and another full row fits above the bottom
        ' margin.
        Do
            Dim x As Single = e.MarginBounds.Left
            For Each oColonne As DataGridViewColumn In oGrille.Columns
                Dim rCellule As New RectangleF(x, y, CSng(oColonne.Width * dEchelle), iHauteur)
                If iRow = -1 Then
                    e.Graphics.FillRectangle(SystemBrushes.ControlLight, rCellule)
                    e.Graphics.DrawString(oColonne.HeaderText, oFont, Brushes.Black, rCellule, format)
                Else
                    ' Only a colour set on the row's own DefaultCellStyle is painted; Color.Empty
                    ' means none was set, and cell-level or alternating styles are not read.
                    If oGrille.Rows(iRow).DefaultCellStyle.BackColor <> Color.Empty Then
                        Using oFond As New SolidBrush(oGrille.Rows(iRow).DefaultCellStyle.BackColor)
                            e.Graphics.FillRectangle(oFond, rCellule)
                        End Using
                    End If
                    ' CStr turns a cell value of Nothing into an empty string.
                    e.Graphics.DrawString(CStr(oGrille.Rows(iRow).Cells(oColonne.Index).Value), oFont, Brushes.Black, rCellule, format)
                End If
                e.Graphics.DrawRectangle(Pens.Black, rCellule.X, rCellule.Y, rCellule.Width, rCellule.Height)
                x += rCellule.Width
            Next
            y += iHauteur
            ' The header pass doesn't advance iLigne, so the header is repeated on each page
            ' without consuming a data row.
            If iRow >= 0 Then iLigne += 1
            iRow = iLigne
        Loop While iLigne < oGrille.Rows.Count And y + iHauteur <= e.MarginBounds.Bottom

        ' With an empty grid the loop stops after the header and a single page is printed.
        ' Resetting iLigne after the last page lets the next preview or print start again from the
        ' first row, which requires the caller to keep iLigne between PrintPage events.
        e.HasMorePages = iLigne < oGrille.Rows.Count
        If Not e.HasMorePages Then iLigne = 0
    End Sub

End Module
