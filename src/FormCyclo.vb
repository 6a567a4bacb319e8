''' <summary>
''' Saisie d'un temps pour un coureur. La fenêtre appelante lit MyTextValue après la fermeture pour
''' savoir s'il faut aller au coureur précédent, au suivant ou arrêter.
''' </summary>
Public Class FormCyclo

#Region "<Configuration de la gestion de formulaire>------------------------------------------------------------"

    ''' <summary>
    ''' Ne prend que trois valeurs : "AVANT" (précédent), "APRES" (suivant) ou "" (quitter ou
    ''' fermeture sans bouton). La fenêtre appelante compare ces chaînes exactes.
    ''' </summary>
    Private strValue As String 'Variable de stockage de valeurs calculées pour la saisie multicritères

    'Procedure configurant la variable propriète du formulaire
    Public ReadOnly Property MyTextValue() As String
        Get
            Return strValue
        End Get
    End Property

    ''' <summary>
    ''' Cet indicateur est partagé par les trois zones de temps. Il vaut True au départ, donc le
    ''' premier clic ne resélectionne rien tant qu'une zone n'a pas été validée.
    ''' </summary>
    Private IsSel As Boolean = True 'Variable de gestion de selection du contenu du texte saisie

#End Region

#Region "<Chargement du formulaire>----------------------------------------------------------------------------"
    Private Sub FormCyclo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Activate()
        Me.CenterToScreen()

        'Appliquer des toolstips aux boutons de navigation du formulaire
        ToolTip1.SetToolTip(ButtonPrecedant, "Coureur Précédant")
        ToolTip2.SetToolTip(ButtonSuivant, "Coureur Suivant")
        ToolTip3.SetToolTip(ButtonExit, "Quitter la saisie")

        'Configurer initialement la variable de multiselection
        strValue = ""
    End Sub

    'Procedure de chargement parametrage générale des zones textes
    Private Sub RichTextBoxMM_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RichTextBoxDossard.SelectionAlignment = HorizontalAlignment.Center
        RichTextBoxCoureur.SelectionAlignment = HorizontalAlignment.Center
        RichTextBoxMM.SelectionAlignment = HorizontalAlignment.Center
        RichTextBoxSS.SelectionAlignment = HorizontalAlignment.Center
        RichTextBoxCCC.SelectionAlignment = HorizontalAlignment.Center
        ' Le curseur démarre sur les minutes, premier champ dans l'ordre de tabulation.
        RichTextBoxMM.Focus()
        RichTextBoxMM.Select()
    End Sub

    'Procedure de chargement de l'image du bouton quitter
    Private Sub ButtonExit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Charger l'image du bouton quitter
        ButtonExit.BackgroundImage = Image.FromFile((FormMenuGENE.sGlobalDirectoryPathImage & "\" & "Exit.jpg").Replace("\"c, IO.Path.DirectorySeparatorChar))
        ButtonExit.BackgroundImageLayout = ImageLayout.Center
    End Sub

    'Chargement de l'image du bouton coureur précédant
    Private Sub ButtonPrecedant_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Enabled est lu une seule fois au chargement. L'appelant doit donc régler Enabled avant
        ' d'afficher la fenêtre pour que l'image grise ou bleue corresponde.
        If ButtonPrecedant.Enabled = False Then
            'Charger l'image désactivé
            ButtonPrecedant.BackgroundImage = Image.FromFile((FormMenuGENE.sGlobalDirectoryPathImage & "\" & "PictureFlecheHautGris.jpg").Replace("\"c, IO.Path.DirectorySeparatorChar))
        Else
            'Charger l'image normale
            ButtonPrecedant.BackgroundImage = Image.FromFile((FormMenuGENE.sGlobalDirectoryPathImage & "\" & "PictureFlecheHautBleu.jpg").Replace("\"c, IO.Path.DirectorySeparatorChar))
        End If
        ButtonPrecedant.BackgroundImageLayout = ImageLayout.Center
    End Sub

    'Chargement de l'image du bouton coureur suivant
    Private Sub ButtonSuivant_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Même règle que pour le bouton précédent : Enabled doit être fixé avant l'affichage.
        If ButtonSuivant.Enabled = False Then
            'Charger l'image désactivé
            ButtonSuivant.BackgroundImage = Image.FromFile((FormMenuGENE.sGlobalDirectoryPathImage & "\" & "PictureFlecheBasGris.jpg").Replace("\"c, IO.Path.DirectorySeparatorChar))
        Else
            'Charger l'image normale
            ButtonSuivant.BackgroundImage = Image.FromFile((FormMenuGENE.sGlobalDirectoryPathImage & "\" & "PictureFlecheBasBleu.jpg").Replace("\"c, IO.Path.DirectorySeparatorChar))
        End If
        ButtonSuivant.BackgroundImageLayout = ImageLayout.Center
    End Sub

    'Avant le déchargement du formulaire, Activation de la fenêtre de course principal
    Private Sub FormCyclo_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        'Activation de la fenêtre de course principale
        FormCourseChrono.Activate()
    End Sub

    'Libération des images de fond chargées à l'ouverture
    Private Sub FormCyclo_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        ReleaseBackgroundImage(ButtonExit, ButtonPrecedant, ButtonSuivant)
    End Sub

#End Region

#Region "<Saisie des temps dans la classe course>--------------------------------------------------------------"

    'Procedure de saisie dans la zone MM dans les classes de types Course
    Private Sub RichTextBoxMM_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBoxMM.Click
        'Test de selection du contenu de la zone texte
        If IsSel = False Then
            ' Après une sortie validée, le premier clic resélectionne tout le contenu. Les clics
            ' suivants placent le curseur normalement jusqu'à la prochaine validation.
            RichTextBoxMM.SelectAll()
            IsSel = True
        End If
    End Sub
    Private Sub RichTextBoxMM_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBoxMM.Enter
        RichTextBoxMM.SelectAll()
    End Sub
    ''' <summary>
    ''' Une zone vide devient "00". Une saisie non numérique ou hors de 0 à 59 affiche une erreur et
    ''' ramène le focus sur la zone. Une valeur correcte est réécrite sur deux chiffres, par exemple
    ''' "7" donne "07".
    ''' </summary>
    Private Sub RichTextBoxMM_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBoxMM.Leave
        'Vérifier si le la zone de texte est vide
        If String.IsNullOrEmpty(RichTextBoxMM.Text) Then RichTextBoxMM.Text = "00"

        'Tester la saisie de caractére non numériques
        If Not IsNumeric(RichTextBoxMM.Text) Then
            ' Le texte n'est pas corrigé, le focus est simplement rendu à la zone pour forcer une
            ' nouvelle saisie.
            MessageBox.Show("ERROR 01003 : Valeur numérique obligatoire", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            RichTextBoxMM.Focus()
            RichTextBoxMM.Select()
        Else
            'Vérification si valeur correcte dans le doamine de temps
            If (Math.Round(CDbl(RichTextBoxMM.Text)) >= 0 And Math.Round(CDbl(RichTextBoxMM.Text)) <= 59) Then
                'Formatage à deux chiffres de la valeur
                RichTextBoxMM.Text = Format(CInt(RichTextBoxMM.Text), "00")
                ' Le centrage est réappliqué au texte qui vient d'être réécrit.
                RichTextBoxMM.SelectionAlignment = HorizontalAlignment.Center
                IsSel = False
            Else
                MessageBox.Show("ERROR 01003 : Valeur numérique doit être entre 0 et 59 ", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                RichTextBoxMM.Focus()
                RichTextBoxMM.Select()
            End If
        End If
    End Sub

    'Procedure de saisie dans la zone SS dans les classes de types Course
    Private Sub RichTextBoxSS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBoxSS.Click
        If IsSel = False Then
            RichTextBoxSS.SelectAll()
            IsSel = True
        End If
    End Sub
    Private Sub RichTextBoxSS_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBoxSS.Enter
        RichTextBoxSS.SelectAll()
    End Sub
    ''' <summary>
    ''' Mêmes règles que pour les minutes : vide donne "00", plage de 0 à 59, format sur deux
    ''' chiffres.
    ''' </summary>
    Private Sub RichTextBoxSS_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBoxSS.Leave
        'Vérifier si le la zone de texte est vide
        If String.IsNullOrEmpty(RichTextBoxSS.Text) Then RichTextBoxSS.Text = "00"

        'Tester la saisie de caractére non numériques
        If Not IsNumeric(RichTextBoxSS.Text) Then
            MessageBox.Show("ERROR 01003 : Valeur numérique obligatoire", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            RichTextBoxSS.Focus()
            RichTextBoxSS.Select()
        Else
            'Vérification si valeur correcte dans le doamine de temps
            If (Math.Round(CDbl(RichTextBoxSS.Text)) >= 0 And Math.Round(CDbl(RichTextBoxSS.Text)) <= 59) Then
                'Formatage à deux chiffres de la valeur
                RichTextBoxSS.Text = Format(CInt(RichTextBoxSS.Text), "00")
                RichTextBoxSS.SelectionAlignment = HorizontalAlignment.Center
                IsSel = False
            Else
                MessageBox.Show("ERROR 01003 : Valeur numérique doit être entre 0 et 59 ", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                RichTextBoxSS.Focus()
                RichTextBoxSS.Select()
            End If
        End If
    End Sub

    'Procedure de saisie dans la zone CCC dans les classes de types Course
    Private Sub RichTextBoxCCC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBoxCCC.Click
        If IsSel = False Then
            RichTextBoxCCC.SelectAll()
            IsSel = True
        End If
    End Sub
    Private Sub RichTextBoxCCC_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBoxCCC.Enter
        RichTextBoxCCC.SelectAll()
    End Sub
    ''' <summary>
    ''' Vide donne "000". La plage acceptée va de 0 à 999 et le format est sur trois chiffres, par
    ''' exemple "45" donne "045".
    ''' </summary>
    Private Sub RichTextBoxCCC_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBoxCCC.Leave
        'Vérifier si le la zone de texte est vide
        If String.IsNullOrEmpty(RichTextBoxCCC.Text) Then RichTextBoxCCC.Text = "000"

        'Tester la saisie de caractére non numériques
        If Not IsNumeric(RichTextBoxCCC.Text) Then
            MessageBox.Show("ERROR 01003 : Valeur numérique obligatoire", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            RichTextBoxCCC.Focus()
            RichTextBoxCCC.Select()
        Else
            'Vérification si valeur correcte dans le doamine de temps
            If (Math.Round(CDbl(RichTextBoxCCC.Text)) >= 0 And Math.Round(CDbl(RichTextBoxCCC.Text)) <= 999) Then
                'Formatage à trois chiffres de la valeur
                RichTextBoxCCC.Text = Format(CInt(RichTextBoxCCC.Text), "000")
                RichTextBoxCCC.SelectionAlignment = HorizontalAlignment.Center
                IsSel = False
            Else
                MessageBox.Show("ERROR 01003 : Valeur numérique doit être entre 0 et 999 ", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                RichTextBoxCCC.Focus()
                RichTextBoxCCC.Select()
            End If
        End If
    End Sub

#End Region

#Region "<Gestion des evenements boutons de navigation, quitter dans le formulaire>-----------------------------"
    ''' <summary>
    ''' La fenêtre n'a ni bordure ni boîte de contrôle. Ces trois boutons sont donc le seul moyen de
    ''' la fermer, et celui-ci laisse la valeur vide.
    ''' </summary>
    Private Sub ButtonExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonExit.Click
        strValue = "" 'Configuration de la multi selection
        Me.Close()
    End Sub
    Private Sub ButtonPrecedant_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPrecedant.Click
        ' La valeur est fixée avant Close pour être lisible par l'appelant après la fermeture.
        strValue = "AVANT" 'Configuration de la multi selection vers l'enregistrement precedant
        Me.Close()
    End Sub
    Private Sub ButtonSuivant_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonSuivant.Click
        strValue = "APRES" 'Configuration de la multi selection vers l'enregistrement suivant
        Me.Close()
    End Sub
#End Region

End Class
