Public Class ClubTests

    ''' <summary>Team mode, games for POUSSINS and PUPILLES with the places the sheets saved.</summary>
    Private Function Preparer() As LogicielEcoleVelo.FormMenuGENE
        Dim oMenu = Importer("CheckBox_ROUTE_PO_JEUX", "CheckBox_ROUTE_PU_JEUX")
        For Each sCourse In {"ROUTE_PO_JEUX.xml|POUSSINS|1=2|2=1|3=3", "ROUTE_PU_JEUX.xml|PUPILLES|11=1"}
            Dim aCourse = sCourse.Split("|"c)
            Dim oCourse = Xml(aCourse(0))
            For Each sPlace In aCourse.Skip(2)
                oCourse.SelectSingleNode("//Coureur[@Dossard='" & sPlace.Split("="c)(0) & "']/@Classement").Value = sPlace.Split("="c)(1)
            Next
            oCourse.Save(IO.Path.Combine(Dossier, "DATA", aCourse(0)))
            LogicielEcoleVelo.Calcul_ClassInd(aCourse(1))
        Next
        Return oMenu
    End Function

    Private Function Club(ByVal sNom As String, ByVal sAttribut As String) As String
        Return Xml("LstClubs.xml").SelectSingleNode("/CLUBS/Club[@Name='" & sNom & "']/@" & sAttribut).Value
    End Function

    <Fact>
    Public Sub LaPenaliteArbitreSAjouteAuxPointsDuClub()
        Dim oMenu = Preparer()
        oMenu.ButtonClassClub.PerformClick()
        Dim iSansPenalite As Integer = CInt(Club("ES CHOLET", "Point"))

        oMenu.ButtonArbitrage.PerformClick()
        Attendre()
        Dim oPenalite = Application.OpenForms.OfType(Of LogicielEcoleVelo.FormPenaliteClub)().Single()
        oPenalite.DataGridViewClub.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = "ES CHOLET").Cells(2).Value = "5"
        oPenalite.Close()
        Assert.Equal("5", Club("ES CHOLET", "PointArbitre"))
        Assert.True(oMenu.bArbitrage)
        Assert.False(oMenu.ButtonEXCELPDF.Enabled)

        oMenu.ButtonClassClub.PerformClick()
        Assert.Equal(iSansPenalite + 5, CInt(Club("ES CHOLET", "Point")))
        Assert.True(oMenu.ButtonEXCELPDF.Enabled)
    End Sub

End Class

Public Class ClotureTests

    <Fact>
    Public Sub UneEpreuveClotureeDemarreVerrouilleeMaisImprimable()
        Dim oMenu = Importer("CheckBox_ROUTE_PO_JEUX")
        ' Cloture de l'Epreuve saves the lock, then ends the program
        LogicielEcoleVelo.FormMenuGENE.WritePrivateProfileString("ENABLED", "ButtonLockLogiciel", "True", Ini)
        oMenu = Demarrer()
        Assert.Equal("Deverrouillage Logiciel", oMenu.ButtonLockLogiciel.Text)
        Assert.False(oMenu.ButtonAddDelCoureurs.Enabled)
        Assert.False(oMenu.CheckBox_ROUTE_PO_JEUX.Enabled)
        Assert.False(oMenu.TextBoxNameEpreuve.Enabled)
        Assert.True(oMenu.CheckBox_ROUTE_PO_JEUX.Checked)
        Assert.True(oMenu.ToolStripMenuPrinter.Enabled)
        Assert.True(oMenu.ToolStripMenuItem_Course_PO_JEUX.Enabled)
    End Sub

End Class
