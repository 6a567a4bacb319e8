Public Class FichierResultatsTests

    <Fact>
    Public Sub LesFichiersExcelEtPdfReprennentClassementsEtResultats()
        Dim oMenu = Importer("ENABLED/RadioButtonEquipe=False", "CheckBox_ROUTE_PO_JEUX", "CheckBox_ROUTE_PU_CYCLO_P")
        ' Results as the sheets save them: JEUX for POUSSINS (2 first, then 1), and the rider list ranked
        Dim oJeux = Xml("ROUTE_PO_JEUX.xml")
        For Each aResultat In {New String() {"1", "01:10,000", "02:10,000", "2"}, New String() {"2", "01:00,000", "01:00,000", "1"}}
            Dim oCoureur = oJeux.SelectSingleNode("/COUREURS/POUSSINS/Coureur[@Dossard='" & aResultat(0) & "']")
            oCoureur.Attributes("Temps").Value = aResultat(1) : oCoureur.Attributes("TTemps").Value = aResultat(2) : oCoureur.Attributes("Classement").Value = aResultat(3)
            oCoureur.Attributes("P5s").Value = "0" : oCoureur.Attributes("P10s").Value = "6" : oCoureur.Attributes("P30s").Value = "0"
        Next
        oJeux.Save(IO.Path.Combine(Dossier, "DATA", "ROUTE_PO_JEUX.xml"))
        LogicielEcoleVelo.Calcul_ClassInd("POUSSINS")

        Assert.True(oMenu.ButtonEXCELPDF.Enabled)
        oMenu.ButtonEXCELPDF.PerformClick()

        Dim sXlsx = IO.Path.Combine(Dossier, "OUTDATA", "Resultat.xlsx")
        Using oFlux As New IO.FileStream(sXlsx, IO.FileMode.Open, IO.FileAccess.Read)
            Dim oClasseur As New NPOI.XSSF.UserModel.XSSFWorkbook(oFlux)
            Assert.Null(oClasseur.GetSheet("MINIMES"))
            Dim oPoussins = oClasseur.GetSheet("POUSSINS")
            Dim Cellule = Function(sAdresse As String) oPoussins.GetRow(New NPOI.SS.Util.CellReference(sAdresse).Row)?.GetCell(New NPOI.SS.Util.CellReference(sAdresse).Col)?.ToString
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
