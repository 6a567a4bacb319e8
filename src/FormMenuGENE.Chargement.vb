' Builds and configures the main menu form at startup from an INI file kept under the application
' folder. The constructor sets the folder paths, fills the category lookup dictionaries and reads
' the regional-trophy flag. After that, many handlers on the form's Load event each read one INI
' key through GetPrivateProfileString and apply it to a single control. State is shared through
' bTropheeRegional, set in the constructor, and bLockLogiciel, set in FormMenuGENE_Load, which the
' other Load handlers read to disable editing. A missing required key or image shows a numbered
' error box and ends the program with End.
Imports System.IO.File
Imports System.String
Imports System.Data.Linq

Partial Public Class FormMenuGENE
    Inherits System.Windows.Forms.Form

    ' Initialistion des variables globales
    Public sGlobalProviderOleDb As String = "Microsoft.ACE.OLEDB.12.0"  ' Acces 2013/2016
    Public sGlobalFullNameCompetition As String
    ' Traitement Securite

    Public dictionaryCategories1 As New Dictionary(Of String, Integer) ' Nombre d'equipage dans cette categorie
    Public dictionaryCategories2 As New Dictionary(Of String, String) ' Abreviation de la categorie dans le fichier
    Public dictionaryCategories3 As New Dictionary(Of String, String) ' Abreviation dans le fichier vers categorie
    ''' <summary>
    ''' Covers only the birth years 2004 to 2011, so an indexer lookup for any other year throws
    ''' KeyNotFoundException.
    ''' </summary>
    Public dictionaryAnnee As New Dictionary(Of Integer, String) ' Annee vers nom Categorie
    ''' <summary>
    ''' This dictionary and the next one start empty, because the constructor adds no entries to
    ''' either.
    ''' </summary>
    Public dictionaryNomFicCourse As New Dictionary(Of String, String) ' Nom Course vers Nom fichier de sauvegarde
    Public dictionaryNbCatCourse As New Dictionary(Of String, Integer)

    ''' <summary>
    ''' Runs before any Load handler, so the paths, dictionaries and bTropheeRegional it sets are
    ''' ready when those handlers read them. Dictionary.Add throws on a duplicate key, so each key
    ''' below may appear only once.
    ''' </summary>
    Public Sub New()

        ' Shows the wait cursor while the designer setup and the INI read run.
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ' This call is required by the designer.
        Me.InitializeComponent()

        ' Cahage des variables du .INI
        sGlobalDirectoryPathApp = Application.StartupPath
        ' Every folder is built with backslash separators under the startup folder. The image
        ' loads below swap them for the platform separator only at load time.
        sGlobalDirectoryPathImage = sGlobalDirectoryPathApp + "\images"
        sGlobalDirectoryPathINI = sGlobalDirectoryPathApp + "\INI"
        sGlobalDirectoryPathDATA = sGlobalDirectoryPathApp + "\DATA"
        sGlobalDirectoryPathOUTFIC = sGlobalDirectoryPathApp + "\OUTDATA"
        sGlobalDirectoryPathINFIC = sGlobalDirectoryPathApp + "\INDATA"
        sGlobalDirectoryPathSECOURS = sGlobalDirectoryPathApp + "\SECOURS"
        ' Every GetPrivateProfileString call in this class reads this file, so it must be set
        ' before the trophy lookup further down.
        sGlobalFullNameINI = sGlobalDirectoryPathINI + "\Logiciel-EcoleVelo.ini"

        ' Initialisation des variables utilisees pour la gestion des diplomes et categories
        dictionaryCategories3.Add("MI_F", "MINIMES-F")
        dictionaryCategories3.Add("MI_G", "MINIMES-G")
        dictionaryCategories3.Add("MI", "MINIMES")
        dictionaryCategories3.Add("BE_F", "BENJAMINS-F")
        dictionaryCategories3.Add("BE_G", "BENJAMINS-G")
        dictionaryCategories3.Add("BE", "BENJAMINS")
        dictionaryCategories3.Add("PU", "PUPILLES")
        dictionaryCategories3.Add("PO", "POUSSINS")
        dictionaryCategories3.Add("PL", "PRE-LICENCIES")

        ' Each category is added to dictionaryCategories1 with a zero count and to
        ' dictionaryCategories2 with its abbreviation, side by side, so both dictionaries hold the
        ' same nine keys.
        dictionaryCategories1.Add("PRE-LICENCIES", 0)
        dictionaryCategories2.Add("PRE-LICENCIES", "PL")
        dictionaryCategories1.Add("POUSSINS", 0)
        dictionaryCategories2.Add("POUSSINS", "PO")
        dictionaryCategories1.Add("PUPILLES", 0)
        dictionaryCategories2.Add("PUPILLES", "PU")
        dictionaryCategories1.Add("BENJAMINS", 0)
        dictionaryCategories2.Add("BENJAMINS", "BE")
        dictionaryCategories1.Add("BENJAMINS-G", 0)
        dictionaryCategories2.Add("BENJAMINS-G", "BE-G")
        dictionaryCategories1.Add("BENJAMINS-F", 0)
        dictionaryCategories2.Add("BENJAMINS-F", "BE-F")
        dictionaryCategories1.Add("MINIMES", 0)
        dictionaryCategories2.Add("MINIMES", "MI")
        dictionaryCategories1.Add("MINIMES-G", 0)
        dictionaryCategories2.Add("MINIMES-G", "MI-G")
        dictionaryCategories1.Add("MINIMES-F", 0)
        dictionaryCategories2.Add("MINIMES-F", "MI-F")

        ' Annee de naissance en categorie du coureurs
        dictionaryAnnee.Add(2004, "MI2")
        dictionaryAnnee.Add(2005, "MI1")
        dictionaryAnnee.Add(2006, "BJ2")
        dictionaryAnnee.Add(2007, "BJ1")
        dictionaryAnnee.Add(2008, "PU2")
        dictionaryAnnee.Add(2009, "PU1")
        dictionaryAnnee.Add(2010, "PO2")
        dictionaryAnnee.Add(2011, "PO1")

        ' Trophee Regional
        Dim nLong As Long
        ' The 255-space string is the buffer the API writes into, and its size must match the 255
        ' passed as the length argument.
        Dim sReturn As String = Space(255)
        nLong = 0
        sReturn = Space(255)
        ' GetPrivateProfileString returns the number of characters it copied. With the empty
        ' default, a missing key and an empty value both give 0 and take the error branch.
        nLong = GetPrivateProfileString("INITIALIZE", "TropheeRegional", "", sReturn, 255, sGlobalFullNameINI)
        If nLong <> 0 Then
            ' Keeps only the copied characters, so for the value OUI the count is 3 and the rest
            ' of the buffer is dropped.
            sReturn = Microsoft.VisualBasic.Left(sReturn, nLong)
            ' Only the text OUI turns the flag on, and any other non-empty value, such as NON,
            ' leaves it False.
            If sReturn = "OUI" Then
                bTropheeRegional = True
            Else
                bTropheeRegional = False
            End If
        Else
            ' End stops the whole application at once, so the form never opens without this
            ' setting.
            MessageBox.Show("ERROR 00110 : <Init> TropheeRegional", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End If
    End Sub
    ''' <summary>
    ''' Sets the window size and bLockLogiciel. The lock checks in the other Load handlers see the
    ''' INI value only if this handler has already run during the same Load event.
    ''' </summary>
    Private Sub FormMenuGENE_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Dim nLong As Long
        Dim sReturn As String = Space(255)
        ' Desactivation de la fenetre
        FormMenuGENE_Deactivated(sender, e)
        ' Largeur de la fenetre
        nLong = 0
        sReturn = Space(255)
        nLong = GetPrivateProfileString("INITIALIZE", "ScreenWidth", "", sReturn, 255, sGlobalFullNameINI)
        If nLong <> 0 Then
            sReturn = Microsoft.VisualBasic.Left(sReturn, nLong)
            ' The trimmed text is converted implicitly to an integer, so a non-numeric value such
            ' as 1280px throws instead of showing error 00010.
            Me.Width = sReturn
        Else
            MessageBox.Show("Error 00010 : <Init> ScreenWidth", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End If
        ' Hauteur de la fenetre
        nLong = 0
        sReturn = Space(255)
        nLong = GetPrivateProfileString("INITIALIZE", "ScreenHeight", "", sReturn, 255, sGlobalFullNameINI)
        If nLong <> 0 Then
            sReturn = Microsoft.VisualBasic.Left(sReturn, nLong)
            Me.Height = sReturn
        Else
            MessageBox.Show("ERROR 00011 : <Init> ScreenHeight", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End If
        ' Securite du Logiciel
        nLong = 0
        sReturn = Space(255)
        nLong = GetPrivateProfileString("ENABLED", "ButtonLockLogiciel", "", sReturn, 255, sGlobalFullNameINI)
        If nLong <> 0 Then
            sReturn = Microsoft.VisualBasic.Left(sReturn, nLong)
            ' The text is converted to Boolean, so True, False or a number (0 meaning False) are
            ' accepted, and any other text throws.
            bLockLogiciel = sReturn
        Else
            MessageBox.Show("ERROR 00150 : <Init> ButtonLockLogiciel", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End If
        Me.BackColor = Color.White
        ' Centring comes after Width and Height are set, so it uses the size read from the INI.
        CenterToScreen()
    End Sub
    ''' <summary>
    ''' Called directly from FormMenuGENE_Load as well as on each Deactivate event.
    ''' </summary>
    Private Sub FormMenuGENE_Deactivated(sender As Object, e As System.EventArgs) Handles Me.Deactivate
        ' Cette fonction ne fait rien mais permet de connaitre de desactiver une fenetre lorsque la fenetre est active ou cree.
        ' Via l interface de creation de formulaire
        ' Propiétés > Formulaire > Evenements > Lorsqu on click sur Deactivate ou Activated on appel la methode de son choix
        ' Comme apr exemple ici FormMenuGENE_Deactivated
    End Sub

    ''' <summary>
    ''' The logo file name comes from the INI and must exist in the images folder, otherwise the
    ''' program ends with 00031. The picture box is then sized to the image's own pixel size.
    ''' </summary>
    Private Sub PictureLogoComite_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim nLong As Long
        Dim sReturn As String = Space(255)
        nLong = 0
        sReturn = Space(255)
        nLong = GetPrivateProfileString("INITIALIZE", "PictureLogoComite", "", sReturn, 255, sGlobalFullNameINI)
        If nLong <> 0 Then
            sReturn = Microsoft.VisualBasic.Left(sReturn, nLong)
        Else
            MessageBox.Show("ERROR 00030 : <Init> PictureLogoComite", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End If

        If Not System.IO.File.Exists(sGlobalDirectoryPathImage & "\" & sReturn) Then
            MessageBox.Show("ERROR 00031 : <Load> (" & sGlobalDirectoryPathImage & "\" & sReturn & ")", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End If
        ' The existence check uses the backslash path, while the loaded path swaps backslashes for
        ' the platform separator, which is the same character on Windows.
        PictureLogoComite.BackgroundImage = System.Drawing.Bitmap.FromFile((sGlobalDirectoryPathImage & "\" & sReturn).Replace("\"c, IO.Path.DirectorySeparatorChar))
        PictureLogoComite.BackgroundImageLayout = ImageLayout.Center
        PictureLogoComite.Width = PictureLogoComite.BackgroundImage.Size.Width
        PictureLogoComite.Height = PictureLogoComite.BackgroundImage.Size.Height
    End Sub

    ''' <summary>
    ''' Unlike the image keys, a missing DateEpreuve is not fatal, because the empty Else lets
    ''' loading carry on.
    ''' </summary>
    Private Sub TextBoxDateEpreuve_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim nLong As Long
        Dim sReturn As String = Space(255)
        nLong = 0
        sReturn = Space(255)
        nLong = GetPrivateProfileString("INITIALIZE", "DateEpreuve", "", sReturn, 255, sGlobalFullNameINI)
        If nLong <> 0 Then
            sReturn = Microsoft.VisualBasic.Left(sReturn, nLong)
        Else
        End If
        TextBoxDateEpreuve.Text = sReturn
        ' Securite du Logiciel
        If bLockLogiciel = True Then
            ' Under lock the date stays visible but cannot be edited.
            TextBoxDateEpreuve.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same steps as TextBoxDateEpreuve_Load, using the NameEpreuve key.
    ''' </summary>
    Private Sub TextBoxNameEpreuve_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim nLong As Long
        Dim sReturn As String = Space(255)
        nLong = 0
        sReturn = Space(255)
        nLong = GetPrivateProfileString("INITIALIZE", "NameEpreuve", "", sReturn, 255, sGlobalFullNameINI)
        If nLong <> 0 Then
            sReturn = Microsoft.VisualBasic.Left(sReturn, nLong)
        Else
        End If
        TextBoxNameEpreuve.Text = sReturn
        ' Securite du Logiciel
        If bLockLogiciel = True Then
            TextBoxNameEpreuve.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same steps as TextBoxDateEpreuve_Load, using the LieuEpreuve key.
    ''' </summary>
    Private Sub TextBoxLieuEpreuve_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim nLong As Long
        Dim sReturn As String = Space(255)
        nLong = 0
        sReturn = Space(255)
        nLong = GetPrivateProfileString("INITIALIZE", "LieuEpreuve", "", sReturn, 255, sGlobalFullNameINI)
        If nLong <> 0 Then
            sReturn = Microsoft.VisualBasic.Left(sReturn, nLong)
        Else
        End If
        TextBoxLieuEpreuve.Text = sReturn
        ' Securite du Logiciel
        If bLockLogiciel = True Then
            TextBoxLieuEpreuve.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Loads and sizes the image in the same way as the logo, then pins it at x 1, y 600 on the
    ''' form.
    ''' </summary>
    Private Sub PictureMaillot_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim nLong As Long
        Dim sReturn As String = Space(255)
        nLong = 0
        sReturn = Space(255)
        nLong = GetPrivateProfileString("INITIALIZE", "PictureMaillot", "", sReturn, 255, sGlobalFullNameINI)
        If nLong <> 0 Then
            sReturn = Microsoft.VisualBasic.Left(sReturn, nLong)
        Else
            MessageBox.Show("ERROR 00020 : <Init> PictureMaillot", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End If

        If Not System.IO.File.Exists(sGlobalDirectoryPathImage & "\" & sReturn) Then
            MessageBox.Show("ERROR 00021 : <Load> (" & sGlobalDirectoryPathImage & "\" & sReturn & ")", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End If
        PictureMaillot.BackgroundImage = System.Drawing.Bitmap.FromFile((sGlobalDirectoryPathImage & "\" & sReturn).Replace("\"c, IO.Path.DirectorySeparatorChar))
        PictureMaillot.BackgroundImageLayout = ImageLayout.Center
        PictureMaillot.Width = PictureMaillot.BackgroundImage.Size.Width
        PictureMaillot.Height = PictureMaillot.BackgroundImage.Size.Height
        PictureMaillot.Location = New Point(1, 600)
    End Sub


    Private Sub GroupBoxEquipe_load(sender As Object, e As EventArgs) Handles Me.Load
        Dim nLong As Long
        Dim sReturn As String = Space(255)
        nLong = 0
        sReturn = Space(255)
        nLong = GetPrivateProfileString("ENABLED", "RadioButtonEquipe", "", sReturn, 255, sGlobalFullNameINI)
        If nLong <> 0 Then
            sReturn = Microsoft.VisualBasic.Left(sReturn, nLong)
            ' The INI text is converted to Boolean for this comparison, so the key must read True,
            ' False or a number. A value such as OUI throws here.
            If sReturn = True Then
                RadioButtonEquipeOUI.Checked = True
            Else
                RadioButtonEquipeNON.Checked = True
            End If
            ' Securite du Logiciel
            If bLockLogiciel = True Then
                ' Locking disables both buttons but keeps the choice already read from the INI.
                RadioButtonEquipeOUI.Enabled = False
                RadioButtonEquipeNON.Enabled = False
            End If

        Else
            ' Uses the same code, 00040, as the ButtonValEpreuves error, so only the key name in
            ' the message tells the two apart.
            MessageBox.Show("ERROR 00040 : <ENABLED> RadioButtonEquipe", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End If
    End Sub

    ''' <summary>
    ''' Picks the grid image from bTropheeRegional, which the constructor has already set, so it
    ''' reads no INI key.
    ''' </summary>
    Private Sub PanelGrilles_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim sReturn As String = Space(255)
        Dim nTop As Integer = 100
        If bTropheeRegional Then
            sReturn = "GrillesPDL.jpg"
        Else
            sReturn = "Grilles.jpg"
        End If
        If Not System.IO.File.Exists(sGlobalDirectoryPathImage & "\" & sReturn) Then
            MessageBox.Show("ERROR 00111 : <Load> (" & sGlobalDirectoryPathImage & "\" & sReturn & ")", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End If
        PanelGrilles.BackColor = Color.White
        PanelGrilles.BackgroundImage = System.Drawing.Bitmap.FromFile((sGlobalDirectoryPathImage & "\" & sReturn).Replace("\"c, IO.Path.DirectorySeparatorChar))
        PanelGrilles.BackgroundImageLayout = ImageLayout.Center
        PanelGrilles.Width = PanelGrilles.BackgroundImage.Size.Width
        PanelGrilles.Height = PanelGrilles.BackgroundImage.Size.Height
        ' Centres the panel horizontally using the form's current width. Example: width 1280 and
        ' image 801 give (1280-801)/2 = 239.5, which CInt rounds to the even value 240.
        PanelGrilles.Location = New Point(CInt((Me.Width - PanelGrilles.BackgroundImage.Size.Width) / 2), nTop)
    End Sub

    Private Sub RadioButtonRoute_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim nLong As Long
        Dim sReturn As String = Space(255)
        nLong = 0
        sReturn = Space(255)
        nLong = GetPrivateProfileString("CHECKED-ROUTE", "RadioButtonRoute", "", sReturn, 255, sGlobalFullNameINI)
        If nLong <> 0 Then
            ' The trimmed INI text is converted to Boolean for Checked.
            RadioButtonRoute.Checked = Microsoft.VisualBasic.Left(sReturn, nLong)
            RadioButtonRoute.Location = New System.Drawing.Point(375, 25)
            ' Securite du Logiciel
            If bLockLogiciel = True Then
                RadioButtonRoute.Enabled = False
            Else
                If bTropheeRegional Then
                    RadioButtonRoute.Enabled = False
                Else
                    ' When neither locked nor in trophy mode, ButtonValEpreuves_Load sets this
                    ' from the same INI value. The final state therefore matches that value
                    ' whichever of the two handlers runs last.
                    RadioButtonRoute.Enabled = ButtonValEpreuves.Enabled
                End If
            End If
        Else
            MessageBox.Show("ERROR 00120 : <Init> RadioButtonRoute", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End If

        ' Attached only after Checked has been set from the INI, so the initial value does not
        ' fire OnCheckedChangedRadioButton.
        AddHandler RadioButtonRoute.CheckedChanged, AddressOf OnCheckedChangedRadioButton
    End Sub

    ''' <summary>
    ''' Mirrors RadioButtonRoute_Load, using the CHECKED-PISTE section and its own fixed position.
    ''' </summary>
    Private Sub RadioButtonPiste_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim nLong As Long
        Dim sReturn As String = Space(255)
        nLong = 0
        sReturn = Space(255)
        nLong = GetPrivateProfileString("CHECKED-PISTE", "RadioButtonPiste", "", sReturn, 255, sGlobalFullNameINI)
        If nLong <> 0 Then
            RadioButtonPiste.Checked = Microsoft.VisualBasic.Left(sReturn, nLong)
            RadioButtonPiste.Location = New System.Drawing.Point(776, 25)
            ' Securite du Logiciel
            If bLockLogiciel = True Then
                RadioButtonPiste.Enabled = False
            Else
                If bTropheeRegional Then
                    RadioButtonPiste.Enabled = False
                Else
                    RadioButtonPiste.Enabled = ButtonValEpreuves.Enabled
                End If
            End If
        Else
            MessageBox.Show("ERROR 00130 : <Init> RadioButtonPiste", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End If

        AddHandler RadioButtonPiste.CheckedChanged, AddressOf OnCheckedChangedRadioButton
    End Sub

    ''' <summary>
    ''' Loaded without an existence check, so a missing arrow image throws from FromFile instead of
    ''' showing a numbered error.
    ''' </summary>
    Private Sub PictureFleche1_Load(sender As Object, e As EventArgs) Handles Me.Load
        PictureFleche1.BackgroundImage = System.Drawing.Bitmap.FromFile((sGlobalDirectoryPathImage & "\PictureFleche1.jpg").Replace("\"c, IO.Path.DirectorySeparatorChar))
        PictureFleche1.BackgroundImageLayout = ImageLayout.Center
    End Sub

    Private Sub PictureFleche2_Load(sender As Object, e As EventArgs) Handles Me.Load
        PictureFleche2.BackgroundImage = System.Drawing.Bitmap.FromFile((sGlobalDirectoryPathImage & "\PictureFleche2.jpg").Replace("\"c, IO.Path.DirectorySeparatorChar))
        PictureFleche2.BackgroundImageLayout = ImageLayout.Center
    End Sub

    Private Sub PictureFleche3_Load(sender As Object, e As EventArgs) Handles Me.Load
        PictureFleche3.BackgroundImage = System.Drawing.Bitmap.FromFile((sGlobalDirectoryPathImage & "\PictureFleche3.jpg").Replace("\"c, IO.Path.DirectorySeparatorChar))
        PictureFleche3.BackgroundImageLayout = ImageLayout.Center
    End Sub

    Private Sub PictureFleche4_Load(sender As Object, e As EventArgs) Handles Me.Load
        PictureFleche4.BackgroundImage = System.Drawing.Bitmap.FromFile((sGlobalDirectoryPathImage & "\PictureFleche4.jpg").Replace("\"c, IO.Path.DirectorySeparatorChar))
        PictureFleche4.BackgroundImageLayout = ImageLayout.Center
    End Sub

    Private Sub PictureFleche5_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' This box loads PictureFlecheBasBleu.jpg rather than a file named after the control.
        PictureFleche5.BackgroundImage = System.Drawing.Bitmap.FromFile((sGlobalDirectoryPathImage & "\PictureFlecheBasBleu.jpg").Replace("\"c, IO.Path.DirectorySeparatorChar))
        PictureFleche5.BackgroundImageLayout = ImageLayout.Center
    End Sub

    ''' <summary>
    ''' Enables the validation button from the INI unless the software is locked. It then sets the
    ''' route and track buttons to match, or disables them in trophy mode.
    ''' </summary>
    Private Sub ButtonValEpreuves_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim nLong As Long
        Dim sReturn As String = Space(255)
        nLong = 0
        sReturn = Space(255)
        nLong = GetPrivateProfileString("ENABLED", "ButtonValEpreuves", "", sReturn, 255, sGlobalFullNameINI)
        If nLong <> 0 Then
            sReturn = Microsoft.VisualBasic.Left(sReturn, nLong)
            If bLockLogiciel Then
                ' Locking forces the string False, which each Enabled assignment below converts
                ' back to Boolean.
                sReturn = False
            End If
            ButtonValEpreuves.Enabled = sReturn

            If bTropheeRegional Then
                RadioButtonRoute.Enabled = False
                RadioButtonPiste.Enabled = False
            Else
                RadioButtonRoute.Enabled = sReturn
                RadioButtonPiste.Enabled = sReturn
            End If

            ' This only ever turns the team buttons on. When the value is False they keep whatever
            ' GroupBoxEquipe_load set, which under lock means disabled.
            If sReturn = True Then
                RadioButtonEquipeOUI.Enabled = sReturn
                RadioButtonEquipeNON.Enabled = sReturn
            End If

        Else
            MessageBox.Show("ERROR 00040 : <Init> ButtonValEpreuves", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End If
    End Sub

    ''' <summary>
    ''' The lock overrides the INI value in the same way as in ButtonValEpreuves_Load.
    ''' </summary>
    Private Sub ButtonImpEngInternet_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim nLong As Long
        Dim sReturn As String = Space(255)
        nLong = 0
        sReturn = Space(255)
        nLong = GetPrivateProfileString("ENABLED", "ButtonImpEngInternet", "", sReturn, 255, sGlobalFullNameINI)
        If nLong <> 0 Then
            sReturn = Microsoft.VisualBasic.Left(sReturn, nLong)
            If bLockLogiciel Then
                sReturn = False
            End If
            ButtonImpEngInternet.Enabled = sReturn
        Else
            MessageBox.Show("ERROR 00050 : <Init> ButtonImpEngInternet", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End If
    End Sub

    ''' <summary>
    ''' Same lock override as ButtonImpEngInternet_Load, applied to the riders import button.
    ''' </summary>
    Private Sub ButtonImpCoureurs_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim nLong As Long
        Dim sReturn As String = Space(255)
        nLong = 0
        sReturn = Space(255)
        nLong = GetPrivateProfileString("ENABLED", "ButtonImpCoureurs", "", sReturn, 255, sGlobalFullNameINI)
        If nLong <> 0 Then
            sReturn = Microsoft.VisualBasic.Left(sReturn, nLong)
            If bLockLogiciel Then
                sReturn = False
            End If
            ButtonImpCoureurs.Enabled = sReturn
        Else
            MessageBox.Show("ERROR 00060 : <Init> ButtonImpCoureurs", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End If

    End Sub
End Class
