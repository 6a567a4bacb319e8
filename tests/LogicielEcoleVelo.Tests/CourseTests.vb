''' <summary>
''' These tests fill the result-entry forms of each kind of race through their text boxes and
''' buttons. They then read the race XML files to check times, places and points. Each test imports
''' one or two races and opens the race form from the menu's checkbox. It gives AChaqueFois or
''' Quand, keyed by form name, the steps for each entry form that appears; the steps press Suivant
''' for the next rider, or Exit after the last. Only after those steps are set does Cliquer click
''' the first grid row, and the race form is closed at the end.
''' </summary>
Public Class CourseChronoTests

    <Fact>
    Public Sub LesTempsDesJeuxAvecPenalitesDonnentLesPlaces()
        Dim oMenu = Importer("CheckBox_ROUTE_PO_JEUX")
        Dim oCourse = OuvrirCourse(Of LogicielEcoleVelo.FormCourseChrono)(oMenu.CheckBox_ROUTE_PO_JEUX)
        ' 1 : 01:50,300 + 5s + 2 x 10s = 02:15,300 ; 2 : 02:00,000 ; 3 : 02:15,300, tied with 1
        Dim Saisir = Function(sMM As String, sSS As String, sCCC As String, s5 As String, s10 As String) _
            New Action(Of Form)(Sub(f)
                                    Dim oJeux = CType(f, LogicielEcoleVelo.FormJeux)
                                    oJeux.RichTextBoxMM.Text = sMM : oJeux.RichTextBoxSS.Text = sSS : oJeux.RichTextBoxCCC.Text = sCCC
                                    oJeux.RichTextBox5S.Text = s5 : oJeux.RichTextBox10S.Text = s10
                                    oJeux.ButtonSuivant.PerformClick()
                                End Sub)
        ' The handlers serve riders 1, 2 and 3 in turn. The third sets no penalty boxes and
        ' presses Exit, so its time is entered as a plain 02:15,300.
        AChaqueFois("FormJeux", Saisir("01", "50", "300", "1", "2"), Saisir("02", "00", "000", "0", "0"),
                    Sub(f)
                        Dim oJeux = CType(f, LogicielEcoleVelo.FormJeux)
                        oJeux.RichTextBoxMM.Text = "02" : oJeux.RichTextBoxSS.Text = "15" : oJeux.RichTextBoxCCC.Text = "300"
                        oJeux.ButtonExit.PerformClick()
                    End Sub)
        Cliquer(oCourse.DataGridViewCourse, 0)
        oCourse.Close()

        Dim oResultats = Xml("ROUTE_PO_JEUX.xml")
        Dim Attribut = Function(iDossard As Integer, sNom As String) oResultats.SelectSingleNode("/COUREURS/POUSSINS/Coureur[@Dossard='" & iDossard & "']/@" & sNom).Value
        Assert.Equal("02:15,300", Attribut(1, "TTemps"))
        ' Rider 2's 02:00,000 is fastest and takes place 1. Riders 1 and 3 tie at 02:15,300, so
        ' both take place 2, with no place 3.
        Assert.Equal("2", Attribut(1, "Classement"))
        Assert.Equal("1", Attribut(2, "Classement"))
        Assert.Equal("2", Attribut(3, "Classement"))
        ' The place is also expected in LstCoureurs.xml, not only in the race file.
        Assert.Equal("1", Xml("LstCoureurs.xml").SelectSingleNode("/COUREURS/POUSSINS/Coureur[@Dossard='2']/@Classement").Value)
    End Sub

End Class

Public Class CoursePointTests

    <Fact>
    Public Sub LesErreursDuQcmClassentParPointsCroissants()
        Dim oMenu = Importer("CheckBox_ROUTE_PO_QCM")
        Dim oCourse = OuvrirCourse(Of LogicielEcoleVelo.FormCoursePoint)(oMenu.CheckBox_ROUTE_PO_QCM)
        Dim Saisir = Function(sErreurs As String, bDernier As Boolean) _
            New Action(Of Form)(Sub(f)
                                    Dim oQcm = CType(f, LogicielEcoleVelo.FormQCM)
                                    oQcm.RichTextBox.Text = sErreurs
                                    If bDernier Then oQcm.ButtonExit.PerformClick() Else oQcm.ButtonSuivant.PerformClick()
                                End Sub)
        ' 9 errors give 10 points, 2 give 3, 0 give 1
        AChaqueFois("FormQCM", Saisir("9", False), Saisir("2", False), Saisir("0", True))
        Cliquer(oCourse.DataGridViewCourse, 0)
        oCourse.Close()

        Dim oResultats = Xml("ROUTE_PO_QCM.xml")
        Dim Place = Function(iDossard As Integer) oResultats.SelectSingleNode("/COUREURS/POUSSINS/Coureur[@Dossard='" & iDossard & "']/@Classement").Value
        ' In these three cases, points are errors plus one: 9 gives 10.
        Assert.Equal("10", oResultats.SelectSingleNode("/COUREURS/POUSSINS/Coureur[@Dossard='1']/@Point").Value)
        ' The ranking goes by ascending points: rider 3 (1 point) is first, rider 2 (3) second,
        ' and rider 1 (10) third.
        Assert.Equal({"3", "2", "1"}, {Place(1), Place(2), Place(3)})
    End Sub

End Class

