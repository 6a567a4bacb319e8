Public Class ImportTests

    <Fact>
    Public Sub LImportExcelGardeLesCoureursPresentsDesCategoriesCochees()
        Dim oMenu = Importer("CheckBox_ROUTE_PO_JEUX", "CheckBox_ROUTE_PO_CYCLO_P")

        Dim oCoureurs = Xml("LstCoureurs.xml")
        Assert.Equal({"1", "2", "3"}, oCoureurs.SelectNodes("/COUREURS/POUSSINS/Coureur/@Dossard").Cast(Of XmlNode).Select(Function(n) n.Value).OrderBy(Function(s) s))
        Assert.Equal(0, oCoureurs.SelectNodes("/COUREURS/PUPILLES/Coureur").Count)
        Assert.Equal(2, Xml("LstClubs.xml").SelectNodes("/CLUBS/Club").Count)
        Assert.Equal(3, Xml("ROUTE_PO_JEUX.xml").SelectNodes("/COUREURS/POUSSINS/Coureur[@TTemps='']").Count)
        Assert.Equal(3, Xml("ROUTE_PO_CYCLO_P.xml").SelectNodes("/COUREURS/POUSSINS/Coureur[@Classement='']").Count)
        Assert.False(oMenu.ButtonImpCoureurs.Enabled)
        Assert.True(oMenu.ButtonAddDelCoureurs.Enabled)
        Assert.True(oMenu.CheckBox_ROUTE_PO_JEUX.Enabled)
        Assert.True(oMenu.ToolStripMenuItem_Emargement_PO.Available)
        Assert.False(oMenu.ToolStripMenuItem_Emargement_PU.Available)
    End Sub

End Class
