''' <summary>
''' Collects one runner's time as minutes, seconds and thousandths, plus three further numeric
''' fields, and lets the caller move to the previous or next runner. Each Leave handler checks its
''' box: an empty box gets a zero default, and non-numeric or out-of-range text shows an error and
''' returns focus to the box. A single IsSel flag is shared by the six input boxes, so
''' select-all-on-click behaviour depends on the last box that passed validation. The caller reads
''' MyTextValue after the form closes: "AVANT" for previous, "APRES" for next, empty for the exit
''' button or any other way of closing.
''' </summary>
Public Class FormJeux
    Private strValue As String
    Public ReadOnly Property MyTextValue() As String
        Get
            Return strValue
        End Get
    End Property

    Private Sub FormJeux_Load(sender As Object, e As EventArgs) Handles Me.Load

        Me.Activate()
        Me.CenterToScreen()

        'Les infobulles
        ToolTip1.SetToolTip(ButtonPrecedant, "Coureur Précédant")
        ToolTip2.SetToolTip(ButtonSuivant, "Coureur Suivant")
        ToolTip3.SetToolTip(ButtonExit, "Quitter la saisie")

        ' Reset on every load, so closing with the window's own close box leaves MyTextValue
        ' empty, the same as the exit button.
        strValue = ""

    End Sub

    ''' <summary>
    ''' Runs on the form's Load event like the other *_Load handlers, despite its name.
    ''' </summary>
    Private Sub RichTextBoxMM_Load(sender As Object, e As EventArgs) Handles Me.Load

        'Centre l'affichage dans la zone de textes
        RichTextBoxDossard.SelectionAlignment() = HorizontalAlignment.Center
        RichTextBoxCoureur.SelectionAlignment() = HorizontalAlignment.Center
        RichTextBoxMM.SelectionAlignment() = HorizontalAlignment.Center
        RichTextBoxSS.SelectionAlignment() = HorizontalAlignment.Center
        RichTextBoxCCC.SelectionAlignment() = HorizontalAlignment.Center
        RichTextBox5S.SelectionAlignment() = HorizontalAlignment.Center
        RichTextBox10S.SelectionAlignment() = HorizontalAlignment.Center
        RichTextBox30S.SelectionAlignment() = HorizontalAlignment.Center

        'Sélection de la RichTextBox pour démarrer.
        RichTextBoxMM.Focus()
        RichTextBoxMM.Select()

    End Sub

    Private Sub ButtonExit_Load(sender As Object, e As EventArgs) Handles Me.Load

        'Les images
        ButtonExit.BackgroundImage = Image.FromFile((FormMenuGENE.sGlobalDirectoryPathImage + "\" + "Exit" + ".jpg").Replace("\"c, IO.Path.DirectorySeparatorChar))
        ButtonExit.BackgroundImageLayout = ImageLayout.Center

    End Sub

    Private Sub ButtonPrecedant_Load(sender As Object, e As EventArgs) Handles Me.Load

        'Les flèches
        If ButtonPrecedant.Enabled = False Then
            ButtonPrecedant.BackgroundImage = Image.FromFile((FormMenuGENE.sGlobalDirectoryPathImage + "\" + "PictureFlecheHautGris" + ".jpg").Replace("\"c, IO.Path.DirectorySeparatorChar))
        Else
            ButtonPrecedant.BackgroundImage = Image.FromFile((FormMenuGENE.sGlobalDirectoryPathImage + "\" + "PictureFlecheHautBleu" + ".jpg").Replace("\"c, IO.Path.DirectorySeparatorChar))
        End If


        ButtonPrecedant.BackgroundImageLayout = ImageLayout.Center

    End Sub

    Private Sub ButtonSuivant_Load(sender As Object, e As EventArgs) Handles Me.Load

        'Flèches
        If ButtonSuivant.Enabled = False Then
            ButtonSuivant.BackgroundImage = Image.FromFile((FormMenuGENE.sGlobalDirectoryPathImage + "\" + "PictureFlecheBasGris" + ".jpg").Replace("\"c, IO.Path.DirectorySeparatorChar))
        Else
            ButtonSuivant.BackgroundImage = Image.FromFile((FormMenuGENE.sGlobalDirectoryPathImage + "\" + "PictureFlecheBasBleu" + ".jpg").Replace("\"c, IO.Path.DirectorySeparatorChar))
        End If

        ButtonSuivant.BackgroundImageLayout = ImageLayout.Center

    End Sub

    Private Sub FormJeux_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        'Fermeture de la fenètre JEUX
        FormCourseChrono.Activate()

    End Sub

    Private Sub FormJeux_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        ' Done in FormClosed rather than FormClosing, so the images are handed over only once the
        ' form is really closing and its buttons are no longer shown.
        ReleaseBackgroundImage(ButtonExit, ButtonPrecedant, ButtonSuivant)

    End Sub

    'Saisie libre COUREUR-1
    Private IsSel As Boolean = True

    Private Sub RichTextBoxMM_Click(sender As Object, e As EventArgs) Handles RichTextBoxMM.Click

        If IsSel = False Then
            RichTextBoxMM.SelectAll()
            IsSel = True
        End If

    End Sub
    Private Sub RichTextBoxMM_Enter(sender As Object, e As EventArgs) Handles RichTextBoxMM.Enter

        ' Entering by Tab or by Focus() always selects everything, so typing replaces the old
        ' value.
        RichTextBoxMM.SelectAll()

    End Sub
    Private Sub RichTextBoxMM_Leave(sender As Object, e As EventArgs) Handles RichTextBoxMM.Leave

        ' An empty box counts as zero minutes and then passes the checks below.
        If String.IsNullOrEmpty(RichTextBoxMM.Text) Then
            RichTextBoxMM.Text = "00"
        End If

        If IsNumeric(RichTextBoxMM.Text) = False Then
            MessageBox.Show("ERROR 01003 : Valeur numérique obligatoire", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Focus is put back in the box, so the user stays in it until the value is valid.
            RichTextBoxMM.Focus()
            RichTextBoxMM.Select()
        Else
            ' IsNumeric also accepts decimals, and they are rounded, so "12.6" is tested and
            ' stored as 13.
            If Math.Round(CDbl(RichTextBoxMM.Text)) >= 0 And Math.Round(CDbl(RichTextBoxMM.Text)) <= 59 Then
                ' Pads to two digits, e.g. "7" becomes "07" and "" becomes "00".
                RichTextBoxMM.Text = Format(CInt(RichTextBoxMM.Text), "00")
                RichTextBoxMM.SelectionAlignment() = HorizontalAlignment.Center
                ' The value is valid, so the next click in any box will select all of its text.
                IsSel = False
            Else
                MessageBox.Show("ERROR 01003 : Valeur numérique doit être entre 0 et 59 ", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                RichTextBoxMM.Focus()
                RichTextBoxMM.Select()
            End If
        End If
    End Sub

    Private Sub RichTextBoxSS_Click(sender As Object, e As EventArgs) Handles RichTextBoxSS.Click

        If IsSel = False Then
            RichTextBoxSS.SelectAll()
            IsSel = True
        End If

    End Sub
    Private Sub RichTextBoxSS_Enter(sender As Object, e As EventArgs) Handles RichTextBoxSS.Enter

        RichTextBoxSS.SelectAll()

    End Sub
    Private Sub RichTextBoxSS_Leave(sender As Object, e As EventArgs) Handles RichTextBoxSS.Leave

        ' Same rules as the minutes box, with the range 0 to 59 for seconds.
        If String.IsNullOrEmpty(RichTextBoxSS.Text) Then
            RichTextBoxSS.Text = "00"
        End If

        If IsNumeric(RichTextBoxSS.Text) = False Then
            MessageBox.Show("ERROR 01003 : Valeur numérique obligatoire", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            RichTextBoxSS.Focus()
            RichTextBoxSS.Select()
        Else
            If Math.Round(CDbl(RichTextBoxSS.Text)) >= 0 And Math.Round(CDbl(RichTextBoxSS.Text)) <= 59 Then
                ' Pads to two digits, e.g. "5" becomes "05".
                RichTextBoxSS.Text = Format(CInt(RichTextBoxSS.Text), "00")
                RichTextBoxSS.SelectionAlignment() = HorizontalAlignment.Center
                IsSel = False
            Else
                MessageBox.Show("ERROR 01003 : Valeur numérique doit être entre 0 et 59 ", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                RichTextBoxSS.Focus()
                RichTextBoxSS.Select()
            End If
        End If
    End Sub

    Private Sub RichTextBoxCCC_Click(sender As Object, e As EventArgs) Handles RichTextBoxCCC.Click

        If IsSel = False Then
            RichTextBoxCCC.SelectAll()
            IsSel = True
        End If

    End Sub
    Private Sub RichTextBoxCCC_Enter(sender As Object, e As EventArgs) Handles RichTextBoxCCC.Enter

        RichTextBoxCCC.SelectAll()

    End Sub
    Private Sub RichTextBoxCCC_Leave(sender As Object, e As EventArgs) Handles RichTextBoxCCC.Leave

        ' The thousandths box defaults to "000" and accepts 0 to 999.
        If String.IsNullOrEmpty(RichTextBoxCCC.Text) Then
            RichTextBoxCCC.Text = "000"
        End If

        If IsNumeric(RichTextBoxCCC.Text) = False Then
            MessageBox.Show("ERROR 01003 : Valeur numérique obligatoire", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            RichTextBoxCCC.Focus()
            RichTextBoxCCC.Select()
        Else
            If Math.Round(CDbl(RichTextBoxCCC.Text)) >= 0 And Math.Round(CDbl(RichTextBoxCCC.Text)) <= 999 Then
                ' Pads to three digits, e.g. "5" becomes "005" and "42" becomes "042".
                RichTextBoxCCC.Text = Format(CInt(RichTextBoxCCC.Text), "000")
                RichTextBoxCCC.SelectionAlignment() = HorizontalAlignment.Center
                IsSel = False
            Else
                MessageBox.Show("ERROR 01003 : Valeur numérique doit être entre 0 et 999 ", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                RichTextBoxCCC.Focus()
                RichTextBoxCCC.Select()
            End If
        End If

    End Sub

    Private Sub RichTextBox5S_Click(sender As Object, e As EventArgs) Handles RichTextBox5S.Click

        If IsSel = False Then
            RichTextBox5S.SelectAll()
            IsSel = True
        End If

    End Sub
    Private Sub RichTextBox5S_Enter(sender As Object, e As EventArgs) Handles RichTextBox5S.Enter

        RichTextBox5S.SelectAll()

    End Sub
    Private Sub RichTextBox5S_Leave(sender As Object, e As EventArgs) Handles RichTextBox5S.Leave

        ' The three lower fields default to "0" and are only checked for being numeric. They have
        ' no range check and are not reformatted, so "2.5" stays as typed.
        If String.IsNullOrEmpty(RichTextBox5S.Text) Then
            RichTextBox5S.Text = "0"
        End If

        If IsNumeric(RichTextBox5S.Text) = False Then
            MessageBox.Show("ERROR 01003 : Valeur numérique obligatoire", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            RichTextBox5S.Focus()
            RichTextBox5S.Select()
        Else
            ' A numeric value clears IsSel, the same as a valid time field.
            IsSel = False
        End If

    End Sub

    Private Sub RichTextBox10S_Click(sender As Object, e As EventArgs) Handles RichTextBox10S.Click

        If IsSel = False Then
            RichTextBox10S.SelectAll()
            IsSel = True
        End If

    End Sub
    Private Sub RichTextBox10S_Enter(sender As Object, e As EventArgs) Handles RichTextBox10S.Enter

        RichTextBox10S.SelectAll()

    End Sub
    Private Sub RichTextBox10S_Leave(sender As Object, e As EventArgs) Handles RichTextBox10S.Leave

        If String.IsNullOrEmpty(RichTextBox10S.Text) Then
            ' Same numeric-only check as the 5S box, with the same "0" default.
            RichTextBox10S.Text = "0"
        End If

        If IsNumeric(RichTextBox10S.Text) = False Then
            MessageBox.Show("ERROR 01003 : Valeur numérique obligatoire", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            RichTextBox10S.Focus()
            RichTextBox10S.Select()
        Else
            IsSel = False
        End If

    End Sub

    Private Sub RichTextBox30S_Click(sender As Object, e As EventArgs) Handles RichTextBox30S.Click

        If IsSel = False Then
            RichTextBox30S.SelectAll()
            IsSel = True
        End If

    End Sub
    Private Sub RichTextBox30S_Enter(sender As Object, e As EventArgs) Handles RichTextBox30S.Enter

        RichTextBox30S.SelectAll()

    End Sub
    Private Sub RichTextBox30S_Leave(sender As Object, e As EventArgs) Handles RichTextBox30S.Leave

        If String.IsNullOrEmpty(RichTextBox30S.Text) Then
            ' Same numeric-only check as the 5S box, with the same "0" default.
            RichTextBox30S.Text = "0"
        End If

        If IsNumeric(RichTextBox30S.Text) = False Then
            MessageBox.Show("ERROR 01003 : Valeur numérique obligatoire", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            RichTextBox30S.Focus()
            RichTextBox30S.Select()
        Else
            IsSel = False
        End If

    End Sub

    Private Sub ButtonExit_Click(sender As Object, e As EventArgs) Handles ButtonExit.Click

        ' An empty result tells the caller to stop moving between runners.
        strValue = ""
        Me.Close()

    End Sub

    Private Sub ButtonPrecedant_Click(sender As Object, e As EventArgs) Handles ButtonPrecedant.Click

        ' "AVANT" tells the caller to show the previous runner once this form has closed.
        strValue = "AVANT"
        Me.Close()

    End Sub

    Private Sub ButtonSuivant_Click(sender As Object, e As EventArgs) Handles ButtonSuivant.Click

        ' "APRES" tells the caller to show the next runner once this form has closed.
        strValue = "APRES"
        Me.Close()

    End Sub
End Class
