''' <summary>
''' Checks how the main window keeps its settings in the INI file. Event fields are saved as they
''' are typed and read back on restart. Race checkboxes are tied to their series and to the road or
''' track family. Validation locks the choices, and the regional trophy mode fixes the family.
''' Lookup tables and menus follow the ticked races.
''' </summary>
Public Class MenuTests

    <Fact>
    Public Sub LaDateLeNomEtLeLieuSaisisSontGardes()
        ' Passing a key makes Demarrer build a fresh folder, with LieuEpreuve starting empty.
        Dim oMenu = Demarrer("INITIALIZE/LieuEpreuve", "")
        oMenu.TextBoxDateEpreuve.Text = "12/04/2026"
        ' Typed one letter after the other: each keystroke rewrites the whole value
        For Each c As Char In "Trophée des écoles"
            oMenu.TextBoxNameEpreuve.Text &= c
        Next
        oMenu.TextBoxLieuEpreuve.Text = "Orléans été"
        Assert.Equal("Orléans été", oMenu.TextBoxLieuEpreuve.Text)
        Assert.Equal("12/04/2026", LireIni("INITIALIZE", "DateEpreuve"))
        Dim sIni = IO.File.ReadAllText(Ini)
        ' The line end after the name shows that nothing stray follows the last keystroke, and the
        ' accents must survive the INI round trip.
        Assert.Contains("NameEpreuve=Trophée des écoles" & vbLf, sIni)
        Assert.Contains("LieuEpreuve=Orléans été", sIni)

        ' With no keys and the INI present, Demarrer keeps the folder, so the values come from
        ' what was saved.
        oMenu = Demarrer()
        Assert.Equal("Trophée des écoles", oMenu.TextBoxNameEpreuve.Text)
        Assert.Equal("Orléans été", oMenu.TextBoxLieuEpreuve.Text)
    End Sub

    <Fact>
    Public Sub CocherUneRouteCocheSaSerieEtChangerDeFamilleEfface()
        ' A track race is ticked, yet the road checkboxes are enabled and the track one is
        ' disabled, so the road family is active at start.
        Dim oMenu = Demarrer("CHECKED-PISTE/CheckBox_PISTE_PO_VITESSE", "True")
        Assert.True(oMenu.CheckBox_ROUTE_PO_ROUTE.Enabled)
        Assert.False(oMenu.CheckBox_PISTE_PO_VITESSE.Enabled)

        oMenu.CheckBox_ROUTE_PO_ROUTE.Checked = True
        ' Ticking the PO road race also ticks its series checkbox and writes that to the INI.
        Assert.True(oMenu.CheckBox_ROUTE_S_PO_ROUTE.Checked)
        Assert.Equal("True", LireIni("CHECKED-ROUTE", "CheckBox_ROUTE_S_PO_ROUTE"))

        ' Switching to track unticks and disables the road races, saves False, and enables the
        ' track checkbox without restoring its saved tick.
        oMenu.RadioButtonPiste.Checked = True
        Assert.False(oMenu.CheckBox_ROUTE_PO_ROUTE.Checked)
        Assert.False(oMenu.CheckBox_ROUTE_PO_ROUTE.Enabled)
        Assert.Equal("False", LireIni("CHECKED-ROUTE", "CheckBox_ROUTE_PO_ROUTE"))
        Assert.True(oMenu.CheckBox_PISTE_PO_VITESSE.Enabled)
        Assert.False(oMenu.CheckBox_PISTE_PO_VITESSE.Checked)
    End Sub

    <Fact>
    Public Sub LaValidationFigeLeChoixEtOuvreLesImports()
        Dim oMenu = Demarrer("CHECKED-ROUTE/CheckBox_ROUTE_BE_G_CYCLO_T", "True")
        oMenu.ButtonValEpreuves.PerformClick()

        Assert.False(oMenu.RadioButtonRoute.Enabled)
        Assert.True(oMenu.ButtonImpCoureurs.Enabled)
        Assert.False(oMenu.CheckBox_ROUTE_BE_G_CYCLO_T.Enabled)
        ' BENJAMINS-G, which has a ticked race, is stored as -1, while the combined BENJAMINS is
        ' 0.
        Assert.Equal(-1, oMenu.dictionaryCategories1("BENJAMINS-G"))
        Assert.Equal(0, oMenu.dictionaryCategories1("BENJAMINS"))
        Assert.Equal("False", LireIni("ENABLED", "ButtonValEpreuves"))
        Assert.False(oMenu.ToolStripMenuSecours.Enabled)

        ' On restart the saved ENABLED keys keep validation off and the Internet import on.
        oMenu = Demarrer()
        Assert.False(oMenu.ButtonValEpreuves.Enabled)
        Assert.True(oMenu.ButtonImpEngInternet.Enabled)
    End Sub

    <Fact>
    Public Sub LeTropheeRegionalPrendSaGrilleEtFigeLaFamille()
        ' TropheeRegional=OUI disables both family choices but leaves validation available.
        Dim oMenu = Demarrer("INITIALIZE/TropheeRegional", "OUI")
        Assert.False(oMenu.RadioButtonRoute.Enabled)
        Assert.False(oMenu.RadioButtonPiste.Enabled)
        Assert.True(oMenu.ButtonValEpreuves.Enabled)
        Assert.True(oMenu.bTropheeRegional)
    End Sub

    <Fact>
    Public Sub LesDictionnairesEtLeMenuSuiventLesCoursesCochees()
        Dim oMenu = Importer("CheckBox_ROUTE_BE_F_CYCLO_P", "CheckBox_ROUTE_BE_G_CYCLO_T", "CheckBox_ROUTE_PO_CYCLO_P", "CheckBox_PISTE_PO_VITESSE", "CheckBox_ROUTE_S_PO_ROUTE")

        ' Keys are race file names; values are the race part after the category.
        Assert.Equal("CYCLO_P", oMenu.dictionaryNomFicCourse("ROUTE_BE_F_CYCLO_P.xml"))
        Assert.Equal("VITESSE", oMenu.dictionaryNomFicCourse("PISTE_PO_VITESSE.xml"))
        Assert.Equal(4, oMenu.dictionaryNomFicCourse.Count)
        Assert.Equal(2, oMenu.dictionaryNbCatCourse("CYCLO"))
        Assert.Equal(1, oMenu.dictionaryNbCatCourse("VITESSE"))
        Assert.Equal(-1, oMenu.dictionaryCategories1("BENJAMINS-F"))
        Assert.Equal(0, oMenu.dictionaryCategories1("PUPILLES"))

        Assert.True(oMenu.ToolStripMenuSecours.Enabled)
        Assert.True(oMenu.ToolStripMenuItem_Course_BE_F.Available)
        Assert.True(oMenu.ToolStripMenuItem_Course_BE_F_CYCLO.Enabled)
        Assert.False(oMenu.ToolStripMenuItem_Course_BE_F_JEUX.Available)
        Assert.False(oMenu.ToolStripMenuItem_Course_PU.Available)
        Assert.True(oMenu.CheckBox_ROUTE_S_PO_ROUTE.Enabled)
        Assert.False(oMenu.CheckBox_ROUTE_PU_JEUX.Enabled)

        ' Once, and only once, each: one click opens one printout
        Dim iOuvertures As Integer = 0
        Quand("PrintPreviewDialog", Sub(f)
                                        ' Counted while the preview is open, so a second
                                        ' PrintEmargement opened by the same click would give 2.
                                        iOuvertures = Application.OpenForms.OfType(Of LogicielEcoleVelo.PrintEmargement)().Count()
                                        f.Close()
                                    End Sub)
        oMenu.ToolStripMenuItem_Emargement_PO.PerformClick()
        Attendre()
        Assert.Equal(1, iOuvertures)
    End Sub

End Class
