''' <summary>
''' Checks the files the program writes and reads besides its XML data: the Excel and PDF results
''' export, and the import of a backup .xlsm workbook in two layouts. The export test fakes race
''' results by editing ROUTE_PO_JEUX.xml and recomputing the individual ranking before exporting.
''' The backup tests build SECOURS\Secours.xlsm with NPOI, answer the confirmation box, and read
''' back the race XML the import wrote.
''' </summary>
Public Class FichierResultatsTests

    <Fact>
    Public Sub LesFichiersExcelEtPdfReprennentClassementsEtResultats()
        ' Importer treats a term containing "=" as an INI key rather than a race; the two races
        ' give one POUSSINS and one PUPILLES category to export.
        Dim oMenu = Importer("ENABLED/RadioButtonEquipe=False", "CheckBox_ROUTE_PO_JEUX", "CheckBox_ROUTE_PU_CYCLO_P")
        ' Results as the sheets save them: JEUX for POUSSINS (2 first, then 1), and the rider list ranked
        Dim oJeux = Xml("ROUTE_PO_JEUX.xml")
        ' Each array is bib, time, total time, place: rider 2 gets the faster time and place 1,
        ' rider 1 the total 02:10,000 and place 2, and rider 3 keeps the empty values from import.
        For Each aResultat In {New String() {"1", "01:10,000", "02:10,000", "2"}, New String() {"2", "01:00,000", "01:00,000", "1"}}
            Dim oCoureur = oJeux.SelectSingleNode("/COUREURS/POUSSINS/Coureur[@Dossard='" & aResultat(0) & "']")
            oCoureur.Attributes("Temps").Value = aResultat(1) : oCoureur.Attributes("TTemps").Value = aResultat(2) : oCoureur.Attributes("Classement").Value = aResultat(3)
            oCoureur.Attributes("P5s").Value = "0" : oCoureur.Attributes("P10s").Value = "6" : oCoureur.Attributes("P30s").Value = "0"
        Next
        oJeux.Save(IO.Path.Combine(Dossier, "DATA", "ROUTE_PO_JEUX.xml"))
        ' Recomputed here so the individual ranking matches the edited places before the export
        ' runs.
        LogicielEcoleVelo.Calcul_ClassInd("POUSSINS")

        Assert.True(oMenu.ButtonEXCELPDF.Enabled)
        oMenu.ButtonEXCELPDF.PerformClick()

        Dim sXlsx = IO.Path.Combine(Dossier, "OUTDATA", "Resultat.xlsx")
        Using oFlux As New IO.FileStream(sXlsx, IO.FileMode.Open, IO.FileAccess.Read)
            Dim oClasseur As New NPOI.XSSF.UserModel.XSSFWorkbook(oFlux)
            ' MINIMES, with no ticked race, gets no sheet.
            Assert.Null(oClasseur.GetSheet("MINIMES"))
            Dim oPoussins = oClasseur.GetSheet("POUSSINS")
            Dim Cellule = Function(sAdresse As String) oPoussins.GetRow(New NPOI.SS.Util.CellReference(sAdresse).Row)?.GetCell(New NPOI.SS.Util.CellReference(sAdresse).Col)?.ToString
            ' Row 4 is the winner: place in A, bib 2 in C, first name before last name in D, time
            ' in J; row 5 holds rider 1 with total 02:10,000 in N, and row 6 holds the unranked
            ' bib 3.
            Assert.Equal("1", Cellule("A4"))
            Assert.Equal("2", Cellule("C4"))
            Assert.Equal("Paul DURAND", Cellule("D4"))
            Assert.Equal("01:00,000", Cellule("J4"))
            Assert.Equal("02:10,000", Cellule("N5"))
            Assert.Equal("3", Cellule("C6"))
            Assert.Equal("ES CHOLET", oClasseur.GetSheet("CL-CLUB").GetRow(2).GetCell(1).ToString)
        End Using
        Dim aPdf = IO.File.ReadAllBytes(IO.Path.Combine(Dossier, "OUTDATA", "Resultat.pdf"))
        Assert.Equal("%PDF", Text.Encoding.ASCII.GetString(aPdf, 0, 4))
    End Sub

End Class

Public Class SecoursTests

    ''' <summary>SECOURS\Secours.xlsm with a POUSSINS sheet: two header rows, then these rows from column A.</summary>
    Private Sub CreerXlsm(ParamArray aLignes As Object()())
        Dim oClasseur As New NPOI.XSSF.UserModel.XSSFWorkbook(NPOI.XSSF.UserModel.XSSFWorkbookType.XLSM)
        Dim oFeuille = oClasseur.CreateSheet("POUSSINS")
        oFeuille.CreateRow(0).CreateCell(0).SetCellValue("POUSSINS")
        oFeuille.CreateRow(1).CreateCell(0).SetCellValue("Dossard")
        For r As Integer = 0 To aLignes.Length - 1
            Dim oLigne = oFeuille.CreateRow(r + 2)
            For c As Integer = 0 To aLignes(r).Length - 1
                If TypeOf aLignes(r)(c) Is String Then oLigne.CreateCell(c).SetCellValue(CStr(aLignes(r)(c)))
                If TypeOf aLignes(r)(c) Is Integer Then oLigne.CreateCell(c).SetCellValue(CInt(aLignes(r)(c)))
            Next
        Next
        Using oFlux As New IO.FileStream(IO.Path.Combine(Dossier, "SECOURS", "Secours.xlsm"), IO.FileMode.Create)
            oClasseur.Write(oFlux)
        End Using
    End Sub

    <Fact>
    Public Sub LImportV1CopieLaRouteSansPrendreLeQcmPourUneRoute()
        ' QCM is ticked next to ROUTE so the test can show that series values reach
        ' ROUTE_PO_ROUTE.xml but not ROUTE_PO_QCM.xml.
        Importer("CheckBox_ROUTE_PO_ROUTE", "CheckBox_ROUTE_PO_QCM")
        ' V1 : ROUTE in T (serie), U (place), V (points)
        Dim aVide(18) As Object
        CreerXlsm(New Object() {1, "MARTIN", "Lea"}.Concat(aVide.Skip(3).Take(16)).Concat({"B", 2, 8}).ToArray(),
                  New Object() {2, "DURAND", "Paul"}.Concat(aVide.Skip(3).Take(16)).Concat({"A", "--", 0}).ToArray())
        Repondre("Yes", "Oui")
        LogicielEcoleVelo.ImportLogicielExcel(False)

        Dim oRoute = Xml("ROUTE_PO_ROUTE.xml")
        Assert.Equal("B", oRoute.SelectSingleNode("/COUREURS/POUSSINS/Coureur[@Dossard='1']/@Serie").Value)
        Assert.Equal("2", oRoute.SelectSingleNode("/COUREURS/POUSSINS/Coureur[@Dossard='1']/@Classement").Value)
        Assert.Equal("8", oRoute.SelectSingleNode("/COUREURS/POUSSINS/Coureur[@Dossard='1']/@Point").Value)
        ' The place "--" for rider 2 ends as an empty Classement, leaving that rider unranked.
        Assert.Equal("", oRoute.SelectSingleNode("/COUREURS/POUSSINS/Coureur[@Dossard='2']/@Classement").Value)
        Assert.Null(Xml("ROUTE_PO_QCM.xml").SelectSingleNode("//@Serie"))
    End Sub

    <Fact>
    Public Sub LImportV2CopieLesTempsDesJeux()
        Importer("CheckBox_ROUTE_PO_JEUX")
        ' V2 : JEUX in J (time), K L M (penalties), N (total), O (place); an empty last row, which Excel counts as used
        CreerXlsm(New Object() {1, "MARTIN", "Lea", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "1:5,20", 1, 0, 0, "1:10,20", 1},
                  New Object() {2, "DURAND", "Paul", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "", "", "", "", "", "--"},
                  New Object() {})
        Repondre("Yes", "Oui")
        LogicielEcoleVelo.ImportLogicielExcel(True)

        Dim oJeux = Xml("ROUTE_PO_JEUX.xml")
        Assert.Equal("01:05,020", oJeux.SelectSingleNode("/COUREURS/POUSSINS/Coureur[@Dossard='1']/@Temps").Value)
        Assert.Equal("01:10,020", oJeux.SelectSingleNode("/COUREURS/POUSSINS/Coureur[@Dossard='1']/@TTemps").Value)
        Assert.Equal("1", oJeux.SelectSingleNode("/COUREURS/POUSSINS/Coureur[@Dossard='1']/@Classement").Value)
        Assert.Equal("", oJeux.SelectSingleNode("/COUREURS/POUSSINS/Coureur[@Dossard='2']/@TTemps").Value)
    End Sub

End Class
