Partial Public Class FormMenuGENE
    Inherits System.Windows.Forms.Form

    '******************************************************************************* DEBUT MODULE BOUTONS PRINCIPAUX DU MENU GENERAL *******************************************************************************
    Private Sub ButtonImpEngInternet_Click(sender As Object, e As EventArgs) Handles ButtonImpEngInternet.Click

        ' Verification de la présence du fichier LstCoureurs.xls
        If Not System.IO.File.Exists(sGlobalDirectoryPathINFIC & "\LstCoureurs.xls") Then
            ' A missing file ends the whole program through End right after this message, not just
            ' this click, so unsaved state in other open windows is lost. If
            ' sGlobalDirectoryPathINFIC is empty, the check looks for "\LstCoureurs.xls" at the
            ' root of the current drive.
            MessageBox.Show("ERROR 00601 : <Load> (" & sGlobalDirectoryPathINFIC & "\LstCoureurs.xls)", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End If

        ' Verification de la présence du fichier LstInternet.xls
        If Not System.IO.File.Exists(sGlobalDirectoryPathINFIC & "\LstInternet.xls") Then
            MessageBox.Show("ERROR 00601 : <Load> (" & sGlobalDirectoryPathINFIC & "\LstInternet.xls)", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End If

        ' Reset before every import so that a True left over from an earlier import cannot unlock
        ' the menu. Only a True set while the dialog is open counts.
        bGlobalCdImportCoureur = False                                                                  ' Boolean de retour de la form d'IMPORT de coureurs 
        Dim ImportCoureur As New FormImportCoureurs("INTERNET")                                         ' Ouverture de la fenetre d'IMPORT de coureur en fonction du type INTERNET
        ' ShowDialog is modal, so the flag is read only after the import window has closed.
        ImportCoureur.ShowDialog()                                                                      ' Affichage de la fenetre d'IMPORT de coureur 

        If bGlobalCdImportCoureur Then                                                                  ' Si retour du Boolean = True

            ' Each Enabled state set here is also written to the INI below under the same key
            ' name. The screen and the file must stay in step, so a change on one side needs the
            ' matching change on the other.
            ButtonImpEngInternet.Enabled = False
            ButtonImpCoureurs.Enabled = False
            ButtonAddDelCoureurs.Enabled = True
            ButtonEtatResultat.Enabled = True
            ToolStripMenuItem_EtatResultat.Enabled = True
            ButtonFicheSecurite.Enabled = True
            ToolStripMenuItem_FicheSecurite.Enabled = True
            ' In team mode the order is penalties, then club standings, then export, so the export
            ' stays off here. In individual mode there are no club steps and the export is
            ' available at once.
            If RadioButtonEquipeOUI.Checked = True Then
                ButtonClassClub.Enabled = True
                ButtonArbitrage.Enabled = True
                ButtonEXCELPDF.Enabled = False
            Else
                ButtonClassClub.Enabled = False
                ButtonArbitrage.Enabled = False
                ButtonEXCELPDF.Enabled = True
            End If

            Call PanelGrilles_CheckBox("ROUTE")
            Call PanelGrilles_CheckBox("PISTE")

            ' BOUTONS DISABLED via le fichier INI
            Call WritePrivateProfileString("ENABLED", "ButtonImpEngInternet", False, sGlobalDirectoryPathINI & "\Logiciel-EcoleVelo.ini")
            ' The Boolean argument is converted by VB to the text "True" or "False" before it
            ' reaches the Win32 call. That text is what ends up in the [ENABLED] section.
            Call WritePrivateProfileString("ENABLED", "ButtonImpCoureurs", False, sGlobalDirectoryPathINI & "\Logiciel-EcoleVelo.ini")

            ' BOUTONS ENABLED via le fichier INI
            Call WritePrivateProfileString("ENABLED", "ButtonAddDelCoureurs", True, sGlobalDirectoryPathINI & "\Logiciel-EcoleVelo.ini")
            Call WritePrivateProfileString("ENABLED", "ButtonEtatResultat", True, sGlobalDirectoryPathINI & "\Logiciel-EcoleVelo.ini")
            Call WritePrivateProfileString("ENABLED", "ButtonFicheSecurite", True, sGlobalDirectoryPathINI & "\Logiciel-EcoleVelo.ini")
            If RadioButtonEquipeOUI.Checked = True Then
                Call WritePrivateProfileString("ENABLED", "ButtonClassClub", True, sGlobalDirectoryPathINI & "\Logiciel-EcoleVelo.ini")
                Call WritePrivateProfileString("ENABLED", "ButtonArbitrage", True, sGlobalDirectoryPathINI & "\Logiciel-EcoleVelo.ini")
                Call WritePrivateProfileString("ENABLED", "ButtonEXCELPDF", False, sGlobalDirectoryPathINI & "\Logiciel-EcoleVelo.ini")
            Else
                Call WritePrivateProfileString("ENABLED", "ButtonClassClub", False, sGlobalDirectoryPathINI & "\Logiciel-EcoleVelo.ini")
                Call WritePrivateProfileString("ENABLED", "ButtonArbitrage", False, sGlobalDirectoryPathINI & "\Logiciel-EcoleVelo.ini")
                Call WritePrivateProfileString("ENABLED", "ButtonEXCELPDF", True, sGlobalDirectoryPathINI & "\Logiciel-EcoleVelo.ini")
            End If
            Call Activation_Menu_Printer()
        End If
    End Sub

    ''' <summary>
    ''' The spreadsheet import needs only LstCoureurs.xls. LstInternet.xls is checked only for the
    ''' online import.
    ''' </summary>
    Private Sub ButtonImpCoureurs_Click(sender As Object, e As EventArgs) Handles ButtonImpCoureurs.Click

        ' Verification de la présence du fichier LstCoureurs.xls
        If Not System.IO.File.Exists(sGlobalDirectoryPathINFIC & "\LstCoureurs.xls") Then
            ' As in the online import, a missing file ends the program through End.
            MessageBox.Show("ERROR 00601 : <Load> (" & sGlobalDirectoryPathINFIC & "\LstCoureurs.xls)", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End If

        ' Reset for the same reason as in the online import. The dialog must set it True for the
        ' menu to advance.
        bGlobalCdImportCoureur = False                                                                  ' Boolean de retour de la form d'IMPORT de coureurs 
        Dim ImportCoureur As New FormImportCoureurs("EXCEL")                                            ' Ouverture de la fenetre d'IMPORT de coureur en fonction du type EXCEL
        ImportCoureur.ShowDialog()                                                                      ' Affichage de la fenetre d'IMPORT de coureur 

        If bGlobalCdImportCoureur Then                                                                  ' Si retour du Boolean = True

            ' This block matches the one after the online import. Both paths must leave the
            ' buttons and the INI in the same state.
            ButtonImpEngInternet.Enabled = False
            ButtonImpCoureurs.Enabled = False
            ButtonAddDelCoureurs.Enabled = True
            ButtonEtatResultat.Enabled = True
            ToolStripMenuItem_EtatResultat.Enabled = True
            ButtonFicheSecurite.Enabled = True
            ToolStripMenuItem_FicheSecurite.Enabled = True
            If RadioButtonEquipeOUI.Checked = True Then
                ButtonClassClub.Enabled = True
                ButtonArbitrage.Enabled = True
                ButtonEXCELPDF.Enabled = False
            Else
                ButtonClassClub.Enabled = False
                ButtonArbitrage.Enabled = False
                ButtonEXCELPDF.Enabled = True
            End If

            Call PanelGrilles_CheckBox("ROUTE")
            Call PanelGrilles_CheckBox("PISTE")

            ' BOUTONS DISABLED via le fichier INI
            Call WritePrivateProfileString("ENABLED", "ButtonImpEngInternet", False, sGlobalDirectoryPathINI & "\Logiciel-EcoleVelo.ini")
            Call WritePrivateProfileString("ENABLED", "ButtonImpCoureurs", False, sGlobalDirectoryPathINI & "\Logiciel-EcoleVelo.ini")

            ' BOUTONS ENABLED via le fichier INI
            Call WritePrivateProfileString("ENABLED", "ButtonAddDelCoureurs", True, sGlobalDirectoryPathINI & "\Logiciel-EcoleVelo.ini")
            Call WritePrivateProfileString("ENABLED", "ButtonEtatResultat", True, sGlobalDirectoryPathINI & "\Logiciel-EcoleVelo.ini")
            Call WritePrivateProfileString("ENABLED", "ButtonFicheSecurite", True, sGlobalDirectoryPathINI & "\Logiciel-EcoleVelo.ini")
            If RadioButtonEquipeOUI.Checked = True Then
                Call WritePrivateProfileString("ENABLED", "ButtonClassClub", True, sGlobalDirectoryPathINI & "\Logiciel-EcoleVelo.ini")
                Call WritePrivateProfileString("ENABLED", "ButtonArbitrage", True, sGlobalDirectoryPathINI & "\Logiciel-EcoleVelo.ini")
                Call WritePrivateProfileString("ENABLED", "ButtonEXCELPDF", False, sGlobalDirectoryPathINI & "\Logiciel-EcoleVelo.ini")
            Else
                Call WritePrivateProfileString("ENABLED", "ButtonClassClub", False, sGlobalDirectoryPathINI & "\Logiciel-EcoleVelo.ini")
                Call WritePrivateProfileString("ENABLED", "ButtonArbitrage", False, sGlobalDirectoryPathINI & "\Logiciel-EcoleVelo.ini")
                Call WritePrivateProfileString("ENABLED", "ButtonEXCELPDF", True, sGlobalDirectoryPathINI & "\Logiciel-EcoleVelo.ini")
            End If
            Call Activation_Menu_Printer()
        End If
    End Sub

    Private Sub ButtonAddDelCoureurs_Click(sender As Object, e As EventArgs) Handles ButtonAddDelCoureurs.Click
        Dim AddDelCoure As New FormAddDelCoureurs()                                                         ' Ouverture de la fenetre d'Ajout ou delete de coureurs
        ' Show is modeless, so each click opens another independent window while the menu stays
        ' usable.
        AddDelCoure.Show()

    End Sub

    Private Sub ButtonArbitrage_Click(sender As Object, e As EventArgs) Handles ButtonArbitrage.Click

        ' Opening penalties makes club standings computable again and blocks the export. Any
        ' export then has to follow a new standings calculation.
        ButtonClassClub.Enabled = True

        ' BOUTON ENABLED via le fichier INI
        Call WritePrivateProfileString("ENABLED", "ButtonClassClub", True, sGlobalDirectoryPathINI & "\Logiciel-EcoleVelo.ini")

        ' The export is disabled on screen and in the INI together, so a restart keeps it locked.
        ButtonEXCELPDF.Enabled = False

        ' BOUTON DISABLED via le fichier INI
        Call WritePrivateProfileString("ENABLED", "ButtonEXCELPDF", False, sGlobalDirectoryPathINI & "\Logiciel-EcoleVelo.ini")

        bArbitrage = True
        Dim PenaliteClub As New FormPenaliteClub()                                                          ' Ouverture de la fenetre de Pénalité de Club
        PenaliteClub.Show()
    End Sub

    Private Sub ButtonClassClub_Click(sender As Object, e As EventArgs) Handles ButtonClassClub.Click

        ' The screen state changes before Calcul_ClassClub runs, but the INI is written only after
        ' it returns. If the calculation throws, the saved state still shows the standings as not
        ' computed.
        ButtonClassClub.Enabled = False
        ' The club standings and detail printouts are enabled only after a standings calculation.
        ToolStripMenuItem_ClassClub.Enabled = True
        ToolStripMenuItem_DetailClub.Enabled = True
        ButtonEXCELPDF.Enabled = True

        ' Appel du calcul des points pour le classement par CLUB
        Calcul_ClassClub()

        ' BOUTON DISABLED via le fichier INI
        Call WritePrivateProfileString("ENABLED", "ButtonClassClub", False, sGlobalDirectoryPathINI & "\Logiciel-EcoleVelo.ini")

        ' BOUTON ENABLED via le fichier INI
        Call WritePrivateProfileString("ENABLED", "ButtonEXCELPDF", True, sGlobalDirectoryPathINI & "\Logiciel-EcoleVelo.ini")

    End Sub

    Private Sub ButtonEtatResultat_Click(sender As Object, e As EventArgs) Handles ButtonEtatResultat.Click
        ' The "DISPLAY" argument opens the results form for viewing. The print menu opens the same
        ' form with "PRINT".
        Dim EtatResultat As New FormEtatResultats("DISPLAY")                                                        ' Ouverture de la fenetre d'ETAT DES RESULTATS
        EtatResultat.Show()
    End Sub

    Private Sub ButtonFicheSecurite_Click(sender As Object, e As EventArgs) Handles ButtonFicheSecurite.Click
        ' The "DISPLAY" argument opens the safety sheet for viewing. The print menu opens the same
        ' form with "PRINT".
        Dim FicheSecurity As New FormFicheSecurite("DISPLAY")                                                       ' Ouverture de la fenetre de FICHE SECURITE
        FicheSecurity.Show()
    End Sub

    Private Sub ButtonEXCELPDF_Click(sender As Object, e As EventArgs) Handles ButtonEXCELPDF.Click
        Call GeneFichierEXCEL()
    End Sub

    Private Sub ButtonLockLogiciel_Click(sender As Object, e As EventArgs) Handles ButtonLockLogiciel.Click

        ' The new lock state is written to the INI, and then the program always ends. The toggle
        ' is therefore stored for a later start and never applied to this session.
        If bLockLogiciel Then
            bLockLogiciel = False

            ' Mise à jour du fichier INI
            Call WritePrivateProfileString("ENABLED", "ButtonLockLogiciel", False, sGlobalDirectoryPathINI & "\Logiciel-EcoleVelo.ini")
        Else
            bLockLogiciel = True

            ' Mise à jour du fichier INI
            Call WritePrivateProfileString("ENABLED", "ButtonLockLogiciel", True, sGlobalDirectoryPathINI & "\Logiciel-EcoleVelo.ini")
        End If
        End                                                                                   ' Sortie du programme d'ECOLE VELO
    End Sub
    '******************************************************************************* FIN MODULE BOUTONS PRINCIPAUX DU MENU GENERAL *******************************************************************************

    '******************************************************************************* DEBUT MODULE MENU DEROULANT - PRINT ******************************************************************************* 
    Public Sub onClickMenuPrinterEmargement(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' These print handlers have no Handles clause, so they run only when attached with
        ' AddHandler. DirectCast throws InvalidCastException if the sender is not a
        ' ToolStripMenuItem.
        Dim oItem As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
        ' Replace le nom du bouton pour point récuperer le nom de l'epreuve
        Dim sNomGrille As String = oItem.Name.Replace("ToolStripMenuItem_Emargement_", "")
        Dim ImportCoureur As New PrintEmargement(sNomGrille)                                           ' Ouverture de la fenetre d'Impression de l'emargement

        ImportCoureur.Show()                                                                            ' Affichage de la fenetre d'Impression de l'emargement

    End Sub

    Public Sub onClickMenuPrinterCourse(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim oItem As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
        ' Replace le nom du bouton pour point récuperer le nom de l'epreuve
        Dim sNomGrille As String = oItem.Name.Replace("ToolStripMenuItem_Course_", "")
        Dim PrintCoureurCourse As New PrintCourse(sNomGrille)                                           ' Ouverture de la fenetre d'Impression de la course

        PrintCoureurCourse.Show()                                                                       ' Affichage de la fenetre d'Impression de la course
    End Sub

    Public Sub onClickMenuPrinterClassInd(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim oItem As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
        ' Replace le nom du bouton pour point récuperer le nom de l'epreuve
        Dim sNomGrille As String = oItem.Name.Replace("ToolStripMenuItem_ClassInd_", "")
        Dim ClassInd As New PrintClassementIndividuel(sNomGrille)                                     ' Ouverture de la fenetre d'Impression du Classement individuel

        ClassInd.Show()                                                                                 ' Affichage de la fenetre d'impression du Classement individuel
    End Sub

    Private Sub ToolStripMenuItem_LstClub_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_LstClub.Click
        Dim PrintLstClub As New PrintClub()                                                             ' Ouverture de la fenetre d'Impression de la liste des CLUB
        PrintLstClub.Show()
    End Sub

    Private Sub ToolStripMenuItem_ClassClub_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_ClassClub.Click
        Dim PrintClassClub As New PrintClassementClub()                                                             ' Ouverture de la fenetre d'Impression du classement des CLUB
        PrintClassClub.Show()
    End Sub

    Private Sub ToolStripMenuItem_DetailClub_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_DetailClub.Click
        Dim PrintClassClubDetail As New PrintClassementClubDetail                                       ' Ouverture de la fenetre d'Impression du detail du classement des CLUB
        PrintClassClubDetail.Show()
    End Sub

    Private Sub ToolStripMenuItem_EtatResultat_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_EtatResultat.Click
        ' Same form as the results button, opened with "PRINT" instead of "DISPLAY".
        Dim EtatResultat As New FormEtatResultats("PRINT")                                                                  ' Ouverture de la fenetre d'ETAT DES RESULTATS
        EtatResultat.Show()
    End Sub

    Private Sub ToolStripMenuItem_FicheSecurite_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_FicheSecurite.Click
        ' Same form as the safety sheet button, opened with "PRINT" instead of "DISPLAY".
        Dim FicheSecurity As New FormFicheSecurite("PRINT")                                                                 ' Ouverture de la fenetre de FICHE SECURITE
        FicheSecurity.Show()
    End Sub
    '******************************************************************************* FIN MODULE MENU DEROULANT - PRINT *******************************************************************************

    '******************************************************************************* DEBUT MODULE MENU DEROULANT - EQUIPE - IMPORT *******************************************************************************
    Private Sub ToolStripMenuItemImportV1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemImportV1.Click
        ' The False and True arguments are the only difference between the V1 and V2 spreadsheet
        ' imports.
        Call ImportLogicielExcel(False)
    End Sub

    Private Sub ToolStripMenuItemImportV2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemImportV2.Click
        Call ImportLogicielExcel(True)
    End Sub
    '******************************************************************************* FIN MODULE MENU DEROULANT - EQUIPE - IMPORT *******************************************************************************

    '******************************************************************************* DEBUT MODULE MENU DEROULANT - EQUIPE - EXPORT *******************************************************************************
    Private Sub ToolStripMenuItemExport_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemExport.Click
        Call ExportLogicielExcel()
    End Sub
    '******************************************************************************* FIN MODULE MENU DEROULANT - EQUIPE - EXPORT *******************************************************************************


End Class
