''' <summary>
''' These tests drive the main menu form through its buttons to check the club ranking and how a
''' closed-off event starts. Preparer imports the given races and writes the wanted places into each
''' race's XML file. It then calls Calcul_ClassInd for each race's category, so ButtonClassClub
''' ranks the clubs from those places. The penalty test reads a club's points before and after a
''' referee penalty is typed into FormPenaliteClub. ClotureTests writes the lock key into the ini
''' file, starts the program again, and checks which controls are off.
''' </summary>
Public Class ClubTests

    ''' <summary>Team mode, these races ("file|category|bib=place|...") with the places the sheets saved.</summary>
    Private Function Preparer(ParamArray aCourses As String()) As LogicielEcoleVelo.FormMenuGENE
        ' The checkbox name comes from the file name before its first dot:
        ' "ROUTE_PO_JEUX.xml|POUSSINS|..." gives "CheckBox_ROUTE_PO_JEUX".
        Dim oMenu = Importer(aCourses.Select(Function(s) "CheckBox_" & s.Split("."c)(0)).ToArray())
        For Each sCourse In aCourses
            Dim aCourse = sCourse.Split("|"c)
            Dim oCourse = Xml(aCourse(0))
            ' Skip(2) passes over the file and the category. Each "bib=place" pair, such as "3=3",
            ' sets the Classement of Dossard 3 to "3".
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
        Dim oMenu = Preparer("ROUTE_PO_JEUX.xml|POUSSINS|1=2|2=1|3=3", "ROUTE_PU_JEUX.xml|PUPILLES|11=1")
        oMenu.ButtonClassClub.PerformClick()
        Dim iSansPenalite As Integer = CInt(Club("ES CHOLET", "Point"))

        oMenu.ButtonArbitrage.PerformClick()
        Attendre()
        ' Single() fails if FormPenaliteClub is not open, or is open more than once, after the
        ' wait.
        Dim oPenalite = Application.OpenForms.OfType(Of LogicielEcoleVelo.FormPenaliteClub)().Single()
        oPenalite.DataGridViewClub.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = "ES CHOLET").Cells(2).Value = "5"
        ' The assertion just below expects closing the form to have stored the grid's column 2 in
        ' LstClubs.xml as PointArbitre.
        oPenalite.Close()
        Assert.Equal("5", Club("ES CHOLET", "PointArbitre"))
        Assert.True(oMenu.bArbitrage)
        Assert.False(oMenu.ButtonEXCELPDF.Enabled)

        oMenu.ButtonClassClub.PerformClick()
        Assert.Equal(iSansPenalite + 5, CInt(Club("ES CHOLET", "Point")))
        ' ButtonEXCELPDF stays off after the penalty until the club ranking is run again.
        Assert.True(oMenu.ButtonEXCELPDF.Enabled)
    End Sub

    <Fact>
    Public Sub ChaqueGroupeDEpreuvesCompteDansLesPointsDuClub()
        ' Two categories a race: JEUX + QCM make one group of 4, MECA + CYCLO the next
        Dim aCourses As New List(Of String)
        For Each sCourse In {"JEUX", "QCM", "MECA", "CYCLO_P"}
            aCourses.Add("ROUTE_PO_" & sCourse & ".xml|POUSSINS|1=1|2=2|3=3")
            aCourses.Add("ROUTE_PU_" & sCourse & ".xml|PUPILLES|11=1")
        Next
        Dim oMenu = Preparer(aCourses.ToArray())
        oMenu.ButtonClassClub.PerformClick()

        For Each oClub As XmlNode In Xml("LstClubs.xml").SelectNodes("/CLUBS/Club")
            Assert.Equal(4, oClub.SelectNodes("Course").Count)
            ' A club's Point must equal the sum of the PtsRetenu of its four Course nodes.
            Assert.Equal(oClub.SelectNodes("Course/@PtsRetenu").Cast(Of XmlNode).Sum(Function(n) CInt(n.Value)), CInt(oClub.Attributes("Point").Value))
        Next
    End Sub

End Class

Public Class ClotureTests

    <Fact>
    Public Sub UneEpreuveClotureeDemarreVerrouilleeMaisImprimable()
        Dim oMenu = Importer("CheckBox_ROUTE_PO_JEUX")
        ' Cloture de l'Epreuve saves the lock, then ends the program
        LogicielEcoleVelo.FormMenuGENE.WritePrivateProfileString("ENABLED", "ButtonLockLogiciel", "True", Ini)
        ' The restart has to come after the ini write, because the locked state is expected to
        ' take effect at startup: entry controls are off, but the checked race and its print menus
        ' stay on.
        oMenu = Demarrer()
        Assert.Equal("Deverrouillage Logiciel", oMenu.ButtonLockLogiciel.Text)
        Assert.False(oMenu.ButtonAddDelCoureurs.Enabled)
        Assert.False(oMenu.CheckBox_ROUTE_PO_JEUX.Enabled)
        Assert.False(oMenu.TextBoxNameEpreuve.Enabled)
        Assert.True(oMenu.CheckBox_ROUTE_PO_JEUX.Checked)
        Assert.True(oMenu.ToolStripMenuPrinter.Enabled)
        Assert.True(oMenu.ToolStripMenuItem_Course_PO_JEUX.Enabled)
        Assert.False(oMenu.ToolStripMenuSecours.Enabled)
    End Sub

End Class
