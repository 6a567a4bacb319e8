''' <summary>
''' Covers how riders enter and leave the program: the import of INDATA\LstCoureurs.xls for the
''' ticked categories, the Internet entry list that marks matching riders present in that workbook
''' before importing, and the add/remove window. Each test builds the workbook with CreerLstCoureurs
''' and drives the modal import form through a timer that clicks ButtonImporter. The assertions then
''' read the rider, club and race XML files and the Présence column written back. Ouvrir only
''' validates the races and leaves the import click to each test.
''' </summary>
Public Class ImportTests

    <Fact>
    Public Sub LImportExcelGardeLesCoureursPresentsDesCategoriesCochees()
        ' Only POUSSINS races are ticked, so no PUPILLES rider is imported; bib 4, with no
        ' Présence mark, is left out, while the lowercase "x" of bib 2 counts as present.
        Dim oMenu = Importer("CheckBox_ROUTE_PO_JEUX", "CheckBox_ROUTE_PO_CYCLO_P")

        Dim oCoureurs = Xml("LstCoureurs.xml")
        Assert.Equal({"1", "2", "3"}, oCoureurs.SelectNodes("/COUREURS/POUSSINS/Coureur/@Dossard").Cast(Of XmlNode).Select(Function(n) n.Value).OrderBy(Function(s) s))
        Assert.Equal(0, oCoureurs.SelectNodes("/COUREURS/PUPILLES/Coureur").Count)
        ' VC Nantes and ES Cholet are each listed once, however many of their riders are imported.
        Assert.Equal(2, Xml("LstClubs.xml").SelectNodes("/CLUBS/Club").Count)
        ' Every imported rider gets an entry in each ticked race file, with an empty result.
        Assert.Equal(3, Xml("ROUTE_PO_JEUX.xml").SelectNodes("/COUREURS/POUSSINS/Coureur[@TTemps='']").Count)
        Assert.Equal(3, Xml("ROUTE_PO_CYCLO_P.xml").SelectNodes("/COUREURS/POUSSINS/Coureur[@Classement='']").Count)
        Assert.False(oMenu.ButtonImpCoureurs.Enabled)
        Assert.True(oMenu.ButtonAddDelCoureurs.Enabled)
        Assert.True(oMenu.CheckBox_ROUTE_PO_JEUX.Enabled)
        Assert.True(oMenu.ToolStripMenuItem_Emargement_PO.Available)
        Assert.False(oMenu.ToolStripMenuItem_Emargement_PU.Available)
    End Sub

End Class

