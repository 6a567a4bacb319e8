' Drives the main menu form of an event. At load it reads from an INI file which buttons are
' enabled, then restores the ROUTE and PISTE race grids, whose check boxes mirror keys under
' CHECKED-ROUTE and CHECKED-PISTE. Before the event is validated, ticking a grid box only records
' the choice and its series twin. After validation, clicking a ticked box opens the matching race
' sheet form. PanelGrilles_CheckBox reloads box states, sets their Enabled rules and rebuilds the
' category flags in dictionaryCategories1, which Activation_Menu_Printer reads to show or hide
' print menu entries, while bLockLogiciel forces the buttons and grid boxes handled here off.
Imports System
Imports System.IO
Imports System.Xml

Partial Public Class FormMenuGENE
    Inherits System.Windows.Forms.Form

    ' ************************************************************
    ' * NAME : FormMenuGENE()
    ' * BUT : Gérer le menu principal du Logiciel
    ' ************************************************************

    Private Sub ButtonAddDelCoureurs_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim lSizeOut As Long
        ' GetPrivateProfileString copies the value into this 255-space buffer and returns how many
        ' characters it wrote. A missing key falls back to the empty default and returns 0, which
        ' is handled below as a fatal setup error.
        Dim sValueChar As String = Space(255)
        lSizeOut = 0

        'Feature not active
        lSizeOut = GetPrivateProfileString("ENABLED", "ButtonAddDelCoureurs", _
                                           "", _
                                           sValueChar, 255, _
                                           sGlobalFullNameINI)
        If lSizeOut <> 0 Then
            ' Only the first lSizeOut characters are real data and the rest is padding. For a
            ' stored "True", lSizeOut is 4 and the text becomes "True".
            sValueChar = Strings.Left(sValueChar, CInt(lSizeOut))
            If bLockLogiciel = True Then
                ' Assigning the Boolean False to the String stores the text "False", so the CBool
                ' below disables the button whatever the INI says while the software is locked.
                sValueChar = False
            End If
            ' CBool accepts "True" or "False" in any case; any other stored text raises a
            ' conversion exception here.
            ButtonAddDelCoureurs.Enabled = CBool(sValueChar)
        Else
            ' End stops the whole application at once, so a missing ENABLED key keeps the menu
            ' from opening at all.
            MessageBox.Show("ERROR 00070 : <Init> ButtonAddDelCoureurs", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End If

        'Initialize
        sValueChar = Space(255)
        ' The INITIALIZE key holds an image file name relative to the image directory; it must be
        ' present and the file must exist, or the program stops.
        lSizeOut = GetPrivateProfileString("INITIALIZE", "ButtonAddDelCoureurs", _
                                           "", _
                                           sValueChar, 255, _
                                           sGlobalFullNameINI)
        If lSizeOut <> 0 Then
            sValueChar = Strings.Left(sValueChar, CInt(lSizeOut))
        Else
            MessageBox.Show("ERROR 00071 : <Init> ButtonAddDelCoureurs", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End If
        ' Checked before FromFile, so a missing picture gives a numbered error message instead of
        ' an exception.
        If Not File.Exists(sGlobalDirectoryPathImage & "\" & sValueChar) Then
            MessageBox.Show("ERROR 00072 : <Load> (" & sGlobalDirectoryPathImage & "\" & sValueChar & ")", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End If
        ' The path is built with backslashes and then converted to the platform separator, so the
        ' same INI value works where the separator is a forward slash.
        ButtonAddDelCoureurs.BackgroundImage = System.Drawing.Image.FromFile((sGlobalDirectoryPathImage & "\" & sValueChar).Replace("\"c, IO.Path.DirectorySeparatorChar))
        ButtonAddDelCoureurs.BackgroundImageLayout = ImageLayout.Center

    End Sub

    ''' <summary>
    ''' Same ENABLED pattern as the handler above, without an image. Error number 00140 is shared by
    ''' several of these handlers, so only the button name in the message tells them apart.
    ''' </summary>
    Private Sub ButtonArbitrage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim lSizeOut As Long
        Dim sValueChar As String = Space(255)
        lSizeOut = 0

        'Feature not active
        lSizeOut = GetPrivateProfileString("ENABLED", "ButtonArbitrage", _
                                           "", _
                                           sValueChar, 255, _
                                           sGlobalFullNameINI)
        If lSizeOut <> 0 Then
            sValueChar = Strings.Left(sValueChar, CInt(lSizeOut))
            If bLockLogiciel = True Then
                sValueChar = False
            End If
            ButtonArbitrage.Enabled = CBool(sValueChar)
        Else
            MessageBox.Show("ERROR 00140 : <Init> ButtonArbitrage", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End If

    End Sub

    Private Sub ButtonClassClub_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim lSizeOut As Long
        Dim sValueChar As String = Space(255)
        lSizeOut = 0

        'Feature not active
        lSizeOut = GetPrivateProfileString("ENABLED", "ButtonClassClub", _
                                           "", _
                                           sValueChar, 255, _
                                           sGlobalFullNameINI)
        If lSizeOut <> 0 Then
            sValueChar = Strings.Left(sValueChar, CInt(lSizeOut))
            If bLockLogiciel = True Then
                sValueChar = False
            End If
            ButtonClassClub.Enabled = CBool(sValueChar)
        Else
            MessageBox.Show("ERROR 00140 : <Init> ButtonClassClub", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End If

    End Sub

    ''' <summary>
    ''' Besides the button, the matching print menu item follows the same INI flag and the same
    ''' lock.
    ''' </summary>
    Private Sub ButtonEtatResultat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Dim lSizeOut As Long
        Dim sValueChar As String = Space(255)
        lSizeOut = 0

        'Feature not active
        lSizeOut = GetPrivateProfileString("ENABLED", "ButtonEtatResultat", _
                                           "", _
                                           sValueChar, 255, _
                                           sGlobalFullNameINI)
        If lSizeOut <> 0 Then
            sValueChar = Strings.Left(sValueChar, CInt(lSizeOut))
            If bLockLogiciel = True Then
                sValueChar = False
            End If
            ButtonEtatResultat.Enabled = CBool(sValueChar)
            ToolStripMenuItem_EtatResultat.Enabled = CBool(sValueChar)
        Else
            MessageBox.Show("ERROR 00140 : <Init> ButtonEtatResultat", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End If

    End Sub

    Private Sub ButtonFicheSecurite_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim lSizeOut As Long
        Dim sValueChar As String = Space(255)
        lSizeOut = 0

        'Feature not active
        lSizeOut = GetPrivateProfileString("ENABLED", "ButtonFicheSecurite", _
                                           "", _
                                           sValueChar, 255, _
                                           sGlobalFullNameINI)
        If lSizeOut <> 0 Then
            sValueChar = Strings.Left(sValueChar, CInt(lSizeOut))
            If bLockLogiciel = True Then
                sValueChar = False
            End If
            ButtonFicheSecurite.Enabled = CBool(sValueChar)
            ' As for ButtonEtatResultat, the button and its menu item share one flag.
            ToolStripMenuItem_FicheSecurite.Enabled = CBool(sValueChar)
        Else
            MessageBox.Show("ERROR 00140 : <Init> ButtonFicheSecurite", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End If


    End Sub


    Private Sub ButtonEXCELPDF_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim lSizeOut As Long
        Dim sValueChar As String = Space(255)
        lSizeOut = 0

        'Feature not active
        lSizeOut = GetPrivateProfileString("ENABLED", "ButtonEXCELPDF", _
                                           "", _
                                           sValueChar, 255, _
                                           sGlobalFullNameINI)
        If lSizeOut <> 0 Then
            sValueChar = Strings.Left(sValueChar, CInt(lSizeOut))
            If bLockLogiciel = True Then
                sValueChar = False
            End If
            ButtonEXCELPDF.Enabled = CBool(sValueChar)
        Else
            MessageBox.Show("ERROR 00140 : <Init> ButtonEXCELPDF", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End If

    End Sub


    Private Sub ButtonLockLogiciel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Only the caption changes: with the lock set the button offers to unlock, otherwise to
        ' close the event.
        If bLockLogiciel = True Then
            ButtonLockLogiciel.Text = "Deverrouillage Logiciel"
        Else
            ButtonLockLogiciel.Text = "Cloture de l'Epreuve"
        End If

    End Sub

    Private Sub FormMenuGENE_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        'Display setting of module : Menu
        ' Mono raises Shown again at every Visible = True: the body runs once, as on .NET
        RemoveHandler Me.Shown, AddressOf FormMenuGENE_Shown

        ' The form stays hidden while both grids are rebuilt. Activation_Menu_Printer runs last
        ' because it reads the tick states that the two grid calls restore.
        Me.Visible = False

        Call PanelGrilles_CheckBox("ROUTE")
        Call PanelGrilles_CheckBox("PISTE")
        Call Activation_Menu_Printer()

        Me.Visible = True
        Cursor.Current = Cursors.Default

    End Sub

    ' ************************************************************
    ' * INFO EPREUVES
    ' *  - DATE
    ' *  - Nom
    ' *  - Lieu
    ' ************************************************************

    Private Sub TextBoxDateEpreuve_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxDateEpreuve.TextChanged
        ' Every keystroke rewrites the INI key, so the file always holds the current text.
        WritePrivateProfileString("INITIALIZE", "DateEpreuve", (TextBoxDateEpreuve.Text), sGlobalDirectoryPathINI & "\Logiciel-EcoleVelo.ini")
    End Sub

    Private Sub TextBoxNameEpreuve_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxNameEpreuve.TextChanged
        WritePrivateProfileString("INITIALIZE", "NameEpreuve", (TextBoxNameEpreuve.Text), sGlobalDirectoryPathINI & "\Logiciel-EcoleVelo.ini")
    End Sub

    Private Sub TextBoxLieuEpreuve_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxLieuEpreuve.TextChanged
        WritePrivateProfileString("INITIALIZE", "LieuEpreuve", (TextBoxLieuEpreuve.Text), sGlobalDirectoryPathINI & "\Logiciel-EcoleVelo.ini")
    End Sub

    ' ************************************************************
    ' * RadioButton Route / Piste
    ' ************************************************************

    Private Sub OnCheckedChangedRadioButton(ByVal sender As Object, ByVal e As System.EventArgs)

        ' There is no Handles clause, so the handler is attached at run time. A sender name
        ' containing "Route" drives the ROUTE grid and any other name drives PISTE. If it is wired
        ' to both radio buttons, one switch runs it twice, once for each grid.
        Dim rb As RadioButton = CType(sender, RadioButton)

        If rb.Name.Contains("Route") = True Then
            WritePrivateProfileString("CHECKED-ROUTE", "RadioButtonRoute", rb.Checked.ToString, sGlobalDirectoryPathINI & "\Logiciel-EcoleVelo.ini")
            ' Every box of the grid is unticked and stored as False, so changing the grid type
            ' discards earlier race choices.
            For Each current As CheckBox In PanelGrilles.Controls.OfType(Of CheckBox)()

                If current.Name.Contains("CheckBox_ROUTE_") = True Then
                    'Don't checked
                    current.Checked = False
                    WritePrivateProfileString("CHECKED-ROUTE", current.Name, "False", sGlobalDirectoryPathINI & "\Logiciel-EcoleVelo.ini")
                    'Protection Deverouillage Logiciel
                    If bLockLogiciel = True Then
                        ' The lock wins over the radio state; otherwise the grid is usable only
                        ' while its radio button is checked.
                        current.Enabled = False
                    Else
                        current.Enabled = rb.Checked  'Etatradiobutton
                    End If
                End If
            Next
            ' Reloads the grid from the INI values just written and reapplies the Enabled rules
            ' and category flags, which replace the Enabled values set in the loop.
            Call PanelGrilles_CheckBox("ROUTE")
        Else
            WritePrivateProfileString("CHECKED-PISTE", "RadioButtonPiste", rb.Checked.ToString, sGlobalDirectoryPathINI & "\Logiciel-EcoleVelo.ini")
            For Each current As CheckBox In PanelGrilles.Controls.OfType(Of CheckBox)()

                If current.Name.Contains("CheckBox_PISTE_") = True Then
                    'Don't checked
                    current.Checked = False
                    WritePrivateProfileString("CHECKED-PISTE", current.Name, "False", sGlobalDirectoryPathINI & "\Logiciel-EcoleVelo.ini")
                    'Protection Deverouillage Logiciel
                    If bLockLogiciel = True Then
                        current.Enabled = False
                    Else
                        current.Enabled = rb.Checked  'Etatradiobutton
                    End If
                End If
            Next
            Call PanelGrilles_CheckBox("PISTE")
        End If

    End Sub

    ' ************************************************************
    ' * New Page Course
    ' ************************************************************

    Public Sub onCheckedChangedCheckBox(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim iRetour As Long
        Dim cb As CheckBox = CType(sender, CheckBox)
        Dim strCategories As String

        ' While the validate button is enabled the event is still being set up, so a box only
        ' records a selection. Once validation has disabled the button, a box acts as a launcher
        ' for its race sheet.
        If ButtonValEpreuves.Enabled = True Then
            If cb.Name.Contains("CheckBox_ROUTE_") Then
                strCategories = "ROUTE"
            Else
                strCategories = "PISTE"
            End If

            WritePrivateProfileString("CHECKED-" & strCategories, cb.Name, cb.Checked.ToString, sGlobalDirectoryPathINI & "\Logiciel-EcoleVelo.ini")

            Dim sValueChar1 As String = Space(255)
            ' The series twin of a box is named by inserting "_S" after the grid name, e.g.
            ' CheckBox_ROUTE_BE_CYCLO_P gives CheckBox_ROUTE_S_BE_CYCLO_P. Its key is read with an
            ' empty default, so a return of 0 means the race has no twin and nothing more happens.
            iRetour = GetPrivateProfileString("CHECKED-" & strCategories, cb.Name.Replace("CheckBox_" & strCategories, "CheckBox_" & strCategories & "_S"), "", sValueChar1, 255, sGlobalDirectoryPathINI & "\Logiciel-EcoleVelo.ini")
            If iRetour <> 0 Then

                WritePrivateProfileString("CHECKED-" & strCategories, cb.Name.Replace("CheckBox_" & strCategories, "CheckBox_" & strCategories & "_S"), cb.Checked.ToString, sGlobalDirectoryPathINI & "\Logiciel-EcoleVelo.ini")

                Dim MyControl1() As Control = PanelGrilles.Controls.Find(cb.Name.Replace("CheckBox_" & strCategories, "CheckBox_" & strCategories & "_S"), True)

                ' Find searches child controls recursively; taking index 0 relies on the control
                ' existing whenever its INI key does.
                Dim checkbox1 As CheckBox = CType(MyControl1(0), CheckBox)
                ' Setting the twin raises this handler again for the twin. Its own twin name
                ' (CheckBox_ROUTE_S_S_...) is then looked up, and the chain stops when that key
                ' returns 0.
                checkbox1.Checked = cb.Checked
            End If
        Else

            ' Equipe OUI ?
            If RadioButtonEquipeOUI.Checked = True Then
                ' In team mode, any race click after validation re-enables the club ranking button
                ' and turns off the club print entries. Activation_Menu_Printer enables those
                ' entries only when ButtonClassClub is stored as False, so the ranking must be run
                ' again first. Excel/PDF export is switched off and stored the same way.
                ButtonClassClub.Enabled = True

                'Désactivation bouton classement
                ToolStripMenuItem_ClassClub.Enabled = False

                'Desactivation séparation Club
                ToolStripMenuItem_DetailClub.Enabled = False
                WritePrivateProfileString("ENABLED", "ButtonClassClub", True.ToString, sGlobalDirectoryPathINI & "\Logiciel-EcoleVelo.ini")

                'Desactivation module Excel/PDF
                ButtonEXCELPDF.Enabled = False
                WritePrivateProfileString("ENABLED", "ButtonEXCELPDF", False.ToString, sGlobalDirectoryPathINI & "\Logiciel-EcoleVelo.ini")
            End If

            ' Only an unticked box opens a sheet. After validation only ticked boxes are enabled,
            ' so a click unticks the box, this branch opens the sheet, and the box is ticked again
            ' at the end. That re-tick raises the handler once more with Checked True, which
            ' repeats only the team block above.
            If cb.Checked = False Then

                'Serie associée pour ouvrir es bonne feuille récap
                Dim strSerieFDR As String = ""
                Dim iDigitFDR As Integer = 0
                If cb.Name.Contains("_S_") Then
                    iDigitFDR = 3
                Else
                    iDigitFDR = 2
                End If

                ' The series file key is the value of the first category, in enumeration order,
                ' whose code appears between underscores in the box name. It stays empty if none
                ' matches.
                For Each pair As KeyValuePair(Of String, String) In dictionaryCategories3
                    If cb.Name.Contains("_" & pair.Key & "_") And strSerieFDR = "" Then
                        strSerieFDR = pair.Value
                    End If
                Next

                'ouverture du choix des Series 
                'Module Serie (ABCD)
                If cb.Name.Contains("CheckBox_") And cb.Name.Contains("_S_") Then

                    'SHOW FORM - MODULE : SERIE / CLASS
                    Dim course = New FormCourseSerie(strSerieFDR, cb.Name.Replace("CheckBox_", ""))
                    ' Branch order matters. Series boxes (_S_) are caught first, and _CYCLO_T is
                    ' tested before _CYCLO_P. _VITESSE_P is tested before the broader _VITESSE
                    ' test, and the ROUTE/POINTS/SCRATCH/ELIMINATION group comes last. Each form
                    ' receives the box name without its CheckBox_ prefix.
                    course.Show()


                    'Module JEUX (JEUX)
                ElseIf cb.Name.Contains("_JEUX") Then

                    'SHOW FORM - MODULE : JEU
                    Dim course = New FormCourseChrono(strSerieFDR, cb.Name.Replace("CheckBox_", ""), "Jeux")
                    course.Show()

                    'Module QCM
                ElseIf cb.Name.Contains("_QCM") Then

                    'SHOW FORM - MODULE : QCM
                    Dim course = New FormCoursePoint(strSerieFDR, cb.Name.Replace("CheckBox_", ""), "QCM")
                    course.Show()

                    'Module MECANIQUE
                ElseIf cb.Name.Contains("_MECA") Then

                    'SHOW FORM - MODULE : MECANIQUE
                    Dim course = New FormCourseChrono(strSerieFDR, cb.Name.Replace("CheckBox_", ""), "Mecanique")
                    course.Show()

                    'Module CYCLO TIME TRIAL
                ElseIf cb.Name.Contains("_CYCLO_T") Then

                    'SHOW FORM - MODULE : CONTRE LA MONTRE
                    Dim course = New FormCourseChrono(strSerieFDR, cb.Name.Replace("CheckBox_", ""), "Cyclo-Cross")
                    course.Show()

                    'Module CYCLO AUX PLACES
                ElseIf cb.Name.Contains("_CYCLO_P") Then

                    'SHOW FORM - MODULE : AUX PLACES
                    Dim course = New FormCoursePlace(strSerieFDR, cb.Name.Replace("CheckBox_", ""), "Cyclo-Cross", "", 0)
                    ' These place-ranked forms get an empty series and 0; only the ROUTE/POINTS
                    ' group below computes both values.
                    course.Show()

                    'Module VITESSE AUX PLACES
                ElseIf cb.Name.Contains("_VITESSE_P") Then

                    'SHOW FORM - MODULE : AUX PLACES
                    Dim course = New FormCoursePlace(strSerieFDR, cb.Name.Replace("CheckBox_", ""), "Vitesse", "", 0)
                    course.Show()


                    'Module VITESSE TIME TRIAL
                ElseIf (cb.Name.Contains("_VITESSE_T") Or cb.Name.Contains("_VITESSE")) Then

                    'SHOW FORM - MODULE : CONTRE LA MONTRE
                    Dim course = New FormCourseChrono(strSerieFDR, cb.Name.Replace("CheckBox_", ""), "Vitesse")
                    ' Reached by any _VITESSE name not caught by _VITESSE_P, so both _VITESSE_T
                    ' and a bare _VITESSE open the timed form.
                    course.Show()


                    ' 'ZONE COURSE - ZONE TIRAGE
                ElseIf cb.Name.Contains("_ROUTE") Or cb.Name.Contains("_POINTS") Or cb.Name.Contains("_SCRATCH") Or cb.Name.Contains("_ELIMINATION") Then

                    Dim doc = New XmlDocument()
                    ' The riders come from the race's own XML file in the data directory, named
                    ' after the box: CheckBox_X reads X.xml.
                    doc.Load(sGlobalDirectoryPathDATA & "\" & cb.Name.Replace("CheckBox_", "") & ".xml")

                    Dim nReinscrit As Integer = 0
                    Dim nReinscritSerieA As Integer = 0
                    Dim nReinscritSerieB As Integer = 0
                    Dim nReinscritSerieC As Integer = 0
                    Dim nReinscritSerieD As Integer = 0
                    Dim nReinscritSerieE As Integer = 0

                    ' Only Coureur nodes under the element named by strSerieFDR are counted. Each
                    ' Serie letter A to E bumps its counter and reveals the matching choice on the
                    ' shared FormSelectSerie instance.
                    For Each node As XmlNode In doc.SelectNodes("//COUREURS/" & strSerieFDR & "/Coureur")

                        'Evalutation serie
                        nReinscrit = nReinscrit + 1
                        If node.Attributes("Serie").Value = "A" Then
                            nReinscritSerieA = nReinscritSerieA + 1
                            My.Forms.FormSelectSerie.RadioButtonSerieA.Visible = True
                        ElseIf node.Attributes("Serie").Value = "B" Then
                            nReinscritSerieB = nReinscritSerieB + 1
                            My.Forms.FormSelectSerie.RadioButtonSerieB.Visible = True
                        ElseIf node.Attributes("Serie").Value = "C" Then
                            nReinscritSerieC = nReinscritSerieC + 1
                            My.Forms.FormSelectSerie.RadioButtonSerieC.Visible = True
                        ElseIf node.Attributes("Serie").Value = "D" Then
                            nReinscritSerieD = nReinscritSerieD + 1
                            My.Forms.FormSelectSerie.RadioButtonSerieD.Visible = True
                        ElseIf node.Attributes("Serie").Value = "E" Then
                            nReinscritSerieE = nReinscritSerieE + 1
                            My.Forms.FormSelectSerie.RadioButtonSerieE.Visible = True
                        End If
                    Next

                    Dim strSerie As String = ""
                    Dim iDigit As Integer = 0
                    ' iDigit is the highest series present, from E=5 down to A=1, or 0 when no
                    ' rider has a known letter. For example, riders only in A and C give 3.
                    If nReinscritSerieE <> 0 Then
                        iDigit = 5
                    ElseIf nReinscritSerieD <> 0 Then
                        iDigit = 4
                    ElseIf nReinscritSerieC <> 0 Then
                        iDigit = 3
                    ElseIf nReinscritSerieB <> 0 Then
                        iDigit = 2
                    ElseIf nReinscritSerieA <> 0 Then
                        iDigit = 1
                    End If

                    'Si plusieurs Séries
                    If nReinscrit <> nReinscritSerieA Then
                        My.Forms.FormSelectSerie.ShowDialog()
                        ' The chosen text is mapped back to a single letter; any other text leaves
                        ' strSerie empty.
                        Dim sSerieChoice As String = My.Forms.FormSelectSerie.MyTextValue
                        If sSerieChoice = "Serie A" Then
                            strSerie = "A"
                        ElseIf sSerieChoice = "Serie B" Then
                            strSerie = "B"
                        ElseIf sSerieChoice = "Serie C" Then
                            strSerie = "C"
                        ElseIf sSerieChoice = "Serie D" Then
                            strSerie = "D"
                        ElseIf sSerieChoice = "Serie E" Then
                            strSerie = "E"
                        End If
                    Else
                        strSerie = "A"
                    End If

                    'SHOW FORM - MODULE : ROUTE / POINTS / SCRATCH / ELIMINATION  
                    Dim strModuleName As String = ""
                    ' Tested in the same order as the branch condition, so a name holding several
                    ' keywords takes the first one matched.
                    If cb.Name.Contains("_ROUTE") Then
                        strModuleName = "Route"
                    ElseIf cb.Name.Contains("_POINTS") Then
                        strModuleName = "Course aux Points"
                    ElseIf cb.Name.Contains("_SCRATCH") Then
                        strModuleName = "Scratch"
                    ElseIf cb.Name.Contains("_ELIMINATION") Then
                        strModuleName = "Elimination"
                    End If

                    ' Unlike the other place-ranked modules, this one receives the chosen series
                    ' letter and the highest series index.
                    Dim course = New FormCoursePlace(strSerieFDR, cb.Name.Replace("CheckBox_", ""), _
                                                     strModuleName, strSerie, iDigit)

                    course.Show()

                End If

                ' Pas de jaune en sur Plusieurs page
                cb.Checked = True

            End If

        End If

    End Sub

    Private Sub ButtonValEpreuves_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonValEpreuves.Click

        ' The validate button is disabled before the grids are refreshed so that
        ' PanelGrilles_CheckBox takes its post-validation branch. With the import buttons just
        ' enabled, that branch leaves every grid box disabled until both imports are done.
        ButtonValEpreuves.Enabled = False
        ButtonImpEngInternet.Enabled = True
        ButtonImpCoureurs.Enabled = True

        RadioButtonRoute.Enabled = False
        RadioButtonPiste.Enabled = False
        RadioButtonEquipeOUI.Enabled = False
        RadioButtonEquipeNON.Enabled = False

        ' Bloquage des modules Route + Piste
        Call PanelGrilles_CheckBox("ROUTE")
        Call PanelGrilles_CheckBox("PISTE")

        'Sauvegarde des Boutons et Radio enabled 
        WritePrivateProfileString("ENABLED", "ButtonValEpreuves", False.ToString, sGlobalDirectoryPathINI & "\Logiciel-EcoleVelo.ini")
        WritePrivateProfileString("ENABLED", "ButtonImpEngInternet", True.ToString, sGlobalDirectoryPathINI & "\Logiciel-EcoleVelo.ini")
        WritePrivateProfileString("ENABLED", "ButtonImpCoureurs", True.ToString, sGlobalDirectoryPathINI & "\Logiciel-EcoleVelo.ini")
        ' The team choice is saved once its radio buttons are frozen; Activation_Menu_Printer
        ' requires "True" here to offer club ranking prints.
        WritePrivateProfileString("ENABLED", "RadioButtonEquipe", RadioButtonEquipeOUI.Checked.ToString, sGlobalDirectoryPathINI & "\Logiciel-EcoleVelo.ini")

    End Sub

    ' ************************************************************
    ' * Grilles ROUTE / PISTE : etat des CheckBox
    ' ************************************************************

    Private Sub PanelGrilles_CheckBox(ByVal sType As String)

        Dim lSizeOut As Long
        Dim sValueChar As String

        For Each current As CheckBox In PanelGrilles.Controls.OfType(Of CheckBox)()
            ' The prefix includes the trailing underscore, so a ROUTE call never touches PISTE
            ' boxes and the reverse.
            If current.Name.StartsWith("CheckBox_" & sType & "_") Then

                ' Les changements faits ici n'ouvrent pas de feuille de course
                RemoveHandler current.CheckedChanged, AddressOf onCheckedChangedCheckBox

                sValueChar = Space(255)
                ' A missing key defaults to "False", so lSizeOut is 5 and the box starts unticked;
                ' a stored "True" gives 4 characters and ticks it.
                lSizeOut = GetPrivateProfileString("CHECKED-" & sType, current.Name, "False", sValueChar, 255, sGlobalFullNameINI)
                current.Checked = CBool(Strings.Left(sValueChar, CInt(lSizeOut)))

                If bLockLogiciel = True Then
                    ' The lock overrides both the setup and the post-validation rules below.
                    current.Enabled = False
                ElseIf ButtonValEpreuves.Enabled = True Then
                    ' Avant validation : suit le RadioButton de la grille
                    If sType = "ROUTE" Then
                        current.Enabled = RadioButtonRoute.Checked
                    Else
                        current.Enabled = RadioButtonPiste.Checked
                    End If
                Else
                    ' Apres validation : seules les courses cochees, une fois les coureurs importes
                    current.Enabled = current.Checked And Not ButtonImpCoureurs.Enabled And Not ButtonImpEngInternet.Enabled
                End If

                ' Removing the handler first also means there is exactly one subscription after
                ' this AddHandler, however often this method runs.
                AddHandler current.CheckedChanged, AddressOf onCheckedChangedCheckBox
            End If
        Next

        ' Categories utilisees (-1) : une course hors serie cochee en ROUTE ou en PISTE
        For Each pair As KeyValuePair(Of String, String) In dictionaryCategories3
            ' Flags are keyed by the values of dictionaryCategories3. They are reset to 0 and then
            ' recomputed from the boxes of both grids, not only sType, so either call leaves them
            ' right for ROUTE and PISTE.
            dictionaryCategories1(pair.Value) = 0
        Next
        For Each current As CheckBox In PanelGrilles.Controls.OfType(Of CheckBox)()
            ' Series twins are skipped, so a category is marked -1 only through a ticked main race
            ' box, e.g. CheckBox_ROUTE_BE_F_CYCLO_P marks the entry for BE_F.
            If current.Checked And current.Name.Contains("_S_") = False Then
                Dim sCategorie As String = Categorie_CheckBox(current.Name.Replace("CheckBox_", ""))
                If sCategorie <> "" Then dictionaryCategories1(dictionaryCategories3(sCategorie)) = -1
            End If
        Next

    End Sub

    ''' <summary>
    ''' Code de la categorie d'une course : "ROUTE_BE_F_CYCLO_P" donne "BE_F", "PISTE_PO_VITESSE"
    ''' donne "PO", "" hors categorie.
    ''' </summary>
    Private Function Categorie_CheckBox(ByVal sNomCourse As String) As String
        ' Trace: ROUTE_BE_F_CYCLO_P splits into 5 parts, part 2 is F and there are more than 3
        ' parts, so the code is BE_F. For PISTE_PO_VITESSE, part 2 is VITESSE, so the code stays
        ' PO. A trailing .xml on the last part does not change the result, which lets file names
        ' be passed in.
        Dim aPart() As String = sNomCourse.Split("_"c)
        Dim sCategorie As String = aPart(1)
        ' The Length test needs at least one part after the G or F, so ROUTE_BE_F, with 3 parts,
        ' keeps BE.
        If aPart.Length > 3 AndAlso (aPart(2) = "G" Or aPart(2) = "F") Then sCategorie = sCategorie & "_" & aPart(2)
        ' A code absent from dictionaryCategories3 becomes "", which the callers treat as out of
        ' category.
        If dictionaryCategories3.ContainsKey(sCategorie) = False Then sCategorie = ""
        Return sCategorie
    End Function

    ' ************************************************************
    ' * Menu IMPRESSION
    ' ************************************************************

    Private Sub Activation_Menu_Printer()

        ' Etat des boutons lu dans le fichier INI, car sous verrouillage tous les boutons sont desactives
        Dim LireEnabled = Function(sKey As String) As String
                              ' Returns the stored text, or "" when the key is missing and
                              ' lSizeOut is 0.
                              Dim sValueChar As String = Space(255)
                              Dim lSizeOut As Long = GetPrivateProfileString("ENABLED", sKey, "", sValueChar, 255, sGlobalFullNameINI)
                              Return Strings.Left(sValueChar, CInt(lSizeOut))
                          End Function

        ' Coureurs importes : validation et imports faits ; classement club calcule en mode equipe
        Dim bImport As Boolean = LireEnabled("ButtonValEpreuves") = "False" And LireEnabled("ButtonImpCoureurs") = "False" And LireEnabled("ButtonImpEngInternet") = "False"
        Dim bClassClub As Boolean = LireEnabled("ButtonClassClub") = "False" And LireEnabled("RadioButtonEquipe") = "True"

        ' Fichiers de course, et nombre de categories Club par course (comme Import_Coureurs)
        dictionaryNomFicCourse.Clear()
        dictionaryNbCatCourse.Clear()
        For Each current As CheckBox In PanelGrilles.Controls.OfType(Of CheckBox)()
            If current.Checked And current.Name.Contains("_S_") = False Then
                Dim sNomCourse As String = current.Name.Replace("CheckBox_", "")
                Dim sCategorie As String = Categorie_CheckBox(sNomCourse)
                If sCategorie <> "" Then
                    ' The race type is everything after the category code. Trace: for
                    ' ROUTE_BE_F_CYCLO_P and category BE_F, "_BE_F_" is found at index 5, and
                    ' adding 4 + 2 gives 11, so the type is CYCLO_P and the race keyword is CYCLO.
                    Dim sTypeCourse As String = sNomCourse.Substring(sNomCourse.IndexOf("_" & sCategorie & "_") + sCategorie.Length + 2)
                    Dim sCourse As String = sTypeCourse.Split("_"c)(0)
                    dictionaryNomFicCourse.Add(sNomCourse & ".xml", sTypeCourse)
                    ' PL, BE_F and MI_F are not counted. If CYCLO races are ticked under BE, MI
                    ' and BE_F, the count for CYCLO is 2.
                    If sCategorie <> "PL" And sCategorie <> "BE_F" And sCategorie <> "MI_F" Then
                        If dictionaryNbCatCourse.ContainsKey(sCourse) Then
                            dictionaryNbCatCourse(sCourse) += 1
                        Else
                            dictionaryNbCatCourse.Add(sCourse, 1)
                        End If
                    End If
                End If
            End If
        Next

        ToolStripMenuPrinter.Enabled = bImport
        ' Le secours Excel travaille sur les fichiers de course : epreuve non cloturee
        ToolStripMenuSecours.Enabled = bImport And Not bLockLogiciel
        ToolStripMenuItem_Emargement.Enabled = bImport
        ToolStripMenuItem_Course.Enabled = bImport
        ToolStripMenuItem_ClassInd.Enabled = bImport
        ' Club print entries need both the finished imports and a completed club ranking in team
        ' mode.
        ToolStripMenuItem_ClassClub.Enabled = bImport And bClassClub
        ToolStripMenuItem_DetailClub.Enabled = bImport And bClassClub

        For Each pair As KeyValuePair(Of String, String) In dictionaryCategories3
            ' Only categories flagged -1 by PanelGrilles_CheckBox show their sign-in, individual
            ' ranking and race submenus.
            Dim bCategorie As Boolean = (dictionaryCategories1(pair.Value) = -1)
            Dim oEmargement As ToolStripMenuItem = ToolStripMenuItem_Emargement.DropDownItems("ToolStripMenuItem_Emargement_" & pair.Key)
            Dim oClassInd As ToolStripMenuItem = ToolStripMenuItem_ClassInd.DropDownItems("ToolStripMenuItem_ClassInd_" & pair.Key)
            Dim oCourse As ToolStripMenuItem = ToolStripMenuItem_Course.DropDownItems("ToolStripMenuItem_Course_" & pair.Key)
            oEmargement.Visible = bCategorie
            oClassInd.Visible = bCategorie
            oCourse.Visible = bCategorie
            ' Removing before adding keeps exactly one Click handler per item, however many times
            ' this method is called.
            RemoveHandler oEmargement.Click, AddressOf onClickMenuPrinterEmargement
            AddHandler oEmargement.Click, AddressOf onClickMenuPrinterEmargement
            RemoveHandler oClassInd.Click, AddressOf onClickMenuPrinterClassInd
            AddHandler oClassInd.Click, AddressOf onClickMenuPrinterClassInd

            ' Courses de la categorie : visibles et actives si cochees
            For Each oItem As ToolStripMenuItem In oCourse.DropDownItems.OfType(Of ToolStripMenuItem)()
                ' Item names end with the race keyword, e.g. ToolStripMenuItem_Course_BE_CYCLO
                ' gives CYCLO, which is compared with the first part of each stored race type.
                Dim sCourse As String = oItem.Name.Replace("ToolStripMenuItem_Course_" & pair.Key & "_", "")
                Dim bCourse As Boolean = False
                For Each kvpNomFic As KeyValuePair(Of String, String) In dictionaryNomFicCourse
                    ' An item is shown and enabled only if a ticked race file of the same category
                    ' has that keyword. ROUTE_BE_CYCLO_P.xml has category BE and type CYCLO_P, so
                    ' it turns on the BE CYCLO item.
                    If Categorie_CheckBox(kvpNomFic.Key) = pair.Key And kvpNomFic.Value.Split("_"c)(0) = sCourse Then bCourse = True
                Next
                oItem.Visible = bCourse
                oItem.Enabled = bCourse
                RemoveHandler oItem.Click, AddressOf onClickMenuPrinterCourse
                AddHandler oItem.Click, AddressOf onClickMenuPrinterCourse
            Next
        Next

    End Sub

End Class
