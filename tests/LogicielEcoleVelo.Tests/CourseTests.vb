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
        Assert.Equal("2", Attribut(1, "Classement"))
        Assert.Equal("1", Attribut(2, "Classement"))
        Assert.Equal("2", Attribut(3, "Classement"))
        Assert.Equal("1", Xml("LstCoureurs.xml").SelectSingleNode("/COUREURS/POUSSINS/Coureur[@Dossard='2']/@Classement").Value)
    End Sub

End Class