Public Class ImportInternetTests

    ''' <summary>
    ''' Header of the Internet entry list; the two empty columns keep Naissance at index 11.
    ''' </summary>
    Private Shared ReadOnly EnteteInternet As Object() = {"N", "Epreuve", "Prénom", "Nom", "Sexe", "Licence", "Catégorie", "Type", "Club", "", "", "Naissance"}

    Private Function Ouvrir(ParamArray aLignes As Object()()) As LogicielEcoleVelo.FormMenuGENE
        Return Ouvrir({"CHECKED-ROUTE/CheckBox_ROUTE_PO_JEUX", "True"}, aLignes)
    End Function

    Private Function Ouvrir(ByVal aCles As String(), ByVal aLignes As Object()()) As LogicielEcoleVelo.FormMenuGENE
        Preparer(aCles)
        CreerLstCoureurs()
        CreerXls(IO.Path.Combine(Dossier, "INDATA", "LstInternet.xls"), New Dictionary(Of String, Object()()) From {{"Feuil1", {EnteteInternet}.Concat(aLignes).ToArray()}})
        Dim oMenu = Demarrer()
        oMenu.ButtonValEpreuves.PerformClick()
        Return oMenu
    End Function

    <Fact>
    Public Sub LImportInternetMarqueLesEngagesPresentsPuisImporte()
        ' The entry has the name and licence of bib 4, who has no Présence mark in the workbook,
        ' so the import should mark him X and bring him in.
        Dim oMenu = Ouvrir(New Object() {1, "E", "Jean", "ABSENT", "H", "12345678904", "Poussin", "", "VC Nantes", "", "", "01/02/2010"})
        Quand("FormImportCoureurs", Sub(f) CType(f, LogicielEcoleVelo.FormImportCoureurs).ButtonImporter.PerformClick())
        oMenu.ButtonImpEngInternet.PerformClick()
        Attendre()

        Assert.Equal("X", Presence("POUSSINS", 4))
        ' The PO counts over all clubs add up to 4: riders 1, 2 and 3 plus bib 4, now present.
        Assert.Equal(4, Xml("LstClubs.xml").SelectNodes("/CLUBS/Club/@PO").Cast(Of XmlNode).Sum(Function(n) CInt(n.Value)))
        ' Bib 12, a PUPILLES rider missing from the entry list, stays unmarked.
        Assert.Equal("", Presence("PUPILLES", 12))
        Assert.NotNull(Xml("LstCoureurs.xml").SelectSingleNode("/COUREURS/POUSSINS/Coureur[@Dossard='4']"))
        ' After a completed import this button is disabled; the blocked import in the last test
        ' leaves it enabled.
        Assert.False(oMenu.ButtonImpEngInternet.Enabled)
    End Sub

    <Fact>
    Public Sub UnPresentSansDossardNArretePasLImport()
        Dim oMenu = Ouvrir({"CHECKED-ROUTE/CheckBox_ROUTE_PO_JEUX", "True", "CHECKED-ROUTE/CheckBox_ROUTE_PU_JEUX", "True"},
                           {New Object() {1, "E", "Jean", "ABSENT", "H", "12345678904", "Poussin", "", "VC Nantes", "", "", "01/02/2010"}})
        ' The first present POUSSINS rider has lost his bib
        Dim sFichier = IO.Path.Combine(Dossier, "INDATA", "LstCoureurs.xls")
        Dim oClasseur As NPOI.HSSF.UserModel.HSSFWorkbook
        Using oFlux As New IO.FileStream(sFichier, IO.FileMode.Open, IO.FileAccess.Read)
            oClasseur = New NPOI.HSSF.UserModel.HSSFWorkbook(oFlux)
        End Using
        ' Row 0 is the header, so row 1 is bib 1, whose bib cell becomes an empty text cell.
        oClasseur.GetSheet("POUSSINS").GetRow(1).GetCell(0).SetCellValue("")
        Using oFlux As New IO.FileStream(sFichier, IO.FileMode.Create)
            oClasseur.Write(oFlux)
        End Using
        Quand("FormImportCoureurs", Sub(f) CType(f, LogicielEcoleVelo.FormImportCoureurs).ButtonImporter.PerformClick())
        oMenu.ButtonImpEngInternet.PerformClick()
        Attendre()

        Dim oCoureurs = Xml("LstCoureurs.xml")
        ' Bib 1 is skipped without stopping the import: 2, 3 and the newly present 4 remain, and
        ' the PUPILLES rider 11 still comes in.
        Assert.Equal({"2", "3", "4"}, oCoureurs.SelectNodes("/COUREURS/POUSSINS/Coureur/@Dossard").Cast(Of XmlNode).Select(Function(n) n.Value))
        Assert.Equal({"11"}, oCoureurs.SelectNodes("/COUREURS/PUPILLES/Coureur/@Dossard").Cast(Of XmlNode).Select(Function(n) n.Value))
    End Sub

    <Fact>
    Public Sub LesEngagesVontDansLaCategorieDeLeurSexe()
        Dim oMenu = Ouvrir({"CHECKED-ROUTE/CheckBox_ROUTE_BE_G_JEUX", "True", "CHECKED-ROUTE/CheckBox_ROUTE_BE_F_JEUX", "True"},
                           {New Object() {1, "E", "Max", "BLANC", "H", "12345678923", "Benjamin", "", "VC Nantes", "", "", "01/02/2007"},
                            New Object() {2, "E", "Jade", "LEFEVRE", "D", "12345678932", "Benjamin", "", "ES Cholet", "", "", "01/02/2007"}})
        Quand("FormImportCoureurs", Sub(f)
                                        Dim oBouton = CType(f, LogicielEcoleVelo.FormImportCoureurs).ButtonImporter
                                        ' If the import button is disabled the form is closed
                                        ' instead, so a blocked import fails the assertions rather
                                        ' than leaving the modal form open.
                                        If oBouton.Enabled Then oBouton.PerformClick() Else f.Close()
                                    End Sub)
        oMenu.ButtonImpEngInternet.PerformClick()
        Attendre()

        Dim oCoureurs = Xml("LstCoureurs.xml")
        ' Each BENJAMINS sheet receives only its own rider: bib 23, entered as H, and bib 32,
        ' entered as D.
        Assert.Equal({"23"}, oCoureurs.SelectNodes("/COUREURS/BENJAMINS-G/Coureur/@Dossard").Cast(Of XmlNode).Select(Function(n) n.Value))
        Assert.Equal({"32"}, oCoureurs.SelectNodes("/COUREURS/BENJAMINS-F/Coureur/@Dossard").Cast(Of XmlNode).Select(Function(n) n.Value))
    End Sub

    <Fact>
    Public Sub UneLicenceInconnueBloqueLImport()
        ' Licence 99999999999 matches no rider of the workbook.
        Dim oMenu = Ouvrir(New Object() {1, "E", "Zoé", "INCONNUE", "D", "99999999999", "Poussin", "", "VC Nantes", "", "", "01/02/2011"})
        Dim oGrille As DataGridView = Nothing
        Dim bImporter As Boolean = True
        Quand("FormImportCoureurs", Sub(f)
                                        Dim oImport = CType(f, LogicielEcoleVelo.FormImportCoureurs)
                                        bImporter = oImport.ButtonImporter.Enabled
                                        ' The second argument True makes Find search nested
                                        ' controls as well as the form's direct children.
                                        oGrille = oImport.Controls.Find("DataGridViewPO", True).Cast(Of DataGridView)().First()
                                        f.Close()
                                    End Sub)
        oMenu.ButtonImpEngInternet.PerformClick()

        Assert.False(bImporter)
        ' The unmatched entry shows bib 0 and, in the seventh cell, the category code PO1-F;
        ' Import stays disabled and the Internet button enabled.
        Assert.Equal(0, CInt(oGrille.Rows(0).Cells("Dossard").Value))
        Assert.Equal("PO1-F", oGrille.Rows(0).Cells(6).Value)
        Assert.True(oMenu.ButtonImpEngInternet.Enabled)
    End Sub

End Class

Public Class AjoutSuppressionTests

    ''' <summary>Opens the add/remove window on POUSSINS.</summary>
    Private Function OuvrirPoussins(ByVal oMenu As LogicielEcoleVelo.FormMenuGENE) As LogicielEcoleVelo.FormAddDelCoureurs
        oMenu.ButtonAddDelCoureurs.PerformClick()
        Attendre()
        Dim oForm = Application.OpenForms.OfType(Of LogicielEcoleVelo.FormAddDelCoureurs)().First()
        ' Choosing the category fills the add and delete grids; Attendre lets that handler run
        ' before the rows are searched.
        oForm.ComboBoxCategories.SelectedItem = "POUSSINS"
        Attendre()
        Return oForm
    End Function

    <Fact>
    Public Sub AjouterPuisSupprimerUnCoureur()
        Dim oMenu = Importer("CheckBox_ROUTE_PO_JEUX")
        Dim oForm = OuvrirPoussins(oMenu)

        ' Repondre is armed before the click because its timer answers the confirmation box while
        ' the click's modal loop runs.
        Repondre("OK")
        ' Bib 4, absent at import, is offered in the add grid; clicking his row adds him to the
        ' rider list and to the race file with an empty total time, and marks him X in the
        ' workbook.
        Cliquer(oForm.DataGridViewADD, Ligne(oForm.DataGridViewADD, 4))
        Assert.NotNull(Xml("LstCoureurs.xml").SelectSingleNode("/COUREURS/POUSSINS/Coureur[@Dossard='4']"))
        Assert.NotNull(Xml("ROUTE_PO_JEUX.xml").SelectSingleNode("/COUREURS/POUSSINS/Coureur[@Dossard='4'][@TTemps='']"))
        Assert.Equal("X", Presence("POUSSINS", 4))
        ' "VC Nantes" in the sheet is the club imported as VC NANTES
        Assert.Equal(2, Xml("LstClubs.xml").SelectNodes("/CLUBS/Club").Count)
        Assert.Equal("3", Xml("LstClubs.xml").SelectSingleNode("/CLUBS/Club[@Name='VC NANTES']/@PO").Value)

        oForm.ComboBoxCategories.SelectedItem = "POUSSINS"
        Attendre()
        Repondre("OK")
        Cliquer(oForm.DataGridViewDEL, Ligne(oForm.DataGridViewDEL, 2))
        Assert.Null(Xml("LstCoureurs.xml").SelectSingleNode("/COUREURS/POUSSINS/Coureur[@Dossard='2']"))
        Assert.Null(Xml("ROUTE_PO_JEUX.xml").SelectSingleNode("/COUREURS/POUSSINS/Coureur[@Dossard='2']"))
        Assert.Equal("", Presence("POUSSINS", 2))
        ' Removing bib 2, ES CHOLET's only POUSSINS rider, drops the club because no ticked
        ' category keeps a rider of it.
        Assert.Null(Xml("LstClubs.xml").SelectSingleNode("/CLUBS/Club[@Name='ES CHOLET']"))
    End Sub

    <Fact>
    Public Sub UnClubQuiGardeUnPreLicencieResteDansLaListe()
        ' PRE-LICENCIES games are ticked too, so ES CHOLET keeps rider 41 and must stay listed,
        ' with a PL count of 1, after bib 2 is removed.
        Dim oMenu = Importer("CheckBox_ROUTE_PO_JEUX", "CheckBox_ROUTE_PL_JEUX")
        Dim oForm = OuvrirPoussins(oMenu)
        Repondre("OK")
        Cliquer(oForm.DataGridViewDEL, Ligne(oForm.DataGridViewDEL, 2))
        Assert.Equal("1", Xml("LstClubs.xml").SelectSingleNode("/CLUBS/Club[@Name='ES CHOLET']/@PL").Value)
    End Sub

End Class