Public Class CoursePlaceTests

    <Fact>
    Public Sub LesSeriesPuisLArriveeDonnentPlacesEtPoints()
        Dim oMenu = Importer("CheckBox_ROUTE_PO_ROUTE", "CheckBox_ROUTE_S_PO_ROUTE")
        ' Series sheet: riders 1 and 3 in B, 2 stays in A
        Dim oSeries = OuvrirCourse(Of LogicielEcoleVelo.FormCourseSerie)(oMenu.CheckBox_ROUTE_S_PO_ROUTE)
        For Each oLigne As DataGridViewRow In oSeries.DataGridViewCourse.Rows
            ' Column 0 holds the bib, so every rider except bib 2 is moved to series B.
            If CStr(oLigne.Cells(0).Value) <> "2" Then oLigne.Cells("Serie").Value = "B"
        Next
        oSeries.Close()
        ' Closing the series form is expected to write each rider's Serie into the race file.
        Assert.Equal("B", Xml("ROUTE_PO_ROUTE.xml").SelectSingleNode("//Coureur[@Dossard='3']/@Serie").Value)

        ' Finishing order of series B: 3, then 1
        Quand("FormSelectSerie", Sub(f)
                                     CType(f, LogicielEcoleVelo.FormSelectSerie).RadioButtonSerieB.Checked = True
                                 End Sub)
        Dim oArrivee = OuvrirCourse(Of LogicielEcoleVelo.FormCoursePlace)(oMenu.CheckBox_ROUTE_PO_ROUTE)
        ' The bibs are typed in finishing order: row 0 is first across the line.
        oArrivee.DataGridViewCourse.Rows(0).Cells("Dossard").Value = 3
        oArrivee.DataGridViewCourse.Rows(1).Cells("Dossard").Value = 1
        oArrivee.Close()

        Dim oRoute = Xml("ROUTE_PO_ROUTE.xml")
        Dim Attribut = Function(iDossard As Integer, sNom As String) oRoute.SelectSingleNode("//Coureur[@Dossard='" & iDossard & "']/@" & sNom).Value
        ' Two series: place p of series B gives 2p - 1 points
        Assert.Equal({"1", "1"}, {Attribut(3, "Classement"), Attribut(3, "Point")})
        ' Rider 1 is second in series B, so 2 × 2 − 1 gives 3 points.
        Assert.Equal({"2", "3"}, {Attribut(1, "Classement"), Attribut(1, "Point")})
        ' Rider 2 raced in series A, which got no arrival order, so its place stays empty.
        Assert.Equal("", Attribut(2, "Classement"))
    End Sub

End Class

Public Class CourseMecaVitesseTests

    ''' <summary>
    ''' This reads the Classement of a POUSSINS rider from the given race file.
    ''' </summary>
    Private Function Place(ByVal sFichier As String, ByVal iDossard As Integer) As String
        Return Xml(sFichier).SelectSingleNode("/COUREURS/POUSSINS/Coureur[@Dossard='" & iDossard & "']/@Classement").Value
    End Function

    <Fact>
    Public Sub LesPenalitesDeMecaniqueSAjoutentAuTemps()
        Dim oMenu = Importer("CheckBox_ROUTE_PO_MECA")
        Dim oCourse = OuvrirCourse(Of LogicielEcoleVelo.FormCourseChrono)(oMenu.CheckBox_ROUTE_PO_MECA)
        ' 1 : 01:00 + 15 s = 01:15 ; 2 : 01:10 with no penalty
        AChaqueFois("FormMECA", Sub(f)
                                    Dim oMeca = CType(f, LogicielEcoleVelo.FormMECA)
                                    oMeca.RichTextBoxMM.Text = "01" : oMeca.RichTextBoxSS.Text = "00" : oMeca.CheckBox15sBMP.Checked = True
                                    oMeca.ButtonSuivant.PerformClick()
                                End Sub,
                                Sub(f)
                                    Dim oMeca = CType(f, LogicielEcoleVelo.FormMECA)
                                    oMeca.RichTextBoxMM.Text = "01" : oMeca.RichTextBoxSS.Text = "10"
                                    oMeca.ButtonExit.PerformClick()
                                End Sub)
        Cliquer(oCourse.DataGridViewCourse, 0)
        oCourse.Close()

        Assert.Equal("01:15,000", Xml("ROUTE_PO_MECA.xml").SelectSingleNode("//Coureur[@Dossard='1']/@TTemps").Value)
        ' Rider 2's 01:10 beats rider 1's 01:15. Rider 3 was never entered because Exit came after
        ' rider 2, so its place is empty.
        Assert.Equal({"2", "1", ""}, {Place("ROUTE_PO_MECA.xml", 1), Place("ROUTE_PO_MECA.xml", 2), Place("ROUTE_PO_MECA.xml", 3)})
    End Sub

    <Fact>
    Public Sub LaVitesseClasseSurLeTempsBrut()
        Dim oMenu = Importer("CheckBox_ROUTE_PO_VITESSE_T")
        Dim oCourse = OuvrirCourse(Of LogicielEcoleVelo.FormCourseChrono)(oMenu.CheckBox_ROUTE_PO_VITESSE_T)
        Dim Saisir = Function(sSS As String, sCCC As String, bDernier As Boolean) _
            New Action(Of Form)(Sub(f)
                                    Dim oVitesse = CType(f, LogicielEcoleVelo.FormVitesse)
                                    oVitesse.RichTextBoxSS.Text = sSS : oVitesse.RichTextBoxCCC.Text = sCCC
                                    If bDernier Then oVitesse.ButtonExit.PerformClick() Else oVitesse.ButtonSuivant.PerformClick()
                                End Sub)
        ' Less than a second apart, and every rider timed
        AChaqueFois("FormVitesse", Saisir("12", "500", False), Saisir("11", "900", False), Saisir("12", "100", True))
        Cliquer(oCourse.DataGridViewCourse, 0)
        oCourse.Close()

        Assert.Equal({"3", "1", "2"}, {Place("ROUTE_PO_VITESSE_T.xml", 1), Place("ROUTE_PO_VITESSE_T.xml", 2), Place("ROUTE_PO_VITESSE_T.xml", 3)})
    End Sub

End Class
