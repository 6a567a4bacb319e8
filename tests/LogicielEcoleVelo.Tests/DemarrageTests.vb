''' <summary>
''' Starts the main window from a fresh program folder whose INI sets width, one ticked race and the
''' event name, and checks that each setting reaches its control and that validation, not rider
''' import, is enabled.
''' </summary>
Public Class DemarrageTests

    <Fact>
    Public Sub LeProgrammeDemarreAvecLesReglagesDuFichierIni()
        Dim oMenu = Demarrer("INITIALIZE/ScreenWidth", "1100", "CHECKED-ROUTE/CheckBox_ROUTE_PO_JEUX", "True", "INITIALIZE/NameEpreuve", "Trophee")

        Assert.True(oMenu.Visible)
        Assert.Equal(1100, oMenu.Width)
        Assert.True(oMenu.CheckBox_ROUTE_PO_JEUX.Checked)
        Assert.False(oMenu.CheckBox_ROUTE_PU_JEUX.Checked)
        Assert.Equal("Trophee", oMenu.TextBoxNameEpreuve.Text)
        Assert.NotNull(oMenu.PanelGrilles.BackgroundImage)
        Assert.True(oMenu.ButtonValEpreuves.Enabled)
        Assert.False(oMenu.ButtonImpCoureurs.Enabled)
    End Sub

End Class
