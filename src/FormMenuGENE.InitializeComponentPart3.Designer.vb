Imports Microsoft.VisualBasic.CallType
Imports System.String
Imports System.Windows.Forms



Partial Public Class FormMenuGENE
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        '
        'CheckBox_PISTE_S_PO_SCRATCH
        '
        Me.CheckBox_PISTE_S_PO_SCRATCH.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_S_PO_SCRATCH.TabIndex = 26
        Me.CheckBox_PISTE_S_PO_SCRATCH.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_PO_POINTS
        '
        Me.CheckBox_PISTE_PO_POINTS.AutoSize = True
        Me.CheckBox_PISTE_PO_POINTS.Location = New System.Drawing.Point(388, 42)
        Me.CheckBox_PISTE_PO_POINTS.Name = "CheckBox_PISTE_PO_POINTS"
        Me.CheckBox_PISTE_PO_POINTS.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_PO_POINTS.TabIndex = 25
        Me.CheckBox_PISTE_PO_POINTS.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_S_PO_POINTS
        '
        Me.CheckBox_PISTE_S_PO_POINTS.AutoSize = True
        Me.CheckBox_PISTE_S_PO_POINTS.Location = New System.Drawing.Point(373, 42)
        Me.CheckBox_PISTE_S_PO_POINTS.Name = "CheckBox_PISTE_S_PO_POINTS"
        Me.CheckBox_PISTE_S_PO_POINTS.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_S_PO_POINTS.TabIndex = 24
        Me.CheckBox_PISTE_S_PO_POINTS.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_PO_VITESSE
        '
        Me.CheckBox_PISTE_PO_VITESSE.AutoSize = True
        Me.CheckBox_PISTE_PO_VITESSE.Location = New System.Drawing.Point(346, 42)
        Me.CheckBox_PISTE_PO_VITESSE.Name = "CheckBox_PISTE_PO_VITESSE"
        Me.CheckBox_PISTE_PO_VITESSE.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_PO_VITESSE.TabIndex = 23
        Me.CheckBox_PISTE_PO_VITESSE.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_PO_ROUTE
        '
        Me.CheckBox_ROUTE_PO_ROUTE.AutoSize = True
        Me.CheckBox_ROUTE_PO_ROUTE.Location = New System.Drawing.Point(205, 42)
        Me.CheckBox_ROUTE_PO_ROUTE.Name = "CheckBox_ROUTE_PO_ROUTE"
        Me.CheckBox_ROUTE_PO_ROUTE.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_PO_ROUTE.TabIndex = 22
        Me.CheckBox_ROUTE_PO_ROUTE.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_S_PO_ROUTE
        '
        Me.CheckBox_ROUTE_S_PO_ROUTE.AutoSize = True
        Me.CheckBox_ROUTE_S_PO_ROUTE.Location = New System.Drawing.Point(190, 42)
        Me.CheckBox_ROUTE_S_PO_ROUTE.Name = "CheckBox_ROUTE_S_PO_ROUTE"
        Me.CheckBox_ROUTE_S_PO_ROUTE.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_S_PO_ROUTE.TabIndex = 21
        Me.CheckBox_ROUTE_S_PO_ROUTE.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_PO_VITESSE_P
        '
        Me.CheckBox_ROUTE_PO_VITESSE_P.AutoSize = True
        Me.CheckBox_ROUTE_PO_VITESSE_P.Location = New System.Drawing.Point(163, 42)
        Me.CheckBox_ROUTE_PO_VITESSE_P.Name = "CheckBox_ROUTE_PO_VITESSE_P"
        Me.CheckBox_ROUTE_PO_VITESSE_P.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_PO_VITESSE_P.TabIndex = 20
        Me.CheckBox_ROUTE_PO_VITESSE_P.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_PO_VITESSE_T
        '
        Me.CheckBox_ROUTE_PO_VITESSE_T.AutoSize = True
        Me.CheckBox_ROUTE_PO_VITESSE_T.Location = New System.Drawing.Point(136, 42)
        Me.CheckBox_ROUTE_PO_VITESSE_T.Name = "CheckBox_ROUTE_PO_VITESSE_T"
        Me.CheckBox_ROUTE_PO_VITESSE_T.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_PO_VITESSE_T.TabIndex = 19
        Me.CheckBox_ROUTE_PO_VITESSE_T.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_PO_CYCLO_P
        '
        Me.CheckBox_ROUTE_PO_CYCLO_P.AutoSize = True
        Me.CheckBox_ROUTE_PO_CYCLO_P.Location = New System.Drawing.Point(109, 42)
        Me.CheckBox_ROUTE_PO_CYCLO_P.Name = "CheckBox_ROUTE_PO_CYCLO_P"
        Me.CheckBox_ROUTE_PO_CYCLO_P.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_PO_CYCLO_P.TabIndex = 18
        Me.CheckBox_ROUTE_PO_CYCLO_P.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_PO_CYCLO_T
        '
        Me.CheckBox_ROUTE_PO_CYCLO_T.AutoSize = True
        Me.CheckBox_ROUTE_PO_CYCLO_T.Location = New System.Drawing.Point(82, 42)
        Me.CheckBox_ROUTE_PO_CYCLO_T.Name = "CheckBox_ROUTE_PO_CYCLO_T"
        Me.CheckBox_ROUTE_PO_CYCLO_T.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_PO_CYCLO_T.TabIndex = 17
        Me.CheckBox_ROUTE_PO_CYCLO_T.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_PO_JEUX
        '
        Me.CheckBox_ROUTE_PO_JEUX.AutoSize = True
        Me.CheckBox_ROUTE_PO_JEUX.Location = New System.Drawing.Point(3, 42)
        Me.CheckBox_ROUTE_PO_JEUX.Name = "CheckBox_ROUTE_PO_JEUX"
        Me.CheckBox_ROUTE_PO_JEUX.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_PO_JEUX.TabIndex = 16
        Me.CheckBox_ROUTE_PO_JEUX.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_PL_ELIMINATION
        '
        Me.CheckBox_PISTE_PL_ELIMINATION.AutoSize = True
        Me.CheckBox_PISTE_PL_ELIMINATION.Location = New System.Drawing.Point(472, 22)
        Me.CheckBox_PISTE_PL_ELIMINATION.Name = "CheckBox_PISTE_PL_ELIMINATION"
        Me.CheckBox_PISTE_PL_ELIMINATION.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_PL_ELIMINATION.TabIndex = 15
        Me.CheckBox_PISTE_PL_ELIMINATION.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_S_PL_ELIMINATION
        '
        Me.CheckBox_PISTE_S_PL_ELIMINATION.AutoSize = True
        Me.CheckBox_PISTE_S_PL_ELIMINATION.Location = New System.Drawing.Point(457, 22)
        Me.CheckBox_PISTE_S_PL_ELIMINATION.Name = "CheckBox_PISTE_S_PL_ELIMINATION"
        Me.CheckBox_PISTE_S_PL_ELIMINATION.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_S_PL_ELIMINATION.TabIndex = 14
        Me.CheckBox_PISTE_S_PL_ELIMINATION.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_PL_SCRATCH
        '
        Me.CheckBox_PISTE_PL_SCRATCH.AutoSize = True
        Me.CheckBox_PISTE_PL_SCRATCH.Location = New System.Drawing.Point(430, 22)
        Me.CheckBox_PISTE_PL_SCRATCH.Name = "CheckBox_PISTE_PL_SCRATCH"
        Me.CheckBox_PISTE_PL_SCRATCH.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_PL_SCRATCH.TabIndex = 13
        Me.CheckBox_PISTE_PL_SCRATCH.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_S_PL_SCRATCH
        '
        Me.CheckBox_PISTE_S_PL_SCRATCH.AutoSize = True
        Me.CheckBox_PISTE_S_PL_SCRATCH.Location = New System.Drawing.Point(415, 22)
        Me.CheckBox_PISTE_S_PL_SCRATCH.Name = "CheckBox_PISTE_S_PL_SCRATCH"
        Me.CheckBox_PISTE_S_PL_SCRATCH.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_S_PL_SCRATCH.TabIndex = 12
        Me.CheckBox_PISTE_S_PL_SCRATCH.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_PL_POINTS
        '
        Me.CheckBox_PISTE_PL_POINTS.AutoSize = True
        Me.CheckBox_PISTE_PL_POINTS.Location = New System.Drawing.Point(388, 22)
        Me.CheckBox_PISTE_PL_POINTS.Name = "CheckBox_PISTE_PL_POINTS"
        Me.CheckBox_PISTE_PL_POINTS.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_PL_POINTS.TabIndex = 11
        Me.CheckBox_PISTE_PL_POINTS.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_S_PL_POINTS
        '
        Me.CheckBox_PISTE_S_PL_POINTS.AutoSize = True
        Me.CheckBox_PISTE_S_PL_POINTS.Location = New System.Drawing.Point(373, 22)
        Me.CheckBox_PISTE_S_PL_POINTS.Name = "CheckBox_PISTE_S_PL_POINTS"
        Me.CheckBox_PISTE_S_PL_POINTS.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_S_PL_POINTS.TabIndex = 10
        Me.CheckBox_PISTE_S_PL_POINTS.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_PL_VITESSE
        '
        Me.CheckBox_PISTE_PL_VITESSE.AutoSize = True
        Me.CheckBox_PISTE_PL_VITESSE.Location = New System.Drawing.Point(346, 22)
        Me.CheckBox_PISTE_PL_VITESSE.Name = "CheckBox_PISTE_PL_VITESSE"
        Me.CheckBox_PISTE_PL_VITESSE.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_PL_VITESSE.TabIndex = 9
        Me.CheckBox_PISTE_PL_VITESSE.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_PL_ROUTE
        '
        Me.CheckBox_ROUTE_PL_ROUTE.AutoSize = True
        Me.CheckBox_ROUTE_PL_ROUTE.Location = New System.Drawing.Point(205, 22)
        Me.CheckBox_ROUTE_PL_ROUTE.Name = "CheckBox_ROUTE_PL_ROUTE"
        Me.CheckBox_ROUTE_PL_ROUTE.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_PL_ROUTE.TabIndex = 8
        Me.CheckBox_ROUTE_PL_ROUTE.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_S_PL_ROUTE
        '
        Me.CheckBox_ROUTE_S_PL_ROUTE.AutoSize = True
        Me.CheckBox_ROUTE_S_PL_ROUTE.Location = New System.Drawing.Point(190, 22)
        Me.CheckBox_ROUTE_S_PL_ROUTE.Name = "CheckBox_ROUTE_S_PL_ROUTE"
        Me.CheckBox_ROUTE_S_PL_ROUTE.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_S_PL_ROUTE.TabIndex = 7
        Me.CheckBox_ROUTE_S_PL_ROUTE.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_PL_VITESSE_P
        '
        Me.CheckBox_ROUTE_PL_VITESSE_P.AutoSize = True
        Me.CheckBox_ROUTE_PL_VITESSE_P.Location = New System.Drawing.Point(163, 22)
        Me.CheckBox_ROUTE_PL_VITESSE_P.Name = "CheckBox_ROUTE_PL_VITESSE_P"
        Me.CheckBox_ROUTE_PL_VITESSE_P.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_PL_VITESSE_P.TabIndex = 6
        Me.CheckBox_ROUTE_PL_VITESSE_P.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_PL_VITESSE_T
        '
        Me.CheckBox_ROUTE_PL_VITESSE_T.AutoSize = True
        Me.CheckBox_ROUTE_PL_VITESSE_T.Location = New System.Drawing.Point(136, 22)
        Me.CheckBox_ROUTE_PL_VITESSE_T.Name = "CheckBox_ROUTE_PL_VITESSE_T"
        Me.CheckBox_ROUTE_PL_VITESSE_T.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_PL_VITESSE_T.TabIndex = 5
        Me.CheckBox_ROUTE_PL_VITESSE_T.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_PL_CYCLO_P
        '
        Me.CheckBox_ROUTE_PL_CYCLO_P.AutoSize = True
        Me.CheckBox_ROUTE_PL_CYCLO_P.Location = New System.Drawing.Point(109, 22)
        Me.CheckBox_ROUTE_PL_CYCLO_P.Name = "CheckBox_ROUTE_PL_CYCLO_P"
        Me.CheckBox_ROUTE_PL_CYCLO_P.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_PL_CYCLO_P.TabIndex = 4
        Me.CheckBox_ROUTE_PL_CYCLO_P.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_PL_CYCLO_T
        '
        Me.CheckBox_ROUTE_PL_CYCLO_T.AutoSize = True
        Me.CheckBox_ROUTE_PL_CYCLO_T.Location = New System.Drawing.Point(82, 22)
        Me.CheckBox_ROUTE_PL_CYCLO_T.Name = "CheckBox_ROUTE_PL_CYCLO_T"
        Me.CheckBox_ROUTE_PL_CYCLO_T.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_PL_CYCLO_T.TabIndex = 3
        Me.CheckBox_ROUTE_PL_CYCLO_T.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_PL_JEUX
        '
        Me.CheckBox_ROUTE_PL_JEUX.AutoSize = True
        Me.CheckBox_ROUTE_PL_JEUX.Location = New System.Drawing.Point(3, 22)
        Me.CheckBox_ROUTE_PL_JEUX.Name = "CheckBox_ROUTE_PL_JEUX"
        Me.CheckBox_ROUTE_PL_JEUX.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_PL_JEUX.TabIndex = 2
        Me.CheckBox_ROUTE_PL_JEUX.UseVisualStyleBackColor = True
        '
        'RadioButtonPiste
        '
        Me.RadioButtonPiste.AutoSize = True
        Me.RadioButtonPiste.Location = New System.Drawing.Point(23, 3)
        Me.RadioButtonPiste.Name = "RadioButtonPiste"
        Me.RadioButtonPiste.Size = New System.Drawing.Size(14, 13)
        Me.RadioButtonPiste.TabIndex = 1
        Me.RadioButtonPiste.UseVisualStyleBackColor = True
        '
        'RadioButtonRoute
        '
        Me.RadioButtonRoute.AutoSize = True
        Me.RadioButtonRoute.Checked = True
        Me.RadioButtonRoute.Location = New System.Drawing.Point(3, 3)
        Me.RadioButtonRoute.Name = "RadioButtonRoute"
        Me.RadioButtonRoute.Size = New System.Drawing.Size(14, 13)
        Me.RadioButtonRoute.TabIndex = 0
        Me.RadioButtonRoute.TabStop = True
        Me.RadioButtonRoute.UseVisualStyleBackColor = True
        '
        'ButtonValEpreuves
        '
        Me.ButtonValEpreuves.Location = New System.Drawing.Point(189, 373)
        Me.ButtonValEpreuves.Name = "ButtonValEpreuves"
        Me.ButtonValEpreuves.Size = New System.Drawing.Size(180, 45)
        Me.ButtonValEpreuves.TabIndex = 5
        Me.ButtonValEpreuves.Text = "Validation Epreuves"
        Me.ButtonValEpreuves.UseVisualStyleBackColor = True
        '
        'ButtonAddDelCoureurs
        '
        Me.ButtonAddDelCoureurs.Location = New System.Drawing.Point(654, 373)
        Me.ButtonAddDelCoureurs.Name = "ButtonAddDelCoureurs"
        Me.ButtonAddDelCoureurs.Size = New System.Drawing.Size(180, 45)
        Me.ButtonAddDelCoureurs.TabIndex = 6
        Me.ButtonAddDelCoureurs.UseVisualStyleBackColor = True
        '
        'ButtonClassClub
        '
        Me.ButtonClassClub.Location = New System.Drawing.Point(221, 566)
        Me.ButtonClassClub.Name = "ButtonClassClub"
        Me.ButtonClassClub.Size = New System.Drawing.Size(180, 45)
        Me.ButtonClassClub.TabIndex = 7
        Me.ButtonClassClub.Text = "Classement Club"
        Me.ButtonClassClub.UseVisualStyleBackColor = True
        '
        'ButtonLockLogiciel
        '
        Me.ButtonLockLogiciel.Location = New System.Drawing.Point(420, 643)
        Me.ButtonLockLogiciel.Name = "ButtonLockLogiciel"
        Me.ButtonLockLogiciel.Size = New System.Drawing.Size(180, 45)
        Me.ButtonLockLogiciel.TabIndex = 9
        Me.ButtonLockLogiciel.UseVisualStyleBackColor = True
        '
        'PictureFleche2
        '
        Me.PictureFleche2.ErrorImage = Nothing
        Me.PictureFleche2.Location = New System.Drawing.Point(372, 409)
        Me.PictureFleche2.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureFleche2.Name = "PictureFleche2"
        Me.PictureFleche2.Size = New System.Drawing.Size(45, 16)
        Me.PictureFleche2.TabIndex = 10
        Me.PictureFleche2.TabStop = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuSecours, Me.ToolStripMenuPrinter})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(994, 24)
        Me.MenuStrip1.TabIndex = 17
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripMenuSecours
        '
        Me.ToolStripMenuSecours.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripMenuSecours.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemImportV1, Me.ToolStripMenuItemImportV2, Me.ToolStripMenuItemExport})
        Me.ToolStripMenuSecours.Enabled = False
        Me.ToolStripMenuSecours.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.ToolStripMenuSecours.Name = "ToolStripMenuSecours"
        Me.ToolStripMenuSecours.Size = New System.Drawing.Size(159, 20)
        Me.ToolStripMenuSecours.Text = "SECOURS LOGICIEL EXCEL"
        '
        'ToolStripMenuItemImportV1
        '
        Me.ToolStripMenuItemImportV1.Name = "ToolStripMenuItemImportV1"
        Me.ToolStripMenuItemImportV1.Size = New System.Drawing.Size(137, 22)
        Me.ToolStripMenuItemImportV1.Text = "IMPORT (v1)"
        '
        'ToolStripMenuItemImportV2
        '
        Me.ToolStripMenuItemImportV2.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripMenuItemImportV2.Name = "ToolStripMenuItemImportV2"
        Me.ToolStripMenuItemImportV2.Size = New System.Drawing.Size(137, 22)
        Me.ToolStripMenuItemImportV2.Text = "IMPORT (v2)"
        '
        'ToolStripMenuItemExport
        '
        Me.ToolStripMenuItemExport.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripMenuItemExport.Name = "ToolStripMenuItemExport"
        Me.ToolStripMenuItemExport.Size = New System.Drawing.Size(137, 22)
        Me.ToolStripMenuItemExport.Text = "EXPORT"
        '
        'ToolStripMenuPrinter
        '
        Me.ToolStripMenuPrinter.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_LstClub, Me.ToolStripMenuItem_Emargement, Me.ToolStripSeparator2, Me.ToolStripMenuItem_Course, Me.ToolStripMenuItem_ClassInd, Me.ToolStripSeparator1, Me.ToolStripMenuItem_ClassClub, Me.ToolStripMenuItem_DetailClub, Me.ToolStripSeparator3, Me.ToolStripMenuItem_EtatResultat, Me.ToolStripMenuItem_FicheSecurite})
        Me.ToolStripMenuPrinter.Enabled = False
        Me.ToolStripMenuPrinter.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.ToolStripMenuPrinter.Name = "ToolStripMenuPrinter"
        Me.ToolStripMenuPrinter.Size = New System.Drawing.Size(86, 20)
        Me.ToolStripMenuPrinter.Text = "IMPRESSION"
        '
        'ToolStripMenuItem_LstClub
        '
        Me.ToolStripMenuItem_LstClub.Name = "ToolStripMenuItem_LstClub"
        Me.ToolStripMenuItem_LstClub.Size = New System.Drawing.Size(210, 22)
        Me.ToolStripMenuItem_LstClub.Text = "LISTE DES CLUBS"
        '
        'ToolStripMenuItem_Emargement
        '
        Me.ToolStripMenuItem_Emargement.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripMenuItem_Emargement.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Emargement_PL, Me.ToolStripMenuItem_Emargement_PO, Me.ToolStripMenuItem_Emargement_PU, Me.ToolStripMenuItem_Emargement_BE, Me.ToolStripMenuItem_Emargement_BE_G, Me.ToolStripMenuItem_Emargement_BE_F, Me.ToolStripMenuItem_Emargement_MI, Me.ToolStripMenuItem_Emargement_MI_G, Me.ToolStripMenuItem_Emargement_MI_F})
        Me.ToolStripMenuItem_Emargement.Enabled = False
        Me.ToolStripMenuItem_Emargement.Name = "ToolStripMenuItem_Emargement"
        Me.ToolStripMenuItem_Emargement.Size = New System.Drawing.Size(210, 22)
        Me.ToolStripMenuItem_Emargement.Text = "FEUILLE EMARGEMENT"
        '
        'ToolStripMenuItem_Emargement_PL
        '
        Me.ToolStripMenuItem_Emargement_PL.Name = "ToolStripMenuItem_Emargement_PL"
        Me.ToolStripMenuItem_Emargement_PL.Size = New System.Drawing.Size(191, 22)
        Me.ToolStripMenuItem_Emargement_PL.Text = "PRE-LICENCIES"
        Me.ToolStripMenuItem_Emargement_PL.Visible = False
        '
        'ToolStripMenuItem_Emargement_PO
        '
        Me.ToolStripMenuItem_Emargement_PO.Name = "ToolStripMenuItem_Emargement_PO"
        Me.ToolStripMenuItem_Emargement_PO.Size = New System.Drawing.Size(191, 22)
        Me.ToolStripMenuItem_Emargement_PO.Text = "POUSSINS"
        Me.ToolStripMenuItem_Emargement_PO.Visible = False
        '
        'ToolStripMenuItem_Emargement_PU
        '
        Me.ToolStripMenuItem_Emargement_PU.Name = "ToolStripMenuItem_Emargement_PU"
        Me.ToolStripMenuItem_Emargement_PU.Size = New System.Drawing.Size(191, 22)
        Me.ToolStripMenuItem_Emargement_PU.Text = "PUPILLES"
        Me.ToolStripMenuItem_Emargement_PU.Visible = False
        '
        'ToolStripMenuItem_Emargement_BE
        '
        Me.ToolStripMenuItem_Emargement_BE.Name = "ToolStripMenuItem_Emargement_BE"
        Me.ToolStripMenuItem_Emargement_BE.Size = New System.Drawing.Size(191, 22)
        Me.ToolStripMenuItem_Emargement_BE.Text = "BENJAMINS"
        Me.ToolStripMenuItem_Emargement_BE.Visible = False
        '
        'ToolStripMenuItem_Emargement_BE_G
        '
        Me.ToolStripMenuItem_Emargement_BE_G.Name = "ToolStripMenuItem_Emargement_BE_G"
        Me.ToolStripMenuItem_Emargement_BE_G.Size = New System.Drawing.Size(191, 22)
        Me.ToolStripMenuItem_Emargement_BE_G.Text = "BENJAMINS GARCONS"
        Me.ToolStripMenuItem_Emargement_BE_G.Visible = False
        '
        'ToolStripMenuItem_Emargement_BE_F
        '
        Me.ToolStripMenuItem_Emargement_BE_F.Name = "ToolStripMenuItem_Emargement_BE_F"
        Me.ToolStripMenuItem_Emargement_BE_F.Size = New System.Drawing.Size(191, 22)
        Me.ToolStripMenuItem_Emargement_BE_F.Text = "BENJAMINS FILLES"
        Me.ToolStripMenuItem_Emargement_BE_F.Visible = False
        '
        'ToolStripMenuItem_Emargement_MI
        '
        Me.ToolStripMenuItem_Emargement_MI.Name = "ToolStripMenuItem_Emargement_MI"
        Me.ToolStripMenuItem_Emargement_MI.Size = New System.Drawing.Size(191, 22)
        Me.ToolStripMenuItem_Emargement_MI.Text = "MINIMES"
        Me.ToolStripMenuItem_Emargement_MI.Visible = False
        '
        'ToolStripMenuItem_Emargement_MI_G
        '
        Me.ToolStripMenuItem_Emargement_MI_G.Name = "ToolStripMenuItem_Emargement_MI_G"
        Me.ToolStripMenuItem_Emargement_MI_G.Size = New System.Drawing.Size(191, 22)
        Me.ToolStripMenuItem_Emargement_MI_G.Text = "MINIMES GARCONS"
        Me.ToolStripMenuItem_Emargement_MI_G.Visible = False
        '
        'ToolStripMenuItem_Emargement_MI_F
        '
        Me.ToolStripMenuItem_Emargement_MI_F.Name = "ToolStripMenuItem_Emargement_MI_F"
        Me.ToolStripMenuItem_Emargement_MI_F.Size = New System.Drawing.Size(191, 22)
        Me.ToolStripMenuItem_Emargement_MI_F.Text = "MINIMES FILLES"
        Me.ToolStripMenuItem_Emargement_MI_F.Visible = False
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(207, 6)
        '
        'ToolStripMenuItem_Course
        '
        Me.ToolStripMenuItem_Course.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripMenuItem_Course.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Course_PL, Me.ToolStripMenuItem_Course_PO, Me.ToolStripMenuItem_Course_PU, Me.ToolStripMenuItem_Course_BE, Me.ToolStripMenuItem_Course_BE_G, Me.ToolStripMenuItem_Course_BE_F, Me.ToolStripMenuItem_Course_MI, Me.ToolStripMenuItem_Course_MI_G, Me.ToolStripMenuItem_Course_MI_F})
        Me.ToolStripMenuItem_Course.Enabled = False
        Me.ToolStripMenuItem_Course.Name = "ToolStripMenuItem_Course"
        Me.ToolStripMenuItem_Course.Size = New System.Drawing.Size(210, 22)
        Me.ToolStripMenuItem_Course.Text = "CLASSEMENT COURSE"
        '
        'ToolStripMenuItem_Course_PL
        '
        Me.ToolStripMenuItem_Course_PL.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Course_PL_JEUX, Me.ToolStripMenuItem_Course_PL_QCM, Me.ToolStripMenuItem_Course_PL_MECA, Me.ToolStripMenuItem_Course_PL_CYCLO, Me.ToolStripMenuItem_Course_PL_VITESSE, Me.ToolStripMenuItem_Course_PL_ROUTE, Me.ToolStripMenuItem_Course_PL_POINTS, Me.ToolStripMenuItem_Course_PL_SCRATCH, Me.ToolStripMenuItem_Course_PL_ELIMINATION})
        Me.ToolStripMenuItem_Course_PL.Name = "ToolStripMenuItem_Course_PL"
        Me.ToolStripMenuItem_Course_PL.Size = New System.Drawing.Size(191, 22)
        Me.ToolStripMenuItem_Course_PL.Text = "PRE-LICENCIES"
        Me.ToolStripMenuItem_Course_PL.Visible = False
        '
        'ToolStripMenuItem_Course_PL_JEUX
        '
        Me.ToolStripMenuItem_Course_PL_JEUX.Enabled = False
        Me.ToolStripMenuItem_Course_PL_JEUX.Name = "ToolStripMenuItem_Course_PL_JEUX"
        Me.ToolStripMenuItem_Course_PL_JEUX.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_PL_JEUX.Text = "JEUX"
        Me.ToolStripMenuItem_Course_PL_JEUX.Visible = False
        '
        'ToolStripMenuItem_Course_PL_QCM
        '
        Me.ToolStripMenuItem_Course_PL_QCM.Enabled = False
        Me.ToolStripMenuItem_Course_PL_QCM.Name = "ToolStripMenuItem_Course_PL_QCM"
        Me.ToolStripMenuItem_Course_PL_QCM.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_PL_QCM.Text = "QCM"
        Me.ToolStripMenuItem_Course_PL_QCM.Visible = False
        '
        'ToolStripMenuItem_Course_PL_MECA
        '
        Me.ToolStripMenuItem_Course_PL_MECA.Enabled = False
        Me.ToolStripMenuItem_Course_PL_MECA.Name = "ToolStripMenuItem_Course_PL_MECA"
        Me.ToolStripMenuItem_Course_PL_MECA.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_PL_MECA.Text = "MECANIQUE"
        Me.ToolStripMenuItem_Course_PL_MECA.Visible = False
        '
        'ToolStripMenuItem_Course_PL_CYCLO
        '
        Me.ToolStripMenuItem_Course_PL_CYCLO.Enabled = False
        Me.ToolStripMenuItem_Course_PL_CYCLO.Name = "ToolStripMenuItem_Course_PL_CYCLO"
        Me.ToolStripMenuItem_Course_PL_CYCLO.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_PL_CYCLO.Text = "CYCLO-CROSS"
        Me.ToolStripMenuItem_Course_PL_CYCLO.Visible = False
        '
        'ToolStripMenuItem_Course_PL_VITESSE
        '
        Me.ToolStripMenuItem_Course_PL_VITESSE.Enabled = False
        Me.ToolStripMenuItem_Course_PL_VITESSE.Name = "ToolStripMenuItem_Course_PL_VITESSE"
        Me.ToolStripMenuItem_Course_PL_VITESSE.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_PL_VITESSE.Text = "VITESSE"
        Me.ToolStripMenuItem_Course_PL_VITESSE.Visible = False
        '
        'ToolStripMenuItem_Course_PL_ROUTE
        '
        Me.ToolStripMenuItem_Course_PL_ROUTE.Enabled = False
        Me.ToolStripMenuItem_Course_PL_ROUTE.Name = "ToolStripMenuItem_Course_PL_ROUTE"
        Me.ToolStripMenuItem_Course_PL_ROUTE.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_PL_ROUTE.Text = "ROUTE"
        Me.ToolStripMenuItem_Course_PL_ROUTE.Visible = False
        '
        'ToolStripMenuItem_Course_PL_POINTS
        '
        Me.ToolStripMenuItem_Course_PL_POINTS.Enabled = False
        Me.ToolStripMenuItem_Course_PL_POINTS.Name = "ToolStripMenuItem_Course_PL_POINTS"
        Me.ToolStripMenuItem_Course_PL_POINTS.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_PL_POINTS.Text = "COURSE AUX POINTS"
        Me.ToolStripMenuItem_Course_PL_POINTS.Visible = False
        '
        'ToolStripMenuItem_Course_PL_SCRATCH
        '
        Me.ToolStripMenuItem_Course_PL_SCRATCH.Enabled = False
        Me.ToolStripMenuItem_Course_PL_SCRATCH.Name = "ToolStripMenuItem_Course_PL_SCRATCH"
        Me.ToolStripMenuItem_Course_PL_SCRATCH.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_PL_SCRATCH.Text = "SCRATCH"
        Me.ToolStripMenuItem_Course_PL_SCRATCH.Visible = False
        '
        'ToolStripMenuItem_Course_PL_ELIMINATION
        '
        Me.ToolStripMenuItem_Course_PL_ELIMINATION.Enabled = False
        Me.ToolStripMenuItem_Course_PL_ELIMINATION.Name = "ToolStripMenuItem_Course_PL_ELIMINATION"
        Me.ToolStripMenuItem_Course_PL_ELIMINATION.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_PL_ELIMINATION.Text = "ELIMINATION"
        Me.ToolStripMenuItem_Course_PL_ELIMINATION.Visible = False
        '
        'ToolStripMenuItem_Course_PO
        '
        Me.ToolStripMenuItem_Course_PO.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Course_PO_JEUX, Me.ToolStripMenuItem_Course_PO_QCM, Me.ToolStripMenuItem_Course_PO_MECA, Me.ToolStripMenuItem_Course_PO_CYCLO, Me.ToolStripMenuItem_Course_PO_VITESSE, Me.ToolStripMenuItem_Course_PO_ROUTE, Me.ToolStripMenuItem_Course_PO_POINTS, Me.ToolStripMenuItem_Course_PO_SCRATCH, Me.ToolStripMenuItem_Course_PO_ELIMINATION})
        Me.ToolStripMenuItem_Course_PO.Name = "ToolStripMenuItem_Course_PO"
        Me.ToolStripMenuItem_Course_PO.Size = New System.Drawing.Size(191, 22)
        Me.ToolStripMenuItem_Course_PO.Text = "POUSSINS"
        Me.ToolStripMenuItem_Course_PO.Visible = False
        '
        'ToolStripMenuItem_Course_PO_JEUX
        '
        Me.ToolStripMenuItem_Course_PO_JEUX.Enabled = False
        Me.ToolStripMenuItem_Course_PO_JEUX.Name = "ToolStripMenuItem_Course_PO_JEUX"
        Me.ToolStripMenuItem_Course_PO_JEUX.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_PO_JEUX.Text = "JEUX"
        Me.ToolStripMenuItem_Course_PO_JEUX.Visible = False
        '
        'ToolStripMenuItem_Course_PO_QCM
        '
        Me.ToolStripMenuItem_Course_PO_QCM.Enabled = False
        Me.ToolStripMenuItem_Course_PO_QCM.Name = "ToolStripMenuItem_Course_PO_QCM"
        Me.ToolStripMenuItem_Course_PO_QCM.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_PO_QCM.Text = "QCM"
        Me.ToolStripMenuItem_Course_PO_QCM.Visible = False
        '
        'ToolStripMenuItem_Course_PO_MECA
        '
        Me.ToolStripMenuItem_Course_PO_MECA.Enabled = False
        Me.ToolStripMenuItem_Course_PO_MECA.Name = "ToolStripMenuItem_Course_PO_MECA"
        Me.ToolStripMenuItem_Course_PO_MECA.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_PO_MECA.Text = "MECANIQUE"
        Me.ToolStripMenuItem_Course_PO_MECA.Visible = False
        '
        'ToolStripMenuItem_Course_PO_CYCLO
        '
        Me.ToolStripMenuItem_Course_PO_CYCLO.Enabled = False
        Me.ToolStripMenuItem_Course_PO_CYCLO.Name = "ToolStripMenuItem_Course_PO_CYCLO"
        Me.ToolStripMenuItem_Course_PO_CYCLO.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_PO_CYCLO.Text = "CYCLO-CROSS"
        Me.ToolStripMenuItem_Course_PO_CYCLO.Visible = False
        '
        'ToolStripMenuItem_Course_PO_VITESSE
        '
        Me.ToolStripMenuItem_Course_PO_VITESSE.Enabled = False
        Me.ToolStripMenuItem_Course_PO_VITESSE.Name = "ToolStripMenuItem_Course_PO_VITESSE"
        Me.ToolStripMenuItem_Course_PO_VITESSE.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_PO_VITESSE.Text = "VITESSE"
        Me.ToolStripMenuItem_Course_PO_VITESSE.Visible = False
        '
        'ToolStripMenuItem_Course_PO_ROUTE
        '
        Me.ToolStripMenuItem_Course_PO_ROUTE.Enabled = False
        Me.ToolStripMenuItem_Course_PO_ROUTE.Name = "ToolStripMenuItem_Course_PO_ROUTE"
        Me.ToolStripMenuItem_Course_PO_ROUTE.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_PO_ROUTE.Text = "ROUTE"
        Me.ToolStripMenuItem_Course_PO_ROUTE.Visible = False
        '
        'ToolStripMenuItem_Course_PO_POINTS
        '
        Me.ToolStripMenuItem_Course_PO_POINTS.Enabled = False
        Me.ToolStripMenuItem_Course_PO_POINTS.Name = "ToolStripMenuItem_Course_PO_POINTS"
        Me.ToolStripMenuItem_Course_PO_POINTS.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_PO_POINTS.Text = "COURSE AUX POINTS"
        Me.ToolStripMenuItem_Course_PO_POINTS.Visible = False
        '
        'ToolStripMenuItem_Course_PO_SCRATCH
        '
        Me.ToolStripMenuItem_Course_PO_SCRATCH.Enabled = False
        Me.ToolStripMenuItem_Course_PO_SCRATCH.Name = "ToolStripMenuItem_Course_PO_SCRATCH"
        Me.ToolStripMenuItem_Course_PO_SCRATCH.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_PO_SCRATCH.Text = "SCRATCH"
        Me.ToolStripMenuItem_Course_PO_SCRATCH.Visible = False
        '
        'ToolStripMenuItem_Course_PO_ELIMINATION
        '
        Me.ToolStripMenuItem_Course_PO_ELIMINATION.Enabled = False
        Me.ToolStripMenuItem_Course_PO_ELIMINATION.Name = "ToolStripMenuItem_Course_PO_ELIMINATION"
        Me.ToolStripMenuItem_Course_PO_ELIMINATION.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_PO_ELIMINATION.Text = "ELIMINATION"
        Me.ToolStripMenuItem_Course_PO_ELIMINATION.Visible = False
        '
        'ToolStripMenuItem_Course_PU
        '
        Me.ToolStripMenuItem_Course_PU.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Course_PU_JEUX, Me.ToolStripMenuItem_Course_PU_QCM, Me.ToolStripMenuItem_Course_PU_MECA, Me.ToolStripMenuItem_Course_PU_CYCLO, Me.ToolStripMenuItem_Course_PU_VITESSE, Me.ToolStripMenuItem_Course_PU_ROUTE, Me.ToolStripMenuItem_Course_PU_POINTS, Me.ToolStripMenuItem_Course_PU_SCRATCH, Me.ToolStripMenuItem_Course_PU_ELIMINATION})
        Me.ToolStripMenuItem_Course_PU.Name = "ToolStripMenuItem_Course_PU"
        Me.ToolStripMenuItem_Course_PU.Size = New System.Drawing.Size(191, 22)
        Me.ToolStripMenuItem_Course_PU.Text = "PUPILLES"
        Me.ToolStripMenuItem_Course_PU.Visible = False
        '
        'ToolStripMenuItem_Course_PU_JEUX
        '
        Me.ToolStripMenuItem_Course_PU_JEUX.Enabled = False
        Me.ToolStripMenuItem_Course_PU_JEUX.Name = "ToolStripMenuItem_Course_PU_JEUX"
        Me.ToolStripMenuItem_Course_PU_JEUX.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_PU_JEUX.Text = "JEUX"
        Me.ToolStripMenuItem_Course_PU_JEUX.Visible = False
        '
        'ToolStripMenuItem_Course_PU_QCM
        '
        Me.ToolStripMenuItem_Course_PU_QCM.Enabled = False
        Me.ToolStripMenuItem_Course_PU_QCM.Name = "ToolStripMenuItem_Course_PU_QCM"
        Me.ToolStripMenuItem_Course_PU_QCM.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_PU_QCM.Text = "QCM"
        Me.ToolStripMenuItem_Course_PU_QCM.Visible = False
        '
        'ToolStripMenuItem_Course_PU_MECA
        '
        Me.ToolStripMenuItem_Course_PU_MECA.Enabled = False
        Me.ToolStripMenuItem_Course_PU_MECA.Name = "ToolStripMenuItem_Course_PU_MECA"
        Me.ToolStripMenuItem_Course_PU_MECA.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_PU_MECA.Text = "MECANIQUE"
        Me.ToolStripMenuItem_Course_PU_MECA.Visible = False
        '
        'ToolStripMenuItem_Course_PU_CYCLO
        '
        Me.ToolStripMenuItem_Course_PU_CYCLO.Enabled = False
        Me.ToolStripMenuItem_Course_PU_CYCLO.Name = "ToolStripMenuItem_Course_PU_CYCLO"
        Me.ToolStripMenuItem_Course_PU_CYCLO.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_PU_CYCLO.Text = "CYCLO-CROSS"
        Me.ToolStripMenuItem_Course_PU_CYCLO.Visible = False
        '
        'ToolStripMenuItem_Course_PU_VITESSE
        '
        Me.ToolStripMenuItem_Course_PU_VITESSE.Enabled = False
        Me.ToolStripMenuItem_Course_PU_VITESSE.Name = "ToolStripMenuItem_Course_PU_VITESSE"
        Me.ToolStripMenuItem_Course_PU_VITESSE.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_PU_VITESSE.Text = "VITESSE"
        Me.ToolStripMenuItem_Course_PU_VITESSE.Visible = False
        '
        'ToolStripMenuItem_Course_PU_ROUTE
        '
        Me.ToolStripMenuItem_Course_PU_ROUTE.Enabled = False
        Me.ToolStripMenuItem_Course_PU_ROUTE.Name = "ToolStripMenuItem_Course_PU_ROUTE"
        Me.ToolStripMenuItem_Course_PU_ROUTE.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_PU_ROUTE.Text = "ROUTE"
        Me.ToolStripMenuItem_Course_PU_ROUTE.Visible = False
        '
        'ToolStripMenuItem_Course_PU_POINTS
        '
        Me.ToolStripMenuItem_Course_PU_POINTS.Enabled = False
        Me.ToolStripMenuItem_Course_PU_POINTS.Name = "ToolStripMenuItem_Course_PU_POINTS"
        Me.ToolStripMenuItem_Course_PU_POINTS.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_PU_POINTS.Text = "COURSE AUX POINTS"
        Me.ToolStripMenuItem_Course_PU_POINTS.Visible = False
        '
        'ToolStripMenuItem_Course_PU_SCRATCH
        '
        Me.ToolStripMenuItem_Course_PU_SCRATCH.Enabled = False
        Me.ToolStripMenuItem_Course_PU_SCRATCH.Name = "ToolStripMenuItem_Course_PU_SCRATCH"
        Me.ToolStripMenuItem_Course_PU_SCRATCH.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_PU_SCRATCH.Text = "SCRATCH"
        Me.ToolStripMenuItem_Course_PU_SCRATCH.Visible = False
        '
        'ToolStripMenuItem_Course_PU_ELIMINATION
        '
        Me.ToolStripMenuItem_Course_PU_ELIMINATION.Enabled = False
        Me.ToolStripMenuItem_Course_PU_ELIMINATION.Name = "ToolStripMenuItem_Course_PU_ELIMINATION"
        Me.ToolStripMenuItem_Course_PU_ELIMINATION.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_PU_ELIMINATION.Text = "ELIMINATION"
        Me.ToolStripMenuItem_Course_PU_ELIMINATION.Visible = False
        '
        'ToolStripMenuItem_Course_BE
        '
        Me.ToolStripMenuItem_Course_BE.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Course_BE_JEUX, Me.ToolStripMenuItem_Course_BE_QCM, Me.ToolStripMenuItem_Course_BE_MECA, Me.ToolStripMenuItem_Course_BE_CYCLO, Me.ToolStripMenuItem_Course_BE_VITESSE, Me.ToolStripMenuItem_Course_BE_ROUTE, Me.ToolStripMenuItem_Course_BE_POINTS, Me.ToolStripMenuItem_Course_BE_SCRATCH, Me.ToolStripMenuItem_Course_BE_ELIMINATION})
        Me.ToolStripMenuItem_Course_BE.Name = "ToolStripMenuItem_Course_BE"
        Me.ToolStripMenuItem_Course_BE.Size = New System.Drawing.Size(191, 22)
        Me.ToolStripMenuItem_Course_BE.Text = "BENJAMINS"
        Me.ToolStripMenuItem_Course_BE.Visible = False
        '
        'ToolStripMenuItem_Course_BE_JEUX
        '
        Me.ToolStripMenuItem_Course_BE_JEUX.Enabled = False
        Me.ToolStripMenuItem_Course_BE_JEUX.Name = "ToolStripMenuItem_Course_BE_JEUX"
        Me.ToolStripMenuItem_Course_BE_JEUX.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_BE_JEUX.Text = "JEUX"
        Me.ToolStripMenuItem_Course_BE_JEUX.Visible = False
        '
        'ToolStripMenuItem_Course_BE_QCM
        '
        Me.ToolStripMenuItem_Course_BE_QCM.Enabled = False
        Me.ToolStripMenuItem_Course_BE_QCM.Name = "ToolStripMenuItem_Course_BE_QCM"
        Me.ToolStripMenuItem_Course_BE_QCM.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_BE_QCM.Text = "QCM"
        Me.ToolStripMenuItem_Course_BE_QCM.Visible = False
        '
        'ToolStripMenuItem_Course_BE_MECA
        '
        Me.ToolStripMenuItem_Course_BE_MECA.Enabled = False
        Me.ToolStripMenuItem_Course_BE_MECA.Name = "ToolStripMenuItem_Course_BE_MECA"
        Me.ToolStripMenuItem_Course_BE_MECA.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_BE_MECA.Text = "MECANIQUE"
        Me.ToolStripMenuItem_Course_BE_MECA.Visible = False
        '
        'ToolStripMenuItem_Course_BE_CYCLO
        '
        Me.ToolStripMenuItem_Course_BE_CYCLO.Enabled = False
        Me.ToolStripMenuItem_Course_BE_CYCLO.Name = "ToolStripMenuItem_Course_BE_CYCLO"
        Me.ToolStripMenuItem_Course_BE_CYCLO.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_BE_CYCLO.Text = "CYCLO-CROSS"
        Me.ToolStripMenuItem_Course_BE_CYCLO.Visible = False
        '
        'ToolStripMenuItem_Course_BE_VITESSE
        '
        Me.ToolStripMenuItem_Course_BE_VITESSE.Enabled = False
        Me.ToolStripMenuItem_Course_BE_VITESSE.Name = "ToolStripMenuItem_Course_BE_VITESSE"
        Me.ToolStripMenuItem_Course_BE_VITESSE.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_BE_VITESSE.Text = "VITESSE"
        Me.ToolStripMenuItem_Course_BE_VITESSE.Visible = False
        '
        'ToolStripMenuItem_Course_BE_ROUTE
        '
        Me.ToolStripMenuItem_Course_BE_ROUTE.Enabled = False
        Me.ToolStripMenuItem_Course_BE_ROUTE.Name = "ToolStripMenuItem_Course_BE_ROUTE"
        Me.ToolStripMenuItem_Course_BE_ROUTE.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_BE_ROUTE.Text = "ROUTE"
        Me.ToolStripMenuItem_Course_BE_ROUTE.Visible = False
        '
        'ToolStripMenuItem_Course_BE_POINTS
        '
        Me.ToolStripMenuItem_Course_BE_POINTS.Enabled = False
        Me.ToolStripMenuItem_Course_BE_POINTS.Name = "ToolStripMenuItem_Course_BE_POINTS"
        Me.ToolStripMenuItem_Course_BE_POINTS.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_BE_POINTS.Text = "COURSE AUX POINTS"
        Me.ToolStripMenuItem_Course_BE_POINTS.Visible = False
        '
        'ToolStripMenuItem_Course_BE_SCRATCH
        '
        Me.ToolStripMenuItem_Course_BE_SCRATCH.Enabled = False
        Me.ToolStripMenuItem_Course_BE_SCRATCH.Name = "ToolStripMenuItem_Course_BE_SCRATCH"
        Me.ToolStripMenuItem_Course_BE_SCRATCH.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_BE_SCRATCH.Text = "SCRATCH"
        Me.ToolStripMenuItem_Course_BE_SCRATCH.Visible = False
        '
        'ToolStripMenuItem_Course_BE_ELIMINATION
        '
        Me.ToolStripMenuItem_Course_BE_ELIMINATION.Enabled = False
        Me.ToolStripMenuItem_Course_BE_ELIMINATION.Name = "ToolStripMenuItem_Course_BE_ELIMINATION"
        Me.ToolStripMenuItem_Course_BE_ELIMINATION.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_BE_ELIMINATION.Text = "ELIMINATION"
        Me.ToolStripMenuItem_Course_BE_ELIMINATION.Visible = False
        '
        'ToolStripMenuItem_Course_BE_G
        '
        Me.ToolStripMenuItem_Course_BE_G.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Course_BE_G_JEUX, Me.ToolStripMenuItem_Course_BE_G_QCM, Me.ToolStripMenuItem_Course_BE_G_MECA, Me.ToolStripMenuItem_Course_BE_G_CYCLO, Me.ToolStripMenuItem_Course_BE_G_VITESSE, Me.ToolStripMenuItem_Course_BE_G_ROUTE, Me.ToolStripMenuItem_Course_BE_G_POINTS, Me.ToolStripMenuItem_Course_BE_G_SCRATCH, Me.ToolStripMenuItem_Course_BE_G_ELIMINATION})
        Me.ToolStripMenuItem_Course_BE_G.Name = "ToolStripMenuItem_Course_BE_G"
        Me.ToolStripMenuItem_Course_BE_G.Size = New System.Drawing.Size(191, 22)
        Me.ToolStripMenuItem_Course_BE_G.Text = "BENJAMINS GARCONS"
        Me.ToolStripMenuItem_Course_BE_G.Visible = False
        '
        'ToolStripMenuItem_Course_BE_G_JEUX
        '
        Me.ToolStripMenuItem_Course_BE_G_JEUX.Enabled = False
        Me.ToolStripMenuItem_Course_BE_G_JEUX.Name = "ToolStripMenuItem_Course_BE_G_JEUX"
        Me.ToolStripMenuItem_Course_BE_G_JEUX.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_BE_G_JEUX.Text = "JEUX"
        '
        'ToolStripMenuItem_Course_BE_G_QCM
        '
        Me.ToolStripMenuItem_Course_BE_G_QCM.Enabled = False
        Me.ToolStripMenuItem_Course_BE_G_QCM.Name = "ToolStripMenuItem_Course_BE_G_QCM"
        Me.ToolStripMenuItem_Course_BE_G_QCM.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_BE_G_QCM.Text = "QCM"
        Me.ToolStripMenuItem_Course_BE_G_QCM.Visible = False
        '
        'ToolStripMenuItem_Course_BE_G_MECA
        '
        Me.ToolStripMenuItem_Course_BE_G_MECA.Enabled = False
        Me.ToolStripMenuItem_Course_BE_G_MECA.Name = "ToolStripMenuItem_Course_BE_G_MECA"
        Me.ToolStripMenuItem_Course_BE_G_MECA.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_BE_G_MECA.Text = "MECANIQUE"
        Me.ToolStripMenuItem_Course_BE_G_MECA.Visible = False
        '
        'ToolStripMenuItem_Course_BE_G_CYCLO
        '
        Me.ToolStripMenuItem_Course_BE_G_CYCLO.Enabled = False
        Me.ToolStripMenuItem_Course_BE_G_CYCLO.Name = "ToolStripMenuItem_Course_BE_G_CYCLO"
        Me.ToolStripMenuItem_Course_BE_G_CYCLO.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_BE_G_CYCLO.Text = "CYCLO-CROSS"
        '
        'ToolStripMenuItem_Course_BE_G_VITESSE
        '
        Me.ToolStripMenuItem_Course_BE_G_VITESSE.Enabled = False
        Me.ToolStripMenuItem_Course_BE_G_VITESSE.Name = "ToolStripMenuItem_Course_BE_G_VITESSE"
        Me.ToolStripMenuItem_Course_BE_G_VITESSE.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_BE_G_VITESSE.Text = "VITESSE"
        '
        'ToolStripMenuItem_Course_BE_G_ROUTE
        '
        Me.ToolStripMenuItem_Course_BE_G_ROUTE.Enabled = False
        Me.ToolStripMenuItem_Course_BE_G_ROUTE.Name = "ToolStripMenuItem_Course_BE_G_ROUTE"
        Me.ToolStripMenuItem_Course_BE_G_ROUTE.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_BE_G_ROUTE.Text = "ROUTE"
        '
        'ToolStripMenuItem_Course_BE_G_POINTS
        '
        Me.ToolStripMenuItem_Course_BE_G_POINTS.Enabled = False
        Me.ToolStripMenuItem_Course_BE_G_POINTS.Name = "ToolStripMenuItem_Course_BE_G_POINTS"
        Me.ToolStripMenuItem_Course_BE_G_POINTS.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_BE_G_POINTS.Text = "COURSE AUX POINTS"
        '
        'ToolStripMenuItem_Course_BE_G_SCRATCH
        '
        Me.ToolStripMenuItem_Course_BE_G_SCRATCH.Enabled = False
        Me.ToolStripMenuItem_Course_BE_G_SCRATCH.Name = "ToolStripMenuItem_Course_BE_G_SCRATCH"
        Me.ToolStripMenuItem_Course_BE_G_SCRATCH.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_BE_G_SCRATCH.Text = "SCRATCH"
        '
        'ToolStripMenuItem_Course_BE_G_ELIMINATION
        '
        Me.ToolStripMenuItem_Course_BE_G_ELIMINATION.Enabled = False
        Me.ToolStripMenuItem_Course_BE_G_ELIMINATION.Name = "ToolStripMenuItem_Course_BE_G_ELIMINATION"
        Me.ToolStripMenuItem_Course_BE_G_ELIMINATION.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_BE_G_ELIMINATION.Text = "ELIMINATION"
        '
        'ToolStripMenuItem_Course_BE_F
        '
        Me.ToolStripMenuItem_Course_BE_F.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Course_BE_F_JEUX, Me.ToolStripMenuItem_Course_BE_F_QCM, Me.ToolStripMenuItem_Course_BE_F_MECA, Me.ToolStripMenuItem_Course_BE_F_CYCLO, Me.ToolStripMenuItem_Course_BE_F_VITESSE, Me.ToolStripMenuItem_Course_BE_F_ROUTE, Me.ToolStripMenuItem_Course_BE_F_POINTS, Me.ToolStripMenuItem_Course_BE_F_SCRATCH, Me.ToolStripMenuItem_Course_BE_F_ELIMINATION})
        Me.ToolStripMenuItem_Course_BE_F.Name = "ToolStripMenuItem_Course_BE_F"
        Me.ToolStripMenuItem_Course_BE_F.Size = New System.Drawing.Size(191, 22)
        Me.ToolStripMenuItem_Course_BE_F.Text = "BENJAMINS FILLES"
        Me.ToolStripMenuItem_Course_BE_F.Visible = False
        '
        'ToolStripMenuItem_Course_BE_F_JEUX
        '
        Me.ToolStripMenuItem_Course_BE_F_JEUX.Enabled = False
        Me.ToolStripMenuItem_Course_BE_F_JEUX.Name = "ToolStripMenuItem_Course_BE_F_JEUX"
        Me.ToolStripMenuItem_Course_BE_F_JEUX.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_BE_F_JEUX.Text = "JEUX"
        Me.ToolStripMenuItem_Course_BE_F_JEUX.Visible = False
        '
        'ToolStripMenuItem_Course_BE_F_QCM
        '
        Me.ToolStripMenuItem_Course_BE_F_QCM.Enabled = False
        Me.ToolStripMenuItem_Course_BE_F_QCM.Name = "ToolStripMenuItem_Course_BE_F_QCM"
        Me.ToolStripMenuItem_Course_BE_F_QCM.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_BE_F_QCM.Text = "QCM"
        Me.ToolStripMenuItem_Course_BE_F_QCM.Visible = False
        '
        'ToolStripMenuItem_Course_BE_F_MECA
        '
        Me.ToolStripMenuItem_Course_BE_F_MECA.Enabled = False
        Me.ToolStripMenuItem_Course_BE_F_MECA.Name = "ToolStripMenuItem_Course_BE_F_MECA"
        Me.ToolStripMenuItem_Course_BE_F_MECA.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_BE_F_MECA.Text = "MECANIQUE"
        Me.ToolStripMenuItem_Course_BE_F_MECA.Visible = False
    End Sub
End Class
