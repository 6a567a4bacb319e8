''' <summary>
''' Shows a small entry form where a whole number from 0 to 99 is typed into a centred rich text
''' box, plus three image buttons that close the form. Closing sets a code that callers read through
''' MyTextValue afterwards: "AVANT" for the previous button, "APRES" for the next one, and empty for
''' exit or any other way of closing. Five handlers run on the form's Load to centre text, give
''' focus and load button images from the shared image directory. On closing, activation returns to
''' FormCoursePoint, and the button images are passed to ReleaseBackgroundImage.
''' </summary>
Public Class FormQCM

#Region "DECLARATION"
    ''' <summary>
    ''' Holds the closing code. It is cleared on Load, so closing through the window frame leaves it
    ''' empty.
    ''' </summary>
    Private strValue As String

    ''' <summary>
    ''' Starts True so a click right after entry does not reselect text that Enter already selected.
    ''' A valid Leave sets it False, so the next click selects all once.
    ''' </summary>
    Private IsSel As Boolean = True
#End Region

#Region "CONSTRUCTEUR"
    Public ReadOnly Property MyTextValue As String
        Get
            Return strValue
        End Get
    End Property
#End Region

    Private Sub FormQCM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Activate()
        CenterToScreen()

        ToolTip1.SetToolTip(Me.ButtonPrecedant, "Coureur Précédant")
        ToolTip2.SetToolTip(Me.ButtonSuivant, "Coureur Suivant")
        ToolTip3.SetToolTip(Me.ButtonExit, "Quitter la saisie")

        strValue = ""
    End Sub


    Private Sub RichTextBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Permet de centrer du texte
        RichTextBoxDossard.SelectionAlignment = HorizontalAlignment.Center
        RichTextBoxCoureur.SelectionAlignment = HorizontalAlignment.Center
        RichTextBox.SelectionAlignment = HorizontalAlignment.Center

        ' Focus goes to the entry box so the user can type at once.
        RichTextBox.Focus()
        RichTextBox.Select()
    End Sub

    Private Sub ButtonExit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Backslashes become the platform separator so the same relative path works where the
        ' separator differs.
        ButtonExit.BackgroundImage = Image.FromFile((FormMenuGENE.sGlobalDirectoryPathImage & "\Exit.jpg").Replace("\"c, IO.Path.DirectorySeparatorChar))
        ButtonExit.BackgroundImageLayout = ImageLayout.Center
    End Sub

    Private Sub ButtonPrecedant_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The grey or blue arrow is chosen from Enabled as it stands at Load. The caller must set
        ' Enabled before showing the form, because later changes do not swap the image.
        If (ButtonPrecedant.Enabled = False) Then
            ButtonPrecedant.BackgroundImage = Image.FromFile((FormMenuGENE.sGlobalDirectoryPathImage & "\PictureFlecheHautGris.jpg").Replace("\"c, IO.Path.DirectorySeparatorChar))
        Else
            ButtonPrecedant.BackgroundImage = Image.FromFile((FormMenuGENE.sGlobalDirectoryPathImage & "\PictureFlecheHautBleu.jpg").Replace("\"c, IO.Path.DirectorySeparatorChar))
        End If
        ButtonPrecedant.BackgroundImageLayout = ImageLayout.Center
    End Sub

    Private Sub ButtonSuivant_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If (ButtonSuivant.Enabled = False) Then
            ButtonSuivant.BackgroundImage = Image.FromFile((FormMenuGENE.sGlobalDirectoryPathImage & "\PictureFlecheBasGris.jpg").Replace("\"c, IO.Path.DirectorySeparatorChar))
        Else
            ButtonSuivant.BackgroundImage = Image.FromFile((FormMenuGENE.sGlobalDirectoryPathImage & "\PictureFlecheBasBleu.jpg").Replace("\"c, IO.Path.DirectorySeparatorChar))
        End If
        ButtonSuivant.BackgroundImageLayout = ImageLayout.Center
    End Sub

    Private Sub FormQCM_FormClosing(ByVal sender As System.Object, _
                                    ByVal e As System.Windows.Forms.FormClosingEventArgs) _
                                    Handles Me.FormClosing
        FormCoursePoint.Activate()
    End Sub

    Private Sub FormQCM_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ReleaseBackgroundImage(ButtonExit, ButtonPrecedant, ButtonSuivant)
    End Sub


    Private Sub RichTextBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RichTextBox.Click
        If Not IsSel Then
            RichTextBox.SelectAll()
            IsSel = True
        End If
    End Sub

    Private Sub RichTextBox_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RichTextBox.Enter
        RichTextBox.SelectAll()
    End Sub

    Private Sub RichTextBox_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RichTextBox.Leave
        'Test si vide
        If (String.IsNullOrEmpty(RichTextBox.Text)) Then
            ' An empty box is accepted without an error.
            RichTextBox.Text = ""
            Exit Sub
        End If

        'Test si c'est numérique et integer
        If Not IsNumeric(RichTextBox.Text) Then
            MessageBox.Show("ERROR 01003 : Valeur numérique obligatoire", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            RichTextBox.Focus()
            RichTextBox.Select()
            Exit Sub
        End If

        'Test si c'est de 0 à 99
        If (Math.Round(CDbl(RichTextBox.Text)) >= 0 And Math.Round(CDbl(RichTextBox.Text)) <= 99) Then
            RichTextBox.Text = Format(CInt(RichTextBox.Text), "0")
            RichTextBox.SelectionAlignment = HorizontalAlignment.Center
            ' The next click will select the whole text.
            IsSel = False
        Else
            MessageBox.Show("ERROR 01003 : Valeur numérique doit être entre 0 et 99", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            RichTextBox.Focus()
            RichTextBox.Select()
        End If
    End Sub


    Private Sub ButtonExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonExit.Click
        ' An empty code means exit.
        strValue = ""
        Me.Close()
    End Sub

    Private Sub ButtonPrecedant_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrecedant.Click
        strValue = "AVANT"
        Me.Close()
    End Sub

    Private Sub ButtonSuivant_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSuivant.Click
        strValue = "APRES"
        Me.Close()
    End Sub

End Class
