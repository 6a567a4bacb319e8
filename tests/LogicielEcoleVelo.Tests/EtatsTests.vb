''' <summary>
''' Checks two printouts built from imported riders: the results report grouped by category, and the
''' safety sheet counting present riders per club. Preparer imports POUSSINS and PUPILLES races,
''' then edits the saved rider list so the report has a known order. Each test opens its form from
''' the menu and reads that form's grid. The menu is disabled while the report is open and enabled
''' again once it closes.
''' </summary>
Public Class EtatsTests

    ''' <summary>Riders imported in POUSSINS and PUPILLES, POUSSINS ranked 2, 1, then 3 unranked.</summary>
    Private Function Preparer() As LogicielEcoleVelo.FormMenuGENE
        Dim oMenu = Importer("CheckBox_ROUTE_PO_JEUX", "CheckBox_ROUTE_PU_JEUX", "INITIALIZE/NameEpreuve=Trophee", "INITIALIZE/LieuEpreuve=Nantes")
        Dim oCoureurs = Xml("LstCoureurs.xml")
        ' The report reads the saved XML, so swapping these ranks is what puts DURAND (bib 2)
        ' before MARTIN (bib 1) in the expected rows.
        oCoureurs.SelectSingleNode("//Coureur[@Dossard='1']/@Classement").Value = "2"
        oCoureurs.SelectSingleNode("//Coureur[@Dossard='2']/@Classement").Value = "1"
        oCoureurs.Save(IO.Path.Combine(Dossier, "DATA", "LstCoureurs.xml"))
        Return oMenu
    End Function

    <Fact>
    Public Sub LEtatDeResultatsClasseLesCoureursParCategorie()
        Dim oMenu = Preparer()
        oMenu.ButtonEtatResultat.PerformClick()
        Attendre()
        Dim oEtat = Application.OpenForms.OfType(Of LogicielEcoleVelo.FormEtatResultats)().Single()
        Dim aLignes = oEtat.DataGridViewReport.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("Dossard").Value) & "/" & CStr(r.Cells("Coureur").Value)).ToArray()

        Assert.Contains("Trophee", oEtat.LabelEtat.Text)
        Assert.Contains("Nantes", oEtat.LabelEtat.Text)
        ' Category rows carry an empty bib, giving "/POUSSINS"; riders follow in rank order, with
        ' the unranked bib 3 after them.
        Assert.Equal({"/POUSSINS", "2/DURAND Paul", "1/MARTIN Léa", "3/PETIT Hugo", "/PUPILLES", "11/BERNARD Tom"}, aLignes)
        Assert.False(oMenu.Enabled)

        Dim iPages As Integer = 0
        Apercu(Sub() oEtat.ButtonPrinter.PerformClick(), iPages)
        Assert.Equal(1, iPages)
        oEtat.Close()
        Assert.True(oMenu.Enabled)
    End Sub

    <Fact>
    Public Sub LaFicheDeSecuriteCompteLesCoureursParClubEtCategorie()
        Dim oMenu = Preparer()
        Dim oFiche As LogicielEcoleVelo.FormFicheSecurite = Nothing
        Dim aLignes As String() = Nothing
        ' The grid is read inside the preview handler because the safety sheet is no longer among
        ' the open forms once its preview closes.
        Quand("PrintPreviewDialog", Sub(f)
                                        oFiche = Application.OpenForms.OfType(Of LogicielEcoleVelo.FormFicheSecurite)().Single()
                                        aLignes = oFiche.DataGridViewReport.Rows.Cast(Of DataGridViewRow)().Select(Function(r) String.Join(";", r.Cells.Cast(Of DataGridViewCell)().Select(Function(c) CStr(c.Value)))).ToArray()
                                        f.Close()
                                    End Sub)
        oMenu.ToolStripMenuItem_FicheSecurite.PerformClick()
        Attendre()

        ' Columns are club, POUSSINS, PUPILLES and total: VC NANTES has riders 1 and 3, ES CHOLET
        ' has 2 and 11, and TOTAL adds them up to 4.
        Assert.Equal({"VC NANTES;2;0;2", "ES CHOLET;1;1;2", "TOTAL;3;1;4"}, aLignes)
        Assert.Contains("Nombre total de coureurs : 4", oFiche.LabelEtat.Text)
        Assert.Empty(Application.OpenForms.OfType(Of LogicielEcoleVelo.FormFicheSecurite)())
        Assert.True(oMenu.Enabled)
    End Sub

End Class
