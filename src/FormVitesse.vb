''' <summary>
''' A dialog that takes one value from 0 to 59 and another from 0 to 999 and closes with a
''' navigation choice. Several handlers share MyBase.Load: they center the form, set tooltips,
''' center the text of the four rich text boxes, focus RichTextBoxSS and load button images from the
''' folder held in FormMenuGENE.sGlobalDirectoryPathImage. Leaving RichTextBoxSS or RichTextBoxCCC
''' checks the entry, pads it with zeros, and keeps focus there on error. The IsSel flag is shared
''' by both boxes. After the form closes, the caller reads MyTextValue to learn which button ended
''' the input.
''' </summary>
Public Class FormVitesse
    ''' <summary>
    ''' Set to "" on load and by Exit, or to "AVANT" or "APRES" by the arrow buttons.
    ''' </summary>
    Private strValue As String                                'Variable de controle de retour
    ''' <summary>
    ''' Meant to be read after Close: "AVANT" means previous, "APRES" means next, and "" means Exit
    ''' or any other way of closing, because Load clears it.
    ''' </summary>
    Public ReadOnly Property MyTextValue() As String          'Propriété de sortie
        Get
            Return strValue
        End Get
    End Property
    Public Sub New()
        'Initialiser la classe en appelant InitializeComponent puis charger le formulaire
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Starts True, so a click before any valid Leave does not select again (Enter already selected
    ''' all). A valid Leave sets it False, so the next click in either box selects all once and sets
    ''' it back.
    ''' </summary>
    Private IsSel As Boolean = True
    '----------------------------------------------------------------------------------------------'
    Private Sub FormVitesse_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Activate()                                                                              ' Active le Form
        CenterToScreen()                                                                        ' Ecran central
        ToolTip1.SetToolTip(ButtonPrecedant, "Coureur Précédant")                               ' Message explicatif sur les boutons
        ToolTip2.SetToolTip(ButtonSuivant, "Coureur Suivant")                                   '
        ToolTip3.SetToolTip(ButtonExit, "Quitter la saisie")                                    '
        ' Clearing here means closing with the window's close box also returns an empty value.
        strValue = ""                                                                           ' Initialise à vide la variable de retour 
    End Sub
    '----------------------------------------------------------------------------------------------'
    Private Sub RichTextBoxSS_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RichTextBoxDossard.SelectionAlignment = HorizontalAlignment.Center                      ' Aligner le texte au centre de la RichtextBoxDossard
        RichTextBoxCoureur.SelectionAlignment = HorizontalAlignment.Center                      ' Aligner le texte au centre de la RichtextBoxCoureur
        RichTextBoxSS.SelectionAlignment = HorizontalAlignment.Center                           ' Aligner le texte au centre de la RichtextBoxSS
        RichTextBoxCCC.SelectionAlignment = HorizontalAlignment.Center                          ' Aligner le texte au centre de la RichtextBoxCCC
        ' Focus and Select together make RichTextBoxSS the active control when the form opens, so
        ' its Enter handler selects its content.
        RichTextBoxSS.Focus()                                                                   ' Poser le focus sur la RichtextBoxSS
        RichTextBoxSS.Select()                                                                  ' Sélectionner le champs a l'ouverture du Form
    End Sub
    '----------------------------------------------------------------------------------------------'
    Private Sub ButtonExit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The path is built with backslashes and then each one becomes the platform separator.
        ' Image.FromFile throws if the file is missing, and the file stays locked until the image
        ' is disposed in FormClosed.
        ButtonExit.BackgroundImage = Image.FromFile((FormMenuGENE.sGlobalDirectoryPathImage + "\Exit.jpg").Replace("\"c, IO.Path.DirectorySeparatorChar))            ' Chargement de l'image de fond de bouton.
        ButtonExit.BackgroundImageLayout = ImageLayout.Center                                       ' Image au centre.
    End Sub
    '----------------------------------------------------------------------------------------------'
    Private Sub ButtonPrecedant_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Enabled is read once, at load, so the caller must disable the button before showing the
        ' form to get the grey arrow. Enabling or disabling it later does not change the image.
        If ButtonPrecedant.Enabled = False Then
            ButtonPrecedant.BackgroundImage = Image.FromFile((FormMenuGENE.sGlobalDirectoryPathImage + "\PictureFlecheHautGris.jpg").Replace("\"c, IO.Path.DirectorySeparatorChar))          ' Chargement de l'image de fond de bouton.
        Else
            ButtonPrecedant.BackgroundImage = Image.FromFile((FormMenuGENE.sGlobalDirectoryPathImage + "\PictureFlecheHautBleu.jpg").Replace("\"c, IO.Path.DirectorySeparatorChar))          ' Chargement de l'image de fond de bouton.
        End If
        ButtonPrecedant.BackgroundImageLayout = ImageLayout.Center
    End Sub
    '----------------------------------------------------------------------------------------------'
    Private Sub ButtonSuivant_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Same rule as the previous button: the down arrow is grey or blue depending on Enabled
        ' when the form loads.
        If ButtonSuivant.Enabled = False Then
            ButtonSuivant.BackgroundImage = Image.FromFile((FormMenuGENE.sGlobalDirectoryPathImage + "\PictureFlecheBasGris.jpg").Replace("\"c, IO.Path.DirectorySeparatorChar))           ' Chargement de l'image de fond de bouton.
        Else
            ButtonSuivant.BackgroundImage = Image.FromFile((FormMenuGENE.sGlobalDirectoryPathImage + "\PictureFlecheBasBleu.jpg").Replace("\"c, IO.Path.DirectorySeparatorChar))           ' Chargement de l'image de fond de bouton.
        End If
        ButtonSuivant.BackgroundImageLayout = ImageLayout.Center                                    ' Image au centre du bouton.
    End Sub
    '################################# CODE ON FORMCLOSING ########################################'
    Private Sub FormVitesse_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Hands activation back to FormCourseChrono as this dialog closes.
        FormCourseChrono.Activate()
    End Sub
    '----------------------------------------------------------------------------------------------'
    Private Sub FormVitesse_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Libère les images de fond chargées à l'ouverture.
        ReleaseBackgroundImage(ButtonExit, ButtonPrecedant, ButtonSuivant)
    End Sub
    '################################# CONTROLE DES RICHTEXT ######################################'
    'single click 
    Private Sub RichTextBoxSS_Click(sender As Object, e As EventArgs) Handles RichTextBoxSS.Click
        If IsSel = False Then
            RichTextBoxSS.SelectAll()
            IsSel = True
        End If
    End Sub
    'focus 
    Private Sub RichTextBoxSS_Enter(sender As Object, e As EventArgs) Handles RichTextBoxSS.Enter
        RichTextBoxSS.SelectAll()
    End Sub
    'quit
    Private Sub RichTextBoxSS_Leave(sender As Object, e As EventArgs) Handles RichTextBoxSS.Leave
        ' A blank box counts as zero, so leaving it empty gives "00".
        If String.IsNullOrEmpty(RichTextBoxSS.Text) Then
            RichTextBoxSS.Text = "00"
        End If
        ' On a non-numeric entry, focus is put back in the box, so the user stays there until the
        ' entry passes.
        If IsNumeric(RichTextBoxSS.Text) = False Then
            MessageBox.Show("ERROR 01003 : Valeur numérique obligatoire", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            RichTextBoxSS.Focus()
            RichTextBoxSS.Select()
        Else
            ' Math.Round uses banker's rounding: "58.5" rounds to 58 and passes, while "59.5"
            ' rounds to 60 and is rejected. "-0.4" rounds to 0 and passes.
            If Math.Round(CDbl(RichTextBoxSS.Text)) >= 0 And Math.Round(CDbl(RichTextBoxSS.Text)) <= 59 Then
                ' CInt also rounds half to even, so "12.6" becomes 13 and is shown as "13", and
                ' "7" becomes "07".
                RichTextBoxSS.Text = Format(CInt(RichTextBoxSS.Text), "00")
                ' Setting Text drops the centered alignment, so it is set again.
                RichTextBoxSS.SelectionAlignment = HorizontalAlignment.Center
                ' Re-arms the select-all-on-click behavior in the Click handlers.
                IsSel = False
            Else
                MessageBox.Show("ERROR 01003 : Valeur numérique doit être entre 0 et 59 ", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                RichTextBoxSS.Focus()
                RichTextBoxSS.Select()
            End If
        End If
    End Sub
    '################################# CONTROLE DES RICHTEXT ######################################'
    'single click 
    Private Sub RichTextBoxCCC_Click(sender As Object, e As EventArgs) Handles RichTextBoxCCC.Click
        ' This is the same IsSel flag as RichTextBoxSS, so a valid Leave from either box arms the
        ' select-all for the next click in either one.
        If IsSel = False Then
            RichTextBoxCCC.SelectAll()
            IsSel = True
        End If
    End Sub
    'focus 
    Private Sub RichTextBoxCCC_Enter(sender As Object, e As EventArgs) Handles RichTextBoxCCC.Enter
        RichTextBoxCCC.SelectAll()
    End Sub
    'quitter
    Private Sub RichTextBoxCCC_Leave(sender As Object, e As EventArgs) Handles RichTextBoxCCC.Leave
        ' A blank box becomes "000" before the numeric check.
        If String.IsNullOrEmpty(RichTextBoxCCC.Text) Then
            RichTextBoxCCC.Text = "000"
        End If
        If IsNumeric(RichTextBoxCCC.Text) = False Then
            MessageBox.Show("ERROR 01003 : Valeur numérique obligatoire", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            RichTextBoxCCC.Focus()
            RichTextBoxCCC.Select()
        Else
            ' Works like the 0 to 59 check: "999.4" rounds to 999 and passes, and "999.5" rounds
            ' to 1000 and is rejected.
            If Math.Round(CDbl(RichTextBoxCCC.Text)) >= 0 And Math.Round(CDbl(RichTextBoxCCC.Text)) <= 999 Then
                ' Pads to three digits: 5 becomes "005" and 42 becomes "042".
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
    '----------------------------------------------------------------------------------------------'
    Private Sub ButtonExit_Click(sender As Object, e As EventArgs) Handles ButtonExit.Click
        ' Cleared so that leaving with Exit cannot return an earlier navigation choice.
        strValue = ""
        Close()
    End Sub
    '----------------------------------------------------------------------------------------------'
    Private Sub ButtonPrecedant_Click(sender As Object, e As EventArgs) Handles ButtonPrecedant.Click
        ' Set before Close so the value is ready when the caller reads MyTextValue after the
        ' dialog closes.
        strValue = "AVANT"
        Close()
    End Sub
    '----------------------------------------------------------------------------------------------'
    Private Sub ButtonSuivant_Click(sender As Object, e As EventArgs) Handles ButtonSuivant.Click
        ' "APRES" asks the caller to move to the next entry, and "AVANT" to the previous one.
        strValue = "APRES"
        Close()
    End Sub
End Class
