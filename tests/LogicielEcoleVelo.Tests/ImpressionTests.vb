''' <summary>
''' Opens each printout from the main menu through Apercu, which reads the printout form's grids
''' when its preview appears and counts its pages. Ferme then checks that no other form is still
''' visible and that the menu is enabled again. Race results come either from answering the games
''' sheet's entry forms or from editing race XML and recomputing the individual ranking.
''' </summary>
Public Class ImpressionTests

    Private Sub Ferme(ByVal oMenu As LogicielEcoleVelo.FormMenuGENE)
        Attendre()
        ' A printout form still visible, or a menu left disabled, means closing the printout did
        ' not give control back to the main window.
        Assert.Empty(Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible AndAlso f IsNot oMenu))
        Assert.True(oMenu.Enabled)
    End Sub

    <Fact>
    Public Sub LaListeDesClubsDonneLesEffectifs()
        Dim oMenu = Importer("CheckBox_ROUTE_PO_JEUX", "CheckBox_ROUTE_PU_JEUX")
        Dim iPages As Integer
        Dim aLignes = Apercu(Sub() oMenu.ToolStripMenuItem_LstClub.PerformClick(), iPages)
        ' Riders 1 and 3 are VC NANTES's present POUSSINS, giving 2 in the first count column.
        Assert.Contains(aLignes, Function(l) l.StartsWith("VC NANTES;2;"))
        Assert.Equal(1, iPages)
        Ferme(oMenu)
    End Sub

    <Fact>
    Public Sub LaFeuilleDEmargementListeLaCategorie()
        Dim oMenu = Importer("CheckBox_ROUTE_PO_JEUX", "CheckBox_ROUTE_PU_JEUX")
        Dim aLignes = Apercu(Sub() oMenu.ToolStripMenuItem_Emargement_PO.PerformClick())
        ' The first cell of each row is the bib: only the present POUSSINS riders 1, 2 and 3 are
        ' listed.
        Assert.Equal({"1", "2", "3"}, aLignes.Select(Function(l) l.Split(";"c)(0)))
        Ferme(oMenu)
    End Sub

    <Fact>
    Public Sub LeClassementDUneCourseSuitLesPlaces()
        Dim oMenu = Importer("CheckBox_ROUTE_PO_JEUX")
        Dim oCourse = OuvrirCourse(Of LogicielEcoleVelo.FormCourseChrono)(oMenu.CheckBox_ROUTE_PO_JEUX)
        ' One action per successive FormJeux window: 30 then Suivant for the first rider, 20 then
        ' Exit for the second, so the rider entered second gets the faster time.
        AChaqueFois("FormJeux", Sub(f)
                                    CType(f, LogicielEcoleVelo.FormJeux).RichTextBoxSS.Text = "30"
                                    CType(f, LogicielEcoleVelo.FormJeux).ButtonSuivant.PerformClick()
                                End Sub,
                                Sub(f)
                                    CType(f, LogicielEcoleVelo.FormJeux).RichTextBoxSS.Text = "20"
                                    CType(f, LogicielEcoleVelo.FormJeux).ButtonExit.PerformClick()
                                End Sub)
        ' Clicking the first row starts the entries, which the AChaqueFois timer answers one modal
        ' window at a time.
        Cliquer(oCourse.DataGridViewCourse, 0)
        oCourse.Close()

        Dim aLignes = Apercu(Sub() oMenu.ToolStripMenuItem_Course_PO_JEUX.PerformClick())
        ' Rows start with the bib and end with the place: bib 2 is first and bib 1 second.
        Assert.Contains(aLignes, Function(l) l.StartsWith("2;") AndAlso l.EndsWith(";1"))
        Assert.Contains(aLignes, Function(l) l.StartsWith("1;") AndAlso l.EndsWith(";2"))
        Ferme(oMenu)
    End Sub

    <Fact>
    Public Sub LeClassementIndividuelReprendLesPoints()
        Dim oMenu = Importer("CheckBox_ROUTE_PO_JEUX", "CheckBox_ROUTE_PO_CYCLO_P")
        ' Places saved by the two sheets: 3, 1, 2 at the games, 1, 2, 3 on the cyclo-cross
        For Each sCourse In {"ROUTE_PO_JEUX.xml|3|1|2", "ROUTE_PO_CYCLO_P.xml|1|2|3"}
            Dim aCourse = sCourse.Split("|"c)
            Dim oCourse = Xml(aCourse(0))
            For iDossard As Integer = 1 To 3
                ' aCourse(iDossard) picks that bib's place, because index 0 holds the file name.
                oCourse.SelectSingleNode("//Coureur[@Dossard='" & iDossard & "']/@Classement").Value = aCourse(iDossard)
            Next
            oCourse.Save(IO.Path.Combine(Dossier, "DATA", aCourse(0)))
        Next
        LogicielEcoleVelo.Calcul_ClassInd("POUSSINS")

        Dim aLignes = Apercu(Sub() oMenu.ToolStripMenuItem_ClassInd_PO.PerformClick())
        ' Points 4, 3 and 5: rider 2, then 1, then 3
        Assert.Equal({"1;2", "2;1", "3;3"}, aLignes.Skip(1).Select(Function(l) String.Join(";", l.Split(";"c).Take(2))))
        Ferme(oMenu)
    End Sub

    <Fact>
    Public Sub LeClassementIndividuelDeSixCoursesTientSurPlusieursPages()
        Dim aCourses = {"JEUX", "QCM", "MECA", "CYCLO_P", "VITESSE_T", "ROUTE"}.Select(Function(s) "CheckBox_ROUTE_PO_" & s).ToArray()
        Dim oMenu = Importer(aCourses)
        ' All six POUSSINS races, each with unranked riders; only the page count is checked.
        LogicielEcoleVelo.Calcul_ClassInd("POUSSINS")

        Dim iPages As Integer
        Apercu(Sub() oMenu.ToolStripMenuItem_ClassInd_PO.PerformClick(), iPages)
        Assert.True(iPages > 1)
        Ferme(oMenu)
    End Sub

    <Fact>
    Public Sub LeClassementDesClubsEtSonDetail()
        Dim oMenu = Importer("CheckBox_ROUTE_PO_JEUX", "CheckBox_ROUTE_PU_JEUX", "CheckBox_ROUTE_PO_QCM")
        oMenu.ButtonClassClub.PerformClick()
        ' The club ranking menu item becomes enabled once the ranking has been computed.
        Assert.True(oMenu.ToolStripMenuItem_ClassClub.Enabled)

        Dim aClubs = Apercu(Sub() oMenu.ToolStripMenuItem_ClassClub.PerformClick())
        Assert.Contains(aClubs, Function(l) l.Contains("ES CHOLET"))
        Ferme(oMenu)
        Dim aDetail = Apercu(Sub() oMenu.ToolStripMenuItem_DetailClub.PerformClick())
        Assert.NotEmpty(aDetail)
        Ferme(oMenu)

        ' Nine clubs of two races fill one page, which is printed once
        Dim oClubs = Xml("LstClubs.xml")
        Dim oRacine = oClubs.SelectSingleNode("/CLUBS")
        While oRacine.ChildNodes.Count < 9
            Dim oClub = CType(oRacine.FirstChild.CloneNode(True), XmlElement)
            oClub.SetAttribute("Name", "CLUB " & oRacine.ChildNodes.Count)
            oRacine.AppendChild(oClub)
        End While
        oClubs.Save(IO.Path.Combine(Dossier, "DATA", "LstClubs.xml"))
        Dim iPages As Integer
        Apercu(Sub() oMenu.ToolStripMenuItem_DetailClub.PerformClick(), iPages)
        Assert.Equal(1, iPages)
        Ferme(oMenu)
    End Sub

End Class
