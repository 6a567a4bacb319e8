''' <summary>
''' FormMECA collects three padded numeric entries (RichTextBoxMM and RichTextBoxSS from 0 to 59,
''' RichTextBoxCCC from 0 to 999) and reports which button closed it through MyTextValue. The Load
''' handlers set tooltips, centre the boxes, focus RichTextBoxMM and load button images from the
''' folder held in FormMenuGENE.sGlobalDirectoryPathImage. Each box is checked and zero-padded on
''' Leave. The IsSel flag, shared by the three boxes, lets the first click after a valid entry
''' select the whole text. strValue is cleared on Load and set by the buttons, closing hands
''' activation to FormCourseChrono, and FormClosed releases the button images.
''' </summary>
Public Class FormMECA

	''' <summary>
	''' Holds "" after Load or Exit, "AVANT" after ButtonPrecedant and "APRES" after ButtonSuivant,
	''' so the caller reads it through MyTextValue once the form has closed.
	''' </summary>
	Dim strValue As String
	''' <summary>
	''' Shared by all three boxes: a valid Leave sets it False, the next Click on any box selects
	''' all its text and sets it back to True, so later clicks only place the caret.
	''' </summary>
	Dim IsSel As Boolean = True

	' Use a public property to return the string.

	Public ReadOnly Property MyTextValue() As String

		Get
			' Before Load runs, strValue is still Nothing rather than an empty string.
			Return strValue
		End Get
	End Property
	Private Sub FormMeca_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load 'OK

		'Positionne le Form au Centre de l'Ecran 
		Me.Activate() : Me.CenterToScreen() 'OK
		'Declaration des Tooltip

		ToolTip1.SetToolTip(ButtonPrecedant, "Coureur Précédant") : ToolTip2.SetToolTip(ButtonSuivant, "Coureur Suivant") : ToolTip3.SetToolTip(ButtonExit, "Quitter la saisie") ' Tooltips - Button
		ToolTip4.SetToolTip(CheckBox15sBMP, "Blocage mal positionné : 15’’") : ToolTip5.SetToolTip(CheckBox15sBMS, "Blocage mal serré : 15’’") : ToolTip6.SetToolTip(CheckBox15sRNS, "Roue non serrée : 15’’") : ToolTip7.SetToolTip(CheckBox15sRMMS, "Roue montée dans le mauvais sens : 15’’") : ToolTip8.SetToolTip(CheckBox60sRNM, "Roue non montée : 1’") 'Tooltips - CheckBox

		' Closing with the window's own close box sets no value, so the caller then gets this
		' empty string.
		strValue = "" 'RAZ chaine pour retour méthode

	End Sub

	''' <summary>
	''' Centres the text in the five boxes and focuses RichTextBoxMM so that typing starts there.
	''' </summary>
	Private Sub RichTextBoxMM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load 'OK

		' Center 
		RichTextBoxDossard.SelectionAlignment = HorizontalAlignment.Center : RichTextBoxCoureur.SelectionAlignment = HorizontalAlignment.Center : RichTextBoxMM.SelectionAlignment = HorizontalAlignment.Center : RichTextBoxSS.SelectionAlignment = HorizontalAlignment.Center : RichTextBoxCCC.SelectionAlignment = HorizontalAlignment.Center
		'Focus sur ce contrôle
		RichTextBoxMM.Focus() : RichTextBoxMM.Select()

	End Sub

	Private Sub ButtonExit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load 'OK

		'Chargement Image sur Button

		ButtonExit.BackgroundImage = Image.FromFile((My.Forms.FormMenuGENE.sGlobalDirectoryPathImage + "\Exit.jpg").Replace("\"c, IO.Path.DirectorySeparatorChar))
		ButtonExit.BackgroundImageLayout = ImageLayout.Center 'Change Layout

	End Sub

	Private Sub ButtonPrecedant_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load 'OK

		'Chargement Image sur Button

		If ButtonPrecedant.Enabled = False Then ButtonPrecedant.BackgroundImage = Image.FromFile((My.Forms.FormMenuGENE.sGlobalDirectoryPathImage + "\PictureFlecheHautGris.jpg").Replace("\"c, IO.Path.DirectorySeparatorChar)) Else ButtonPrecedant.BackgroundImage = Image.FromFile((My.Forms.FormMenuGENE.sGlobalDirectoryPathImage + "\PictureFlecheHautBleu.jpg").Replace("\"c, IO.Path.DirectorySeparatorChar))
		ButtonPrecedant.BackgroundImageLayout = ImageLayout.Center 'Change Layout

	End Sub

	Private Sub ButtonSuivant_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load 'OK

		'Chargement Image sur Button

		If ButtonSuivant.Enabled = False Then ButtonSuivant.BackgroundImage = Image.FromFile((My.Forms.FormMenuGENE.sGlobalDirectoryPathImage + "\PictureFlecheBasGris.jpg").Replace("\"c, IO.Path.DirectorySeparatorChar)) Else ButtonSuivant.BackgroundImage = Image.FromFile((My.Forms.FormMenuGENE.sGlobalDirectoryPathImage + "\PictureFlecheBasBleu.jpg").Replace("\"c, IO.Path.DirectorySeparatorChar))
		ButtonSuivant.BackgroundImageLayout = ImageLayout.Center 'Change Layout

	End Sub

	''' <summary>
	''' The three buttons passed here are the ones whose images were loaded from files.
	''' </summary>
	Private Sub FormMeca_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed

		'Libération des images chargées sur les Buttons
		ReleaseBackgroundImage(ButtonExit, ButtonPrecedant, ButtonSuivant)

	End Sub

	Private Sub FormMeca_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

		' Whichever way the form closes, activation returns to FormCourseChrono.
		My.Forms.FormCourseChrono.Activate()


	End Sub

	Private Sub RichTextBoxMM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RichTextBoxMM.Click 'OK

		'Validation du text complet

		If IsSel = False Then RichTextBoxMM.SelectAll() : IsSel = True

	End Sub

	Private Sub RichTextBoxMM_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RichTextBoxMM.Enter 'OK

		'Validation du text complet
		RichTextBoxMM.SelectAll()

	End Sub

	Private Sub RichTextBoxMM_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RichTextBoxMM.Leave 'OK

		' An empty box becomes "00", so it passes the numeric check and is stored as zero.
		If String.IsNullOrEmpty(RichTextBoxMM.Text) = True Then
			RichTextBoxMM.Text = "00"

		End If

		'Contrôle numérique
		If IsNumeric(RichTextBoxMM.Text) = False Then

			' On non-numeric text the error is shown and focus is sent back to the box so the
			' entry can be corrected.
			MessageBox.Show("ERROR 01003 : Valeur numérique obligatoire", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
			RichTextBoxMM.Focus()
			RichTextBoxMM.Select()

		Else

			'Contrôle Max et Min de la valeur saisie
			If Math.Round(CType(RichTextBoxMM.Text, Double)) >= 0 And Math.Round(CType(RichTextBoxMM.Text, Double)) <= (60 - 1) Then
				' The value is rounded before the range test, and CType to Integer rounds half to
				' even. For example, "7" becomes "07", "12.5" becomes "12", "58.5" becomes "58",
				' "-0.4" rounds to 0 and is accepted as "00", and "59.5" rounds to 60 and is
				' rejected.
				RichTextBoxMM.Text = Format(CType(RichTextBoxMM.Text, Integer), "00")
				RichTextBoxMM.SelectionAlignment = HorizontalAlignment.Center
				' Arms the select-all behaviour for the next click into any of the three boxes.
				IsSel = False
			Else
				MessageBox.Show("ERROR 01003 : Valeur numérique doit être entre 0 et 59 ", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
				RichTextBoxMM.Focus()
				RichTextBoxMM.Select()
			End If

		End If

	End Sub

	Private Sub RichTextBoxSS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RichTextBoxSS.Click 'OK

		'Validation du text complet

		If IsSel = False Then RichTextBoxSS.SelectAll() : IsSel = True

	End Sub

	Private Sub RichTextBoxSS_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RichTextBoxSS.Enter 'OK

		'Validation du text complet
		RichTextBoxSS.SelectAll()

	End Sub

	Private Sub RichTextBoxSS_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RichTextBoxSS.Leave 'OK

		' Same rule as RichTextBoxMM: empty text counts as "00".
		If String.IsNullOrEmpty(RichTextBoxSS.Text) = True Then
			RichTextBoxSS.Text = "00"

		End If
		'Contrôle numérique
		If IsNumeric(RichTextBoxSS.Text) = False Then

			MessageBox.Show("ERROR 01003 : Valeur numérique obligatoire", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
			RichTextBoxSS.Focus()
			RichTextBoxSS.Select()

		Else

			'Contrôle Max et Min de la valeur saisie
			If Math.Round(CType(RichTextBoxSS.Text, Double)) >= 0 And Math.Round(CType(RichTextBoxSS.Text, Double)) <= (60 - 1) Then

				' Same rounding and padding as RichTextBoxMM, so "3" is shown as "03" and "59.6"
				' is refused.
				RichTextBoxSS.Text = Format(CType(RichTextBoxSS.Text, Integer), "00")
				RichTextBoxSS.SelectionAlignment = HorizontalAlignment.Center
				IsSel = False

			Else

				MessageBox.Show("ERROR 01003 : Valeur numérique doit être entre 0 et 59 ", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
				RichTextBoxSS.Focus()
				RichTextBoxSS.Select()

			End If

		End If

	End Sub

	Private Sub RichTextBoxCCC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RichTextBoxCCC.Click 'OK

		'Validation du text complet

		If IsSel = False Then RichTextBoxCCC.SelectAll() : IsSel = True

	End Sub

	Private Sub RichTextBoxCCC_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RichTextBoxCCC.Enter 'OK

		'Validation du text complet
		RichTextBoxCCC.SelectAll()

	End Sub

	Private Sub RichTextBoxCCC_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RichTextBoxCCC.Leave 'OK

		If String.IsNullOrEmpty(RichTextBoxCCC.Text) = True Then
			' This box uses three digits, so empty text becomes "000".
			RichTextBoxCCC.Text = "000"
		End If

		'Contrôle numérique
		If IsNumeric(RichTextBoxCCC.Text) = False Then

			MessageBox.Show("ERROR 01003 : Valeur numérique obligatoire", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
			RichTextBoxCCC.Focus()
			RichTextBoxCCC.Select()

		Else

			'Contrôle Max et Min de la valeur saisie
			If Math.Round(CType(RichTextBoxCCC.Text, Double)) >= 0 And Math.Round(CType(RichTextBoxCCC.Text, Double)) <= (1000 - 1) Then
				' The range here is 0 to 999. For example, "5" becomes "005", "42.5" becomes
				' "042", and "999.6" rounds to 1000 and is refused.
				RichTextBoxCCC.Text = Format(CType(RichTextBoxCCC.Text, Integer), "000")
				RichTextBoxCCC.SelectionAlignment = HorizontalAlignment.Center
				IsSel = False
			Else
				MessageBox.Show("ERROR 01003 : Valeur numérique doit être entre 0 et 999 ", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
				RichTextBoxCCC.Focus()
				RichTextBoxCCC.Select()
			End If

		End If

	End Sub

	Private Sub ButtonExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonExit.Click

		'Fermeture du FORM
		strValue = ""
		' strValue stays "" so that the caller sees no move to another record.
		Me.Close()

	End Sub

	Private Sub ButtonPrecedant_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrecedant.Click

		'Fermeture du FORM
		strValue = "AVANT"
		' The caller reads "AVANT" through MyTextValue after the form closes.
		Me.Close()

	End Sub

	Private Sub ButtonSuivant_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSuivant.Click

		'Fermeture du FORM
		strValue = "APRES"
		' The caller reads "APRES" through MyTextValue after the form closes.
		Me.Close()

	End Sub

End Class
